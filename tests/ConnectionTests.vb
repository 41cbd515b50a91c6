''' <summary>
''' Tests connecting to the PCM and reading its information through the main window's menu items,
''' each on the fresh main window that ProgramTest builds. Tests that need a PCM start the device on
''' Port, either through Connect, which uses Auto Connect, or through StartDevice followed by Manual
''' Connect. The others run with no device, so the connection attempt or command fails and a message
''' box is expected. Run clicks the item and returns the texts of the dialogs it answered, so each
''' test checks that text and then the status label.
''' </summary>
Public Class ConnectionTests
    Inherits ProgramTest

    <Fact>
    Public Sub AutoConnectFindsThePCM()
        Connect()
        Assert.Equal("Connected on " & Port, Main.ConnectionStatText.Text)
        ' And is not short-circuited, so both menu states are evaluated: after connecting,
        ' Disconnect is enabled and Auto Connect is not.
        Assert.True(Main.mnuitemDisconnect.Enabled And Not Main.mnuitemAutoConnect.Enabled)
    End Sub

    <Fact>
    Public Sub AutoConnectWithNoPCMSaysSo()
        ' With no device started, Auto Connect shows one message box, which "OK" answers; Single
        ' fails if no dialog or more than one appeared.
        Dim Seen = Run(Main.mnuitemAutoConnect, "OK")
        Assert.StartsWith("Unable to find the PCM.", Seen.Single())
        Assert.Equal("Not Connected", Main.ConnectionStatText.Text)
    End Sub

    <Fact>
    Public Sub ManualConnectOnTheChosenPort()
        StartDevice()
        Run(Main.mnuitemManualConnect)
        ' The Manual Connect window opens as an MDI child, not as a modal dialog, so Run returns
        ' without answering it and the test finds it among MdiChildren.
        Dim Selector = Main.MdiChildren.OfType(Of frmManualConnect)().Single()
        Selector.cmbPorts.SelectedItem = Port
        Run(Selector.btnConnect)
        Assert.Equal("Connected on " & Port, Main.ConnectionStatText.Text)
        ' The window's FormClosed handler clears ManualConnectBoxOpen, so a disposed window
        ' together with a false flag shows that btnConnect took its success path and closed it.
        Assert.True(Selector.IsDisposed)
        Assert.False(Main.ManualConnectBoxOpen)
    End Sub

    <Fact>
    Public Sub ManualConnectWithNoPCMStaysNotConnected()
        Run(Main.mnuitemManualConnect)
        Dim Selector = Main.MdiChildren.OfType(Of frmManualConnect)().Single()
        Assert.StartsWith("No PCM answered on", Run(Selector.btnConnect, "OK").Single())
        Assert.Equal("Not Connected", Main.ConnectionStatText.Text)
    End Sub

    <Fact>
    Public Sub DisconnectClosesThePort()
        Connect()
        Run(Main.mnuitemDisconnect)
        Assert.False(Main.ComPortHandle.IsOpen)
        Assert.Equal("Not Connected", Main.ConnectionStatText.Text)
    End Sub

    <Fact>
    Public Sub PCMInformationShowsInfoSerialAndID()
        Connect()
        ' The info message is split on vbCrLf and each line is trimmed, so padding does not
        ' matter; three lines are expected: the info reply, the serial number and the ID string.
        Dim Lines = Run(Main.mnuitemPCMInfo, "OK").Single().Split({vbCrLf}, StringSplitOptions.None)
        Assert.Equal({"PCM stand-in, firmware 1.0, 250 log records", "Serial Number: PCM-000123", "ID String: Pump Station 1"}, Lines.Select(Function(l) l.Trim()))
    End Sub

    <Fact>
    Public Sub PCMInformationNeedsAConnection()
        Assert.Equal({"This option requires a connection to the PCM"}, Run(Main.mnuitemPCMInfo, "OK"))
    End Sub

    <Fact>
    Public Sub PCMInformationReportsALostPCM()
        Connect()
        ' The device is killed after connecting, so the program's port stays open but the info
        ' command gets no reply.
        StopDevice()
        Assert.EndsWith("Error sending the info command", Run(Main.mnuitemPCMInfo, "OK").Single())
    End Sub

End Class
