Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the real HotSpotForm as the program does (its default instance, with the settings set
''' named by the command line) on a settings set and a watched folder of the test's own, and
''' drives what a user does that has no method of its own.
''' </summary>
Public Module Helpers

    Public Function StartForm(Optional ByVal Preset As String() = Nothing, Optional ByVal SameSet As Boolean = False) As HotSpotForm
        If Names Is Nothing Then
            Names = New List(Of String)
            GetType(HotSpotForm).Assembly.GetType("ActivityIndicator.My.Resources.Resources").GetField("resourceMan", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, New ColourResources())
        End If
        If Not SameSet Then
            PassedCommand = "Test" & Guid.NewGuid().ToString("N")
            Dim Folder As String = Path.Combine(Path.GetTempPath(), "ai-" & Guid.NewGuid().ToString("N").Substring(0, 8))
            Directory.CreateDirectory(Folder)
            SaveSetting("Activity Indicator", PassedCommand, "Drive", Folder)
        End If
        For i As Integer = 0 To If(Preset Is Nothing, 0, Preset.Length) - 1 Step 2
            SaveSetting("Activity Indicator", PassedCommand, Preset(i), Preset(i + 1))
        Next
        InteractKeyboard = False
        ActivityIndicator.My.MyProject.Forms.HotSpotForm = Nothing
        Dim Form As HotSpotForm = ActivityIndicator.My.MyProject.Forms.HotSpotForm
        Form.Show()
        Pump(300)
        Return Form
    End Function

    ''' <summary>Runs the message loop until Done holds or the time is up, so that timers and watcher events arrive.</summary>
    Public Function Pump(ByVal Milliseconds As Integer, Optional ByVal Done As Func(Of Boolean) = Nothing) As Boolean
        Dim Until As Date = Now.AddMilliseconds(Milliseconds)
        Do
            Application.DoEvents()
            If Done IsNot Nothing AndAlso Done() Then Return True
            Threading.Thread.Sleep(10)
        Loop While Now < Until
        Return False
    End Function

    ''' <summary>
    ''' Runs Action while every dialog it opens is answered with its OK button (closed when it has
    ''' none); returns the dialogs' titles, "stuck" for one that OK did not close.
    ''' </summary>
    Public Function Answering(ByVal Action As Action) As List(Of String)
        Dim Titles As New List(Of String), Answered As New List(Of Form)
        Dim Answer As New Timer With {.Interval = 100}
        AddHandler Answer.Tick, Sub()
                                    For Each Dialog As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal And f.Visible).ToList()
                                        If Answered.Contains(Dialog) Then
                                            Titles.Add("stuck")
                                            Dialog.Close()
                                        Else
                                            Answered.Add(Dialog)
                                            AddHandler Dialog.VisibleChanged, Sub() Answered.Remove(Dialog)
                                            Titles.Add(Dialog.Text)
                                            If Dialog.AcceptButton IsNot Nothing Then Dialog.AcceptButton.PerformClick() Else Dialog.Close()
                                        End If
                                    Next
                                End Sub
        Answer.Start()
        Action()
        Answer.Stop()
        Return Titles
    End Function

    ''' <summary>Raises an event that has no PerformClick, through the control's own On... method.</summary>
    Public Sub Raise(ByVal Target As Object, ByVal OnMethod As String, ByVal Args As EventArgs)
        Target.GetType().GetMethod(OnMethod, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, {Args})
    End Sub

    Public Sub ClickLink(ByVal Link As LinkLabel)
        Raise(Link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Link.Links(0)))
    End Sub

    ''' <summary>The name of the icon resource that an indicator picture or the tray icon shows.</summary>
    Public Function ImageName(ByVal Picture As Object) As String
        Dim Pixels As Bitmap = If(TypeOf Picture Is Icon, CType(Picture, Icon).ToBitmap(), CType(Picture, Bitmap))
        Return Names(Pixels.GetPixel(8, 8).R - 1)
    End Function

    Private Names As List(Of String)

    ''' <summary>Hands out each icon resource in a colour of its own, so that tests can tell which one shows.</summary>
    Private Class ColourResources
        Inherits Resources.ResourceManager

        Public Sub New()
            MyBase.New("ActivityIndicator.Resources", GetType(HotSpotForm).Assembly)
        End Sub

        Public Overrides Function GetObject(ByVal Name As String, ByVal Culture As Globalization.CultureInfo) As Object
            Dim Resource As Object = MyBase.GetObject(Name, Culture)
            If Not TypeOf Resource Is Icon Then Return Resource
            If Not Names.Contains(Name) Then Names.Add(Name)
            Dim Pixels(16 * 16 * 4 + 63) As Byte
            For i As Integer = 0 To 255
                Pixels(i * 4 + 2) = CByte(Names.IndexOf(Name) + 1)
                Pixels(i * 4 + 3) = 255
            Next
            Dim Stream As New MemoryStream, Writer As New BinaryWriter(Stream)
            Writer.Write(New Short() {0, 1, 1, &H1010, 0, 1, 32}.SelectMany(AddressOf BitConverter.GetBytes).ToArray())
            Writer.Write(New Integer() {40 + Pixels.Length, 22, 40, 16, 32, &H200001, 0, Pixels.Length, 0, 0, 0, 0}.SelectMany(AddressOf BitConverter.GetBytes).ToArray())
            Writer.Write(Pixels)
            Stream.Position = 0
            Return New Icon(Stream)
        End Function
    End Class

End Module
