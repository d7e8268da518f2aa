''' <summary>
''' Checks the indicator images each icon set gives. ImageName tells the pictures apart by the
''' colour that the helpers' resource manager gives each icon. IconInactive and IconActive read the
''' chosen set from IconIndex, and the chooser form sets it and keeps it across a restart.
''' </summary>
Public Class IconTests

    <Fact>
    Public Sub TheChosenIconSetShowsAtOnceAndIsKept()
        Dim Form As HotSpotForm = StartForm()
        ClickLink(Form.LinkLabel1)
        Dim Chooser As FrmIcons = ActivityIndicator.My.MyProject.Forms.FrmIcons
        Assert.True(Chooser.Visible)
        ' List entry 11 gives IconIndex 12, the set whose images are rozoff and rozon. So here the
        ' list position is one less than the set number.
        Chooser.ListSets.SelectedIndex = 11
        Assert.Equal(12, IconIndex)
        Assert.Equal("rozoff", ImageName(Form.HotSpotPictureBox.Image))
        Assert.Equal("rozon", ImageName(Form.HotSpotPictureBox3.Image))
        Assert.Equal("rozoff", ImageName(Form.NotifyIcon1.Icon))
        Chooser.OKButton.PerformClick()
        Assert.False(Chooser.Visible)

        Form.ExitButton.PerformClick()
        ' Because IconIndex is reset first, the value 12 after the restart can only come from the
        ' stored setting.
        IconIndex = 1
        Form = StartForm(SameSet:=True)
        Assert.Equal(12, IconIndex)
        Assert.Equal("rozoff", ImageName(Form.HotSpotPictureBox2.Image))
    End Sub

    <Fact>
    Public Sub EachIconSetHasItsIdleAndActiveImages()
        ' Both tables are indexed by IconIndex, from 0 to 18.
        Dim Idle As String() = {"hd1", "hd1", "hd1", "hd1", "hd1", "hd1", "hd1", "hdoff", "hdoffred", "hdoff", "hd2a", "bluegreenoff", "rozoff", "greenoff", "rgreenoff", "offoff", "lightredoff", "activityoff", "twinoff"}
        Dim Active As String() = {"hd2", "hd2", "hd3", "hd4", "hd5", "hd6", "hd7", "hdon", "hdonred", "hdon", "hd1a", "bluegreenon", "rozon", "greenon", "rgreenon", "onon", "lightredon", "activityon", "twinon"}
        Dim Form As HotSpotForm = StartForm()
        For Index As Integer = 0 To 18
            IconIndex = Index
            Form.IconInactive()
            ' While idle, the third picture still shows the set's active image.
            Assert.Equal({Idle(Index), Idle(Index), Active(Index), Idle(Index)}, {ImageName(Form.HotSpotPictureBox.Image), ImageName(Form.HotSpotPictureBox2.Image), ImageName(Form.HotSpotPictureBox3.Image), ImageName(Form.NotifyIcon1.Icon)})
            Form.IconActive()
            Assert.Equal({Idle(Index), Active(Index), Active(Index), Active(Index)}, {ImageName(Form.HotSpotPictureBox.Image), ImageName(Form.HotSpotPictureBox2.Image), ImageName(Form.HotSpotPictureBox3.Image), ImageName(Form.NotifyIcon1.Icon)})
            Assert.Same(Form.HotSpotPictureBox2.Image, Form.ExtraInd.Image)
        Next
        ' With Seldrive set to "C:\", set 9 shows chdon instead of hdon, and the third picture
        ' keeps chdon while idle.
        Form.Seldrive = "C:\"
        IconIndex = 9
        Form.IconActive()
        Assert.Equal("chdon", ImageName(Form.HotSpotPictureBox2.Image))
        Form.IconInactive()
        Assert.Equal("chdon", ImageName(Form.HotSpotPictureBox3.Image))
    End Sub

End Class
