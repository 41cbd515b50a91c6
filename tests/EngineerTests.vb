''' <summary>
''' Tests the engineer functions. Home with the engineer password enables the engineer menu items,
''' and those items then send commands that need the PCM password. Most tests press Home before
''' Connect. Run's replies then answer, in order, the Yes/No confirmation, the PCM password prompt
''' and the result message. Results are checked on the device through PCM Information or
''' GetPCMIDString.
''' </summary>
Public Class EngineerTests
    Inherits ProgramTest

    ' Presses Home in the main window and answers the engineer's password.
    ' The tests press it before they connect: under Xvfb with no window manager, the key did not reach
    ' the window after Auto Connect's splash had closed.
    Private Function PressHome(Password As String) As List(Of String)
        ' The first reply types the password and presses OK, and the second presses OK on the
        ' result message; with a wrong password only the password dialog appears, and the second
        ' reply is never used.
        Return Run(Sub() PressKey("Home"), Password & "|OK", "OK")
    End Function

    <Fact>
    Public Sub HomeWithEngineerPasswordActivatesAllFunctions()
        ' "Password" is the password form's title, which Run records because the form has no
        ' msgbox_text field; the second entry is the message box text.
        Assert.Equal({"Password", "All functions now active"}, PressHome("ENGINEER_PASSWORD"))
        Assert.True(Main.menuitemPCMConfig.Enabled And Main.mnuitemErasePCM.Enabled And Main.mnuitemFactoryReset.Enabled)
    End Sub

    <Fact>
    Public Sub HomeWithWrongPasswordChangesNothing()
        ' The lowercase form is rejected, so the password check is case-sensitive, and no message
        ' follows the dialog.
        Assert.Equal({"Password"}, PressHome("engineer_password"))
        Assert.False(Main.menuitemPCMConfig.Enabled Or Main.mnuitemErasePCM.Enabled Or Main.mnuitemFactoryReset.Enabled)
    End Sub

    <Fact>
    Public Sub PCMConfigurationSavesTheIDString()
        PressHome("ENGINEER_PASSWORD")
        Connect()
        Run(Main.menuitemPCMConfig)
        Dim Settings = Main.MdiChildren.OfType(Of PCMConfig)().Single()
        Assert.Equal({"PCM-000123", "Pump Station 1"}, {Settings.txtSerial.Text, Settings.txtIDString.Text})
        Settings.txtIDString.Text = "Pump House 7"
        ' UnlockPCM asks for the PCM password, so the password dialog is the only dialog btnSave
        ' shows; after the save, the window closes itself and the new ID is read back from the
        ' PCM.
        Assert.Equal({"Password"}, Run(Settings.btnSave, "PCM_PASSWORD|OK"))
        Assert.False(Main.SettingsBoxOpen)
        Assert.Equal("Pump House 7", Main.GetPCMIDString())
    End Sub

    <Fact>
    Public Sub EraseEmptiesThePCMLog()
        PressHome("ENGINEER_PASSWORD")
        Connect()
        ' The replies answer "Yes" to the confirmation, then the PCM password, then "OK" on the
        ' result message, whose text is the last one seen.
        Assert.Equal("PCM Log Erased", Run(Main.mnuitemErasePCM, "Yes", "PCM_PASSWORD|OK", "OK").Last())
        Assert.Contains("0 log records", Run(Main.mnuitemPCMInfo, "OK").Single())
    End Sub

    <Fact>
    Public Sub FactoryResetResetsThePCM()
        PressHome("ENGINEER_PASSWORD")
        Connect()
        Assert.Equal("PCM has been factory reset", Run(Main.mnuitemFactoryReset, "Yes", "PCM_PASSWORD|OK", "OK").Last())
        Assert.Equal(Main.DefaultComPortTimeOut, Main.ComPortHandle.ReadTimeout)
    End Sub

    <Fact>
    Public Sub WrongPCMPasswordDoesNotUnlock()
        PressHome("ENGINEER_PASSWORD")
        Connect()
        Assert.Equal("Unlocking the PCM was unsuccessful!", Run(Main.mnuitemErasePCM, "Yes", "pcm_password|OK", "OK").Last())
        ' The record count stays at 250, so the wrong password led to no erase.
        Assert.Contains("250 log records", Run(Main.mnuitemPCMInfo, "OK").Single())
    End Sub

    <Fact>
    Public Sub EraseRefusedByThePCMIsAnError()
        PressHome("ENGINEER_PASSWORD")
        Connect()
        ' Because PCMPassword is already set, no password dialog appears, so only "Yes" and "OK"
        ' are given.
        Main.PCMPassword = "PCM_PASSWORD"    ' unlocked before, but the PCM has been restarted since
        Assert.Equal("Error sending the erase command", Run(Main.mnuitemErasePCM, "Yes", "OK").Last())
    End Sub

End Class
