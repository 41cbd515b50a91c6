''' <summary>
''' Lets the user pick the serial port of the PCM and connect to it.
''' </summary>
Public Class frmManualConnect

    Private Sub frmManualConnect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each sp As String In My.Computer.Ports.SerialPortNames
            cmbPorts.Items.Add(sp)
        Next
        If cmbPorts.Items.Count > 0 Then
            cmbPorts.SelectedIndex = 0
        End If
    End Sub

    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        frmMaster.ComPortTxt = cmbPorts.Text
        ' As in AutoConnect, a port that opens but gives no prompt is closed by WaitForPrompt.
        frmMaster.Connected = frmMaster.ConnectToPCM() AndAlso Not frmMaster.WaitForPrompt()
        frmMaster.UpdateConnectionStatus()

        If frmMaster.Connected Then
            Me.Close()
        Else
            MsgBox("No PCM answered on " & cmbPorts.Text & vbCrLf & "Please check Power and USB or choose another port", MsgBoxStyle.Critical, "PCM Not Found!")
        End If
    End Sub

    Private Sub frmManualConnect_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Lets the Manual Connect menu item open this window again.
        frmMaster.ManualConnectBoxOpen = False
    End Sub

End Class
