Partial Public Class HotSpotForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies the theme picked by IconIndex to every indicator at once. HotSpotPictureBox gets the
    ''' idle picture, HotSpotPictureBox2 and HotSpotPictureBox3 get the active picture, and the tray
    ''' icon uses the active resource. Each ToBitmap call creates a new Bitmap, so every run
    ''' replaces the images rather than reusing them.
    ''' </summary>
    Public Sub IconActive()

        ' Values 1 to 18 are themes. Any other value, including 0, falls to Case Else, which draws
        ' the same set as theme 1.
        Select Case IconIndex
            ' FrmIcons stores IconIndex as the list position plus one, so the first set in
            ' ListSets is theme 1, and a selection index of -1 gives 0, which lands in Case Else.
            ' Themes 1 to 6 share hd1 as the idle picture and differ only in the active resource,
            ' hd2 to hd7 in order. For example, IconIndex 3 puts hd4 in both active boxes and the
            ' tray.
            Case 1
                ' IconActive never reads dirty. It installs the theme's idle and active pictures
                ' together, whatever the current state.
                HotSpotPictureBox.Image = My.Resources.hd1.ToBitmap
                ' Boxes 2 and 3 each get their own Bitmap from a separate ToBitmap call on the
                ' same resource, so they share no instance. ExtraInd is different: it is later
                ' given box 2's instance.
                HotSpotPictureBox2.Image = My.Resources.hd2.ToBitmap
                ' LogChange calls IconActive at outsub for every watcher event, including filtered
                ' ones. So these assignments, and the new Bitmaps they create, happen once per
                ' file event and not once per theme change.
                HotSpotPictureBox3.Image = My.Resources.hd2.ToBitmap
                ' The tray takes the Icon resource itself rather than a Bitmap, because
                ' NotifyIcon.Icon needs an Icon.
                NotifyIcon1.Icon = My.Resources.hd2
            Case 2
                HotSpotPictureBox.Image = My.Resources.hd1.ToBitmap
                HotSpotPictureBox2.Image = My.Resources.hd3.ToBitmap
                HotSpotPictureBox3.Image = My.Resources.hd3.ToBitmap
                NotifyIcon1.Icon = My.Resources.hd3
            Case 3
                HotSpotPictureBox.Image = My.Resources.hd1.ToBitmap
                HotSpotPictureBox2.Image = My.Resources.hd4.ToBitmap
                HotSpotPictureBox3.Image = My.Resources.hd4.ToBitmap
                NotifyIcon1.Icon = My.Resources.hd4
            Case 4
                HotSpotPictureBox.Image = My.Resources.hd1.ToBitmap
                HotSpotPictureBox2.Image = My.Resources.hd5.ToBitmap
                ExtraInd.Image = My.Resources.hd5.ToBitmap
                HotSpotPictureBox3.Image = My.Resources.hd5.ToBitmap
                NotifyIcon1.Icon = My.Resources.hd5
            Case 5
                HotSpotPictureBox.Image = My.Resources.hd1.ToBitmap
                HotSpotPictureBox2.Image = My.Resources.hd6.ToBitmap
                HotSpotPictureBox3.Image = My.Resources.hd6.ToBitmap
                NotifyIcon1.Icon = My.Resources.hd6
            Case 6
                HotSpotPictureBox.Image = My.Resources.hd1.ToBitmap
                HotSpotPictureBox2.Image = My.Resources.hd7.ToBitmap
                HotSpotPictureBox3.Image = My.Resources.hd7.ToBitmap
                NotifyIcon1.Icon = My.Resources.hd7
            Case 7
                ' Theme 7 is the first to replace hd1 with its own idle picture, hdoff, paired
                ' with hdon. Theme 9 uses the same hdoff and falls back to hdon, so an unmatched
                ' drive under theme 9 looks exactly like theme 7.
                HotSpotPictureBox.Image = My.Resources.hdoff.ToBitmap
                HotSpotPictureBox2.Image = My.Resources.hdon.ToBitmap
                HotSpotPictureBox3.Image = My.Resources.hdon.ToBitmap
                NotifyIcon1.Icon = My.Resources.hdon
            Case 8
                ' Theme 8 is the red counterpart of theme 7: hdoffred is the idle picture, and
                ' hdonred is used for both active boxes and the tray.
                HotSpotPictureBox.Image = My.Resources.hdoffred.ToBitmap
                HotSpotPictureBox2.Image = My.Resources.hdonred.ToBitmap
                HotSpotPictureBox3.Image = My.Resources.hdonred.ToBitmap
                NotifyIcon1.Icon = My.Resources.hdonred
            ' Only this theme depends on Seldrive, so call IconActive again after changing the
            ' drive or the letter shown will be stale.
            Case 9
                ' The drive is matched by exact string equality with letters A to Z in order. A
                ' Nothing Seldrive compares as an empty string and matches none of them.
                If Seldrive = "A:\" Then
                    ' For Seldrive "C:\" the chain passes the A and B tests and loads chdon at the
                    ' third. All 26 letter branches differ only in the resource they load, and
                    ' each sets box 3, box 2 and the tray in the same order.
                    HotSpotPictureBox3.Image = My.Resources.ahdon.ToBitmap
                    HotSpotPictureBox2.Image = My.Resources.ahdon.ToBitmap
                    NotifyIcon1.Icon = My.Resources.ahdon
                ElseIf Seldrive = "B:\" Then
                    HotSpotPictureBox3.Image = My.Resources.bhdon.ToBitmap
                    HotSpotPictureBox2.Image = My.Resources.bhdon.ToBitmap
                    NotifyIcon1.Icon = My.Resources.bhdon
                ElseIf Seldrive = "C:\" Then
                    HotSpotPictureBox3.Image = My.Resources.chdon.ToBitmap
                    HotSpotPictureBox2.Image = My.Resources.chdon.ToBitmap
                    NotifyIcon1.Icon = My.Resources.chdon
                ElseIf Seldrive = "D:\" Then
                    HotSpotPictureBox3.Image = My.Resources.dhdon.ToBitmap
                    HotSpotPictureBox2.Image = My.Resources.dhdon.ToBitmap
                    NotifyIcon1.Icon = My.Resources.dhdon
                ElseIf Seldrive = "E:\" Then
                    HotSpotPictureBox3.Image = My.Resources.ehdon.ToBitmap
                    HotSpotPictureBox2.Image = My.Resources.ehdon.ToBitmap
                    NotifyIcon1.Icon = My.Resources.ehdon
                ElseIf Seldrive = "F:\" Then
                    HotSpotPictureBox3.Image = My.Resources.fhdon.ToBitmap
                    HotSpotPictureBox2.Image = My.Resources.fhdon.ToBitmap
                    NotifyIcon1.Icon = My.Resources.fhdon
                ElseIf Seldrive = "G:\" Then
                    HotSpotPictureBox3.Image = My.Resources.ghdon.ToBitmap
                    HotSpotPictureBox2.Image = My.Resources.ghdon.ToBitmap
                    NotifyIcon1.Icon = My.Resources.ghdon
                ElseIf Seldrive = "H:\" Then
                    HotSpotPictureBox3.Image = My.Resources.hhdon.ToBitmap
                    HotSpotPictureBox2.Image = My.Resources.hhdon.ToBitmap
                    NotifyIcon1.Icon = My.Resources.hhdon
                ElseIf Seldrive = "I:\" Then
                    HotSpotPictureBox3.Image = My.Resources.ihdon.ToBitmap
                    HotSpotPictureBox2.Image = My.Resources.ihdon.ToBitmap
                    NotifyIcon1.Icon = My.Resources.ihdon
                ElseIf Seldrive = "J:\" Then
                    HotSpotPictureBox3.Image = My.Resources.jhdon.ToBitmap
                    HotSpotPictureBox2.Image = My.Resources.jhdon.ToBitmap
                    NotifyIcon1.Icon = My.Resources.jhdon
                ElseIf Seldrive = "K:\" Then
                    HotSpotPictureBox3.Image = My.Resources.khdon.ToBitmap
                    HotSpotPictureBox2.Image = My.Resources.khdon.ToBitmap
                    NotifyIcon1.Icon = My.Resources.khdon
                ElseIf Seldrive = "L:\" Then
                    HotSpotPictureBox3.Image = My.Resources.lhdon.ToBitmap
                    HotSpotPictureBox2.Image = My.Resources.lhdon.ToBitmap
                    NotifyIcon1.Icon = My.Resources.lhdon
                ElseIf Seldrive = "M:\" Then
                    HotSpotPictureBox3.Image = My.Resources.mhdon.ToBitmap
                    HotSpotPictureBox2.Image = My.Resources.mhdon.ToBitmap
                    NotifyIcon1.Icon = My.Resources.mhdon
                ElseIf Seldrive = "N:\" Then
                    HotSpotPictureBox3.Image = My.Resources.nhdon.ToBitmap
                    HotSpotPictureBox2.Image = My.Resources.nhdon.ToBitmap
                    NotifyIcon1.Icon = My.Resources.nhdon
                ElseIf Seldrive = "O:\" Then
                    HotSpotPictureBox3.Image = My.Resources.ohdon.ToBitmap
                    HotSpotPictureBox2.Image = My.Resources.ohdon.ToBitmap
                    NotifyIcon1.Icon = My.Resources.ohdon
                ElseIf Seldrive = "P:\" Then
                    HotSpotPictureBox3.Image = My.Resources.phdon.ToBitmap
                    HotSpotPictureBox2.Image = My.Resources.phdon.ToBitmap
                    NotifyIcon1.Icon = My.Resources.phdon
                ElseIf Seldrive = "Q:\" Then
                    HotSpotPictureBox3.Image = My.Resources.qhdon.ToBitmap
                    HotSpotPictureBox2.Image = My.Resources.qhdon.ToBitmap
                    NotifyIcon1.Icon = My.Resources.qhdon
                ElseIf Seldrive = "R:\" Then
                    HotSpotPictureBox3.Image = My.Resources.rhdon.ToBitmap
                    HotSpotPictureBox2.Image = My.Resources.rhdon.ToBitmap
                    NotifyIcon1.Icon = My.Resources.rhdon
                ElseIf Seldrive = "S:\" Then
                    HotSpotPictureBox3.Image = My.Resources.shdon.ToBitmap
                    HotSpotPictureBox2.Image = My.Resources.shdon.ToBitmap
                    NotifyIcon1.Icon = My.Resources.shdon
                ElseIf Seldrive = "T:\" Then
                    HotSpotPictureBox3.Image = My.Resources.thdon.ToBitmap
                    HotSpotPictureBox2.Image = My.Resources.thdon.ToBitmap
                    NotifyIcon1.Icon = My.Resources.thdon
                ElseIf Seldrive = "U:\" Then
                    HotSpotPictureBox3.Image = My.Resources.uhdon.ToBitmap
                    HotSpotPictureBox2.Image = My.Resources.uhdon.ToBitmap
                    NotifyIcon1.Icon = My.Resources.uhdon
                ElseIf Seldrive = "V:\" Then
                    HotSpotPictureBox3.Image = My.Resources.vhdon.ToBitmap
                    HotSpotPictureBox2.Image = My.Resources.vhdon.ToBitmap
                    NotifyIcon1.Icon = My.Resources.vhdon
                ElseIf Seldrive = "W:\" Then
                    HotSpotPictureBox3.Image = My.Resources.whdon.ToBitmap
                    HotSpotPictureBox2.Image = My.Resources.whdon.ToBitmap
                    NotifyIcon1.Icon = My.Resources.whdon
                ElseIf Seldrive = "X:\" Then
                    HotSpotPictureBox3.Image = My.Resources.xhdon.ToBitmap
                    HotSpotPictureBox2.Image = My.Resources.xhdon.ToBitmap
                    NotifyIcon1.Icon = My.Resources.xhdon
                ElseIf Seldrive = "Y:\" Then
                    HotSpotPictureBox3.Image = My.Resources.yhdon.ToBitmap
                    HotSpotPictureBox2.Image = My.Resources.yhdon.ToBitmap
                    NotifyIcon1.Icon = My.Resources.yhdon
                ElseIf Seldrive = "Z:\" Then
                    HotSpotPictureBox3.Image = My.Resources.zhdon.ToBitmap
                    HotSpotPictureBox2.Image = My.Resources.zhdon.ToBitmap
                    NotifyIcon1.Icon = My.Resources.zhdon
                Else
                    ' Any Seldrive that is not a bare drive root reaches this branch and gets the
                    ' plain hdon picture. Examples are a folder such as "C:\Data", a root written
                    ' without the backslash such as "C:", or an empty value.
                    HotSpotPictureBox3.Image = My.Resources.hdon.ToBitmap
                    HotSpotPictureBox2.Image = My.Resources.hdon.ToBitmap
                    NotifyIcon1.Icon = My.Resources.hdon
                End If
                ' The idle picture is set after the If, so every drive letter, and the fallback,
                ' shares the plain hdoff image here. Only the active pictures carry the letter.
                HotSpotPictureBox.Image = My.Resources.hdoff.ToBitmap
            ' Themes 10 to 18 set only the active pictures and the tray icon. HotSpotPictureBox
            ' keeps whatever image the previous theme left in it. If it was never set, it stays
            ' empty.
            Case 10
                ' For example, moving from theme 1 to theme 12 leaves hd1 in HotSpotPictureBox
                ' while both active boxes and the tray switch to rozon. Moving to theme 12 from
                ' theme 9 would instead leave hdoff in the idle box.
                HotSpotPictureBox3.Image = My.Resources.hd1a.ToBitmap
                HotSpotPictureBox2.Image = My.Resources.hd1a.ToBitmap
                NotifyIcon1.Icon = My.Resources.hd1a
            Case 11
                HotSpotPictureBox3.Image = My.Resources.bluegreenon.ToBitmap
                HotSpotPictureBox2.Image = My.Resources.bluegreenon.ToBitmap
                NotifyIcon1.Icon = My.Resources.bluegreenon
            Case 12
                HotSpotPictureBox3.Image = My.Resources.rozon.ToBitmap
                HotSpotPictureBox2.Image = My.Resources.rozon.ToBitmap
                NotifyIcon1.Icon = My.Resources.rozon
            Case 13
                HotSpotPictureBox3.Image = My.Resources.greenon.ToBitmap
                HotSpotPictureBox2.Image = My.Resources.greenon.ToBitmap
                NotifyIcon1.Icon = My.Resources.greenon
            Case 14
                HotSpotPictureBox3.Image = My.Resources.rgreenon.ToBitmap
                HotSpotPictureBox2.Image = My.Resources.rgreenon.ToBitmap
                NotifyIcon1.Icon = My.Resources.rgreenon
            Case 15
                HotSpotPictureBox3.Image = My.Resources.onon.ToBitmap
                HotSpotPictureBox2.Image = My.Resources.onon.ToBitmap
                NotifyIcon1.Icon = My.Resources.onon
            Case 16
                HotSpotPictureBox3.Image = My.Resources.lightredon.ToBitmap
                HotSpotPictureBox2.Image = My.Resources.lightredon.ToBitmap
                NotifyIcon1.Icon = My.Resources.lightredon
            Case 17
                HotSpotPictureBox3.Image = My.Resources.activityon.ToBitmap
                HotSpotPictureBox2.Image = My.Resources.activityon.ToBitmap
                NotifyIcon1.Icon = My.Resources.activityon
            Case 18
                ' Theme 18 is the highest index with its own Case. A value above it, such as 19
                ' from a nineteenth ListSets entry, falls to Case Else and shows theme 1.
                HotSpotPictureBox3.Image = My.Resources.twinon.ToBitmap
                HotSpotPictureBox2.Image = My.Resources.twinon.ToBitmap
                NotifyIcon1.Icon = My.Resources.twinon
            ' Mirrors Case 1 exactly, so an out-of-range index still leaves all three boxes and
            ' the tray icon with an image.
            Case Else
                ' This branch sets HotSpotPictureBox, unlike themes 10 to 18. So an out-of-range
                ' index replaces any idle picture left by an earlier theme instead of keeping it.
                HotSpotPictureBox.Image = My.Resources.hd1.ToBitmap
                HotSpotPictureBox2.Image = My.Resources.hd2.ToBitmap
                HotSpotPictureBox3.Image = My.Resources.hd2.ToBitmap
                NotifyIcon1.Icon = My.Resources.hd2
        End Select
        ' Runs after every branch, so ExtraInd always ends up showing the same picture as
        ' HotSpotPictureBox2, whatever any Case assigned to it. This assigns the reference, not a
        ' copy. Both boxes then hold the same Bitmap instance, and disposing it through one clears
        ' the other.
        ExtraInd.Image = HotSpotPictureBox2.Image
    End Sub

End Class
