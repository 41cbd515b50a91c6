Imports System.IO.Ports

Public Class frmMaster

    Public ComPortHandle As System.IO.Ports.SerialPort     ' The serial port handle
    Public AppVersion As Integer = 10           ' The version of this programme. 
    Public AppString As String = "Pump Condition Monitor for Windows"
    Public Connected As Boolean = False         ' A global flag to indicate that we are connected to a PCM
    Public ComPortTxt As String = "COM"         ' The Com port that the device is connected to
    Public SettingsBoxOpen As Boolean = False
    Public ManualConnectBoxOpen As Boolean = False
    Public PCMPassword As String = ""           ' The password of the connected PCM.
    Public DefaultComPortTimeOut As Integer = 500
    Public EngPass As String = "ENGINEER_PASSWORD"
    Public EngMode As Boolean = False

    ' Does a bitwise AND operation on two integers - Useful for testinf Bit values to see if they are set
    Public Function BitTest(ByVal Value As Integer, ByVal BitNum As Integer) As Boolean
        ' Returns True if bit is set. 0 Indexed.
        Return (Value And 2 ^ BitNum) <> 0
    End Function

    ' Attempts to connect to the PCM on the current com port
    Public Function ConnectToPCM() As Boolean
        ' Success unless Open or a property setter throws. Only the Catch returns False.
        ConnectToPCM = True     ' Optimism!

        Try
            ' 57600 baud, 8 data bits, no parity, two stop bits and no handshake must match the
            ' unit's serial settings.
            ComPortHandle = New SerialPort(ComPortTxt, 57600, Parity.None, 8, StopBits.Two)
            ComPortHandle.PortName = ComPortTxt
            ComPortHandle.BaudRate = 57600
            ComPortHandle.Parity = Parity.None
            ComPortHandle.DataBits = 8
            ComPortHandle.StopBits = StopBits.Two
            ComPortHandle.Handshake = Handshake.None
            ' Every ReadTo and ReadLine uses this limit, 500 ms by default, unless a command
            ' raises it.
            ComPortHandle.ReadTimeout = DefaultComPortTimeOut
            ComPortHandle.Open()
        Catch ex As Exception
            MessageBox.Show("Connection Error: " & ex.Message, "PCM", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function

    ' This just adds a bit of time (Connection time out X 5ms) if there is no PCM connected...
    Public Function WaitForPrompt() As Boolean
        ' Returns True when no "#" arrives within ReadTimeout. In that case the port is closed.
        ' False means the unit answered.
        Dim TimeOut As Boolean = False

        ' A bare carriage return is sent to wake the prompt. NewLine is then switched to "#" so
        ' ReadLine stops at the prompt character instead of at a line end.
        ComPortHandle.NewLine = vbCr
        ComPortHandle.WriteLine("")

        ComPortHandle.NewLine = "#"
        Try
            ComPortHandle.ReadLine()
        Catch ex As TimeoutException
            TimeOut = True
        End Try
        ' Anything after the "#" is discarded so the next command starts on an empty buffer.
        ComPortHandle.ReadExisting()
        If TimeOut Then
            ComPortHandle.Close()
        End If
        WaitForPrompt = TimeOut

    End Function

    ' Finds the port that we are connected to, and connects..
    Public Sub AutoConnect()
        Dim ftStrDeviceFound As String = ""

        ' Use the built in MS.net serial enumerator
        For Each sp As String In My.Computer.Ports.SerialPortNames
            ComPortTxt = sp
            ' A port that opens but gives no prompt is closed by WaitForPrompt, so only the
            ' matching port stays open.
            If ConnectToPCM() Then

                ' Make a quick sanity check that we are STILL connected
                If WaitForPrompt() = False Then
                    ' The first port that answers wins. Later ports are not tried.
                    ftStrDeviceFound = sp
                    Exit For
                End If
            End If
        Next

        ' Check if we found a device:
        ComPortTxt = ftStrDeviceFound
        ' ComPortTxt ends as "" when no port answered. The status bar then shows "Not Connected",
        ' not the last port tried.
        If ComPortTxt = "" Then
            MsgBox("Unable to find the PCM." & vbCrLf & "Please check Power and USB or try a manual Connection", MsgBoxStyle.Critical, "PCM Not Found!")
            Connected = False
        Else
            Connected = True
        End If
    End Sub

    ' updates the status bar connection status
    Public Sub UpdateConnectionStatus()
        If Connected = True Then
            ConnectionStatText.Text = "Connected on " & ComPortTxt
            ConnectionStatText.ForeColor = Color.DarkGreen
            mnuitemAutoConnect.Enabled = False
            mnuitemManualConnect.Enabled = False
            mnuitemDisconnect.Enabled = True
        Else
            ConnectionStatText.Text = "Not Connected"
            ConnectionStatText.ForeColor = Color.Red
            mnuitemAutoConnect.Enabled = True
            mnuitemManualConnect.Enabled = True
            mnuitemDisconnect.Enabled = False
        End If
    End Sub

    Private Sub frmMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyValue = Keys.Home Then
            ' Prompt for password
            Dim frmPassword As New PasswordForm
            frmPassword.StartPosition = FormStartPosition.Manual
            frmPassword.Location = Cursor.Position
            frmPassword.PasswordLabel.Text = "Engineer's Password:"
            frmPassword.ShowDialog()

            If frmPassword.DialogResult = Windows.Forms.DialogResult.OK Then
                ' The comparison is exact and case-sensitive. Only a match enables the three
                ' engineer menu items.
                If frmPassword.Password.Text = EngPass Then
                    ' Enter Engineer Mode..
                    EngMode = True
                    EngineerMode()
                End If
            End If
            e.Handled = True
        End If

        Me.KeyPreview = True
    End Sub

    Private Sub frmMaster_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
    End Sub

    Private Sub frmMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' AppVersion holds tenths, so 10 shows "Version 1.0" and 12 shows "Version 1.2".
        Me.Text = AppString & " Version " & (AppVersion / 10).ToString("N1")
        ' Values below 10 are marked as pre-release in the title.
        If AppVersion < 10 Then
            Me.Text = Me.Text & " ** PRE RELEASE **"
        End If
        ' These three menu options are only available after home key is pressed, Engineer mode
        menuitemPCMConfig.Enabled = False
        mnuitemErasePCM.Enabled = False
        mnuitemFactoryReset.Enabled = False

        UpdateConnectionStatus()
    End Sub

    Private Sub EngineerMode()
        ' These three menu options are only available after home key is pressed, Engineer mode
        menuitemPCMConfig.Enabled = True
        mnuitemErasePCM.Enabled = True
        mnuitemFactoryReset.Enabled = True

        MessageBox.Show("All functions now active", "Engineer Mode", MessageBoxButtons.OK)

    End Sub

    Private Sub mnuitemNewTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuitemNewTable.Click
        Dim frmDtTable As New frmDataTable

        frmDtTable.MdiParent = Me
        frmDtTable.Show()

    End Sub

    Private Sub menuitemPCMConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuitemPCMConfig.Click
        ' Configure the PCM
        ' Check if we have a connection
        If Not Connected Then
            NotConnected()
            Exit Sub
        End If

        ' Only allow one of these..
        If SettingsBoxOpen Then
            MsgBox("A PCM Configuraton Window is already open", MsgBoxStyle.Exclamation, "Already open")
        Else
            ' PCMConfig clears this flag when it closes.
            SettingsBoxOpen = True
            Dim frmSettings As New PCMConfig
            frmSettings.MdiParent = Me
            frmSettings.Show()
        End If
    End Sub

    Private Sub mnuitemAutoConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuitemAutoConnect.Click
        Dim SplashText As String = "Searching for PCM..."
        Dim OKText As String = "Found on "
        Dim NoText As String = "PCM not found!"

        Me.ConnectionStatText.Text = SplashText
        ' AutoConnect blocks the UI thread, so the status text must be painted now or it would
        ' never be seen.
        Me.Refresh()	' Force Repaint of Status Bar

        Dim SplashForm As New frmConnecting

        ' This form floats over the MDI Form. Make it a child, and position it in the same location as the cursor..
        SplashForm.MdiParent = Me
        SplashForm.StartPosition = FormStartPosition.Manual
        SplashForm.Location = Cursor.Position
        SplashForm.lblActivity.Text = SplashText
        SplashForm.Show()
        SplashForm.Refresh()	' Force Repaint to display text!..

        AutoConnect()
        ' These sleeps keep the result visible on the splash form. They also block the UI for
        ' about 0.9 s.
        System.Threading.Thread.Sleep(200)          ' Wait for a bit!
        If Connected = True Then
            SplashForm.lblActivity.ForeColor = Color.DarkGreen
            SplashForm.lblActivity.Text = OKText & ComPortTxt
        Else
            SplashForm.lblActivity.ForeColor = Color.Red
            SplashForm.lblActivity.Text = NoText
        End If
        SplashForm.Refresh()
        System.Threading.Thread.Sleep(700)          ' Wait for a bit!
        ' The menu items and status bar follow the Connected flag set by AutoConnect.
        UpdateConnectionStatus()
        SplashForm.Close()

    End Sub

    Private Sub mnuitemQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuitemQuit.Click
        ' Quit the programme
        Application.Exit()
    End Sub

    Private Sub mnuitemManualConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuitemManualConnect.Click
        ' Bring up the port selector and allow user to connect manually..
        If Not ManualConnectBoxOpen Then
            Dim ThisSelector As New frmManualConnect

            ' frmManualConnect clears this flag when it closes.
            ManualConnectBoxOpen = True
            ThisSelector.MdiParent = Me
            ThisSelector.Show()
        End If
    End Sub

    Private Sub mnuitemDisconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuitemDisconnect.Click
        ' Disconnect from PCM
        ComPortHandle.Close()
        Connected = False
        PCMPassword = ""
        UpdateConnectionStatus()
    End Sub

    Private Sub mnuitemPCMInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuitemPCMInfo.Click
        ' Request PCM info
        Dim Response As String = ""
        ' Check if we have a connection
        If Not Connected Then
            NotConnected()
            Exit Sub
        End If

        ' Get the response
        Dim ThisResponse As String()
        Dim PCMIDString As String
        Dim PCMSerial As String

        Try
            ' Stale bytes are dropped first so ReadTo("#") returns the reply to this command only.
            ComPortHandle.ReadExisting()
            ComPortHandle.NewLine = vbCr
            ComPortHandle.WriteLine("INFO")

            ' The 100 ms pause gives the unit time to start its reply before reading.
            System.Threading.Thread.Sleep(100)
            Dim Incoming As String = ComPortHandle.ReadTo("#")
            ThisResponse = Incoming.Split(vbCr)

            ' Create a string of additional information for display, and put the earlier response in front.
            PCMIDString = GetPCMIDString()
            PCMSerial = GetPCMSerialNumber()
            ' Only the second line of the INFO reply is shown, followed by the serial number and
            ' ID string.
            Response = ThisResponse(1) & vbCrLf & "Serial Number: " & PCMSerial & vbCrLf & "ID String: " & PCMIDString

        Catch ex As Exception
            MessageBox.Show(ex.Message & vbCrLf & "Error sending the info command", "PCM Information", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        ' give the user the lowdown!
        MessageBox.Show(Response, "PCM Says:", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ComPortHandle.ReadExisting()
    End Sub

    Public Sub NotConnected()
        ' Basic Displays an error message for a function that needs a connetion to work!
        MsgBox("This option requires a connection to the PCM", MsgBoxStyle.Exclamation, "Not connected")

    End Sub

    Private Sub mnuitemOpenTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuitemOpenTable.Click
        ' Let the user pick a file to open..
        Dim OpenFileDialog1 As New OpenFileDialog()

        OpenFileDialog1.Filter = FileIO.FileFilterText
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True

        If (OpenFileDialog1.ShowDialog() <> DialogResult.OK) Then
            Exit Sub
        End If

        ' If we get here, we have a file to open..
        Dim frmDtTable As New frmDataTable

        frmDtTable.MdiParent = Me
        frmDtTable.Data.FileName = OpenFileDialog1.FileName
        frmDtTable.Show()
    End Sub

    ''' <summary>
    ''' Returns the password on success and "" on cancel, lost connection, rejection or error.
    ''' Callers treat "" as failure. After one success the cached password is returned and UNLOCK is
    ''' not sent again until Disconnect.
    ''' </summary>
    Public Function UnlockPCM() As String
        ' Get the password from the PCM, or ask the user if we don't have it.
        UnlockPCM = ""

        If PCMPassword <> "" Then
            UnlockPCM = PCMPassword
        Else
            Dim ThePassword As String
            Dim frmPassword As New PasswordForm
            frmPassword.StartPosition = FormStartPosition.Manual
            frmPassword.Location = Cursor.Position

            frmPassword.ShowDialog()

            If frmPassword.DialogResult = Windows.Forms.DialogResult.OK Then
                ThePassword = frmPassword.Password.Text

                ' try to unlock
                Try
                    ' Check that we are still connected, else unlock is not possible
                    If WaitForPrompt() Then
                        Connected = False
                        UpdateConnectionStatus()
                        frmPassword.Close()
                        Exit Function
                    End If

                    ComPortHandle.ReadExisting()
                    ComPortHandle.NewLine = vbCr
                    ComPortHandle.WriteLine("UNLOCK")

                    System.Threading.Thread.Sleep(100)
                    ' The unit's reply to UNLOCK is discarded so the following ReadTo sees only
                    ' the reply to the password.
                    ComPortHandle.ReadExisting()
                    ComPortHandle.WriteLine(ThePassword)

                    Dim Incoming As String = ComPortHandle.ReadTo("#")
                    ' Searching for "Incorrect" on the result
                    If Incoming.Contains("Incorrect") = True Then
                        frmPassword.Close()
                        Exit Function
                    End If

                    ' If we get here, the password is OK!..
                    UnlockPCM = ThePassword
                    PCMPassword = ThePassword

                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Erase Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    frmPassword.Close()
                    Exit Function
                End Try
            End If
        End If
    End Function

    Public Sub DidNotUnlock()
        MessageBox.Show("Unlocking the PCM was unsuccessful!", "PCM Password", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

    Private Sub mnuitemErasePCM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuitemErasePCM.Click
        ' Erase the PCM log, and start data collection again
        ' Check if we have a connection
        If Not Connected Then
            NotConnected()
            Exit Sub
        End If

        ' Warn the user that the log will be erased
        If MessageBox.Show("This will erase the entire log from the PCM hardware!" & vbCrLf & "Do you want to continue?", "Erase the PCM", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
            Exit Sub
        End If

        ' Check if we are unlocked..
        If UnlockPCM() = "" Then
            DidNotUnlock()
            Exit Sub
        End If

        ' Get the response
        Try
            ComPortHandle.ReadExisting()
            ComPortHandle.NewLine = vbCr
            ComPortHandle.WriteLine("ERASE")

            System.Threading.Thread.Sleep(100)
            Dim Incoming As String = ComPortHandle.ReadTo("#")
            ' The log counts as erased only when the reply contains "Erase OK".
            If Incoming.Contains("Erase OK") = False Then
                MessageBox.Show("Error sending the erase command", "Erase", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message & vbCrLf & "Error sending the erase command", "Erase", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        ComPortHandle.ReadExisting()
        MessageBox.Show("PCM Log Erased", "Erase", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub mnuitemFactoryReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuitemFactoryReset.Click
        ' Send the factory default command
        ' Warn the user that the PCM is reset.
        ' Check if we have a connection
        If Not Connected Then
            NotConnected()
            Exit Sub
        End If

        ' Warn the user that the PCM Settings will be erased
        If MessageBox.Show("This will RESET the PCM hardware to factory default!" & vbCrLf & "Do you want to continue?", "RESET the PCM", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
            Exit Sub
        End If

        ' Check if we are unlocked..
        If UnlockPCM() = "" Then
            DidNotUnlock()
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        ' Get the response
        Try
            ComPortHandle.ReadExisting()
            ' The reset reply can take far longer than the default timeout. This allows up to 9 s
            ' before ReadTo throws.
            ComPortHandle.ReadTimeout = 9000
            ComPortHandle.NewLine = vbCr
            ComPortHandle.WriteLine("FACTORY")

            System.Threading.Thread.Sleep(100)
            ' The reply text is only waited for, not checked. Any reply ending in "#" is reported
            ' as a successful reset.
            ComPortHandle.ReadTo("#")
            ' Restore Com Port Timeout..
            ComPortHandle.ReadTimeout = DefaultComPortTimeOut

        Catch ex As Exception
            ComPortHandle.ReadTimeout = DefaultComPortTimeOut
            MessageBox.Show(ex.Message & vbCrLf & "Error sending the factory reset command", "Factory Reset", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try

        ComPortHandle.ReadExisting()
        Me.Cursor = Cursors.Default
        MessageBox.Show("PCM has been factory reset", "RESET", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' There is no return type, so this returns Object. Callers concatenate the result as a string.
    ''' </summary>
    Public Function GetPCMIDString()
        Dim Incoming As String = ""

        Try
            ComPortHandle.ReadExisting()
            ComPortHandle.NewLine = vbCr
            ComPortHandle.WriteLine("IDSTRING")
        Catch ex As TimeoutException
            CommsError()
            GoTo Finished
        End Try

        ' Read up to the # Terminator
        Try
            ' A timeout shows CommsError and returns whatever was read, or "" if nothing was.
            Incoming = ComPortHandle.ReadTo("#")
        Catch ex As TimeoutException
            CommsError()
            GoTo Finished
        End Try

        ' Deal with that!
        Dim ThisResponse() As String = Incoming.Split(vbCr)
        ' Index 1 is the text after the first carriage return. A reply with no carriage return
        ' throws IndexOutOfRangeException to the caller. Only timeouts are caught in this
        ' function.
        Incoming = ThisResponse(1)

        ' The split is on carriage return only, so a line feed after it would stay at the front of
        ' the line and is removed here.
        Incoming = Incoming.Replace(vbLf, "")
        ' This drops the first 11 characters of the reply line. A line shorter than that throws
        ' ArgumentOutOfRangeException, which is not caught here but passes to the caller.
        Incoming = Incoming.Remove(0, 11)

Finished:
        ComPortHandle.ReadExisting()
        Return Incoming
    End Function

    ''' <summary>
    ''' Like GetPCMIDString, this returns Object and only catches timeouts.
    ''' </summary>
    Public Function GetPCMSerialNumber()
        Dim Incoming As String = ""

        Try
            ComPortHandle.ReadExisting()
            ComPortHandle.NewLine = vbCr
            ComPortHandle.WriteLine("SNUM")
        Catch ex As TimeoutException
            CommsError()
            GoTo Finished
        End Try

        ' Read up to the # Terminator
        Try
            Incoming = ComPortHandle.ReadTo("#")
        Catch ex As TimeoutException
            CommsError()
            GoTo Finished
        End Try

        ' Deal with that!
        Dim ThisResponse() As String = Incoming.Split(vbCr)
        ' Index 1 is the text after the first carriage return, with the same out-of-range risk as
        ' in GetPCMIDString.
        Incoming = ThisResponse(1)

        Incoming = Incoming.Replace(vbLf, "")

Finished:
        ComPortHandle.ReadExisting()
        Return Incoming
    End Function

    Private Sub CommsError()
        MsgBox("There was an error communicating with the PCM" & vbCrLf & "Please check the connection", MsgBoxStyle.Critical, "PCM ERROR!")
    End Sub

    Private Sub ImportFromCSVToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportFromCSVToolStripMenuItem.Click
        MessageBox.Show("If there are errors during the import, try removing all preceeding text up to the Pump Name line.", "Import Tip", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Dim OpenFileDialog1 As New OpenFileDialog()

        OpenFileDialog1.Filter = FileIO.TxtFilterText
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True

        If (OpenFileDialog1.ShowDialog() <> DialogResult.OK) Then
            Exit Sub
        End If

        ' If we get here, we have a file to open..
        Dim frmDtTable As New frmDataTable

        frmDtTable.MdiParent = Me
        frmDtTable.ImportFromCSV = OpenFileDialog1.FileName
        frmDtTable.Show()


    End Sub

    Private Sub mnuitemAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuitemAbout.Click
        ' show the about box.
        AboutBox1.ShowDialog()
    End Sub

    Private Sub mnuItemBELBENEX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuItemBELBENEX.Click
        ' Launch the BELBENEX website in a web browser
        Dim WebAddress As String = "http://www.cymedorpumps.co.uk/"
        System.Diagnostics.Process.Start(WebAddress)
    End Sub

    Private Sub ToolStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub
End Class
