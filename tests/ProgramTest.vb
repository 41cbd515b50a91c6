<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test gets a new main window, the default instance frmMaster as the program uses it. A test
''' may start the PCM device stand-in (stubs/pcm_device.py) on Port; it is stopped after the test.
''' </summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Protected Const Port As String = "/dev/ttyUSB0"
    Protected ReadOnly Main As frmMaster
    Private Device As Process

    Protected Sub New()
        Pump_Condition_Monitor.My.MyProject.Forms.frmMaster = Nothing
        Main = Pump_Condition_Monitor.My.MyProject.Forms.frmMaster
        Main.Show()
        Application.DoEvents()
    End Sub

    Protected Sub StartDevice()
        Dim Info As New ProcessStartInfo("python3", "../../../../stubs/pcm_device.py " & Port)
        Info.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory
        Info.UseShellExecute = False
        Info.RedirectStandardOutput = True
        Device = Process.Start(Info)
        Device.StandardOutput.ReadLine()    ' it says so once the port is there
    End Sub

    Protected Sub StopDevice()
        Process.Start("kill", Device.Id.ToString()).WaitForExit()
        Device.WaitForExit()
        Device = Nothing
    End Sub

    ' Starts the stand-in and connects to it with Auto Connect.
    Protected Sub Connect()
        StartDevice()
        Run(Main.mnuitemAutoConnect)
        Assert.True(Main.Connected)
    End Sub

    ' Clicks a menu item or a button, or runs a Sub, answering in turn the modal dialogs that it opens;
    ' returns their texts. A reply is the text of the button to press, after "text|" to type into the
    ' text box.
    Protected Function Run(Item As Object, ParamArray Replies() As String) As List(Of String)
        Return Run(Sub() Item.PerformClick(), Replies)
    End Function

    Protected Function Run(Work As Action, ParamArray Replies() As String) As List(Of String)
        Dim Seen As New List(Of String)
        Dim Answers As New Queue(Of String)(Replies)
        Dim Ticker As New Timer With {.Interval = 100}
        AddHandler Ticker.Tick,
            Sub()
                Dim Dialog As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal AndAlso f.DialogResult = DialogResult.None)
                If Dialog Is Nothing Then Exit Sub
                Dim Message = Dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Seen.Add(If(Message Is Nothing, Dialog.Text, CStr(Message.GetValue(Dialog))))
                Dim Reply() As String = If(Answers.Count > 0, Answers.Dequeue(), "OK").Split("|"c)
                If Reply.Length = 2 Then
                    Descendants(Dialog).OfType(Of TextBox)().First().Text = Reply(0)
                End If
                Descendants(Dialog).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = Reply.Last()).PerformClick()
            End Sub
        Ticker.Start()
        Work()
        Application.DoEvents()
        Ticker.Dispose()
        Return Seen
    End Function

    ' Presses a key in the main window, as a user does (xdotool); the window's focused control gets it.
    Protected Sub PressKey(Key As String)
        Process.Start("xdotool", "windowfocus --sync " & Main.Handle.ToString() & " key " & Key).WaitForExit()
        For Wait As Integer = 1 To 50
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Next
    End Sub

    Private Iterator Function Descendants(Parent As Control) As IEnumerable(Of Control)
        For Each Child As Control In Parent.Controls
            Yield Child
            For Each Grandchild As Control In Descendants(Child)
                Yield Grandchild
            Next
        Next
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Main.ComPortHandle IsNot Nothing Then Main.ComPortHandle.Close()
        If Device IsNot Nothing Then StopDevice()
        Main.Close()
    End Sub

End Class
