''' <summary>
''' The PCM's configuration window: shows the connected PCM's serial number and lets the engineer
''' change its ID string.
''' </summary>
Public Class PCMConfig

    Private Sub PCMConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            txtSerial.Text = frmMaster.GetPCMSerialNumber()
            txtIDString.Text = frmMaster.GetPCMIDString()
        Catch ex As Exception
            MessageBox.Show(ex.Message & vbCrLf & "Error reading the PCM configuration", "PCM Configuration", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Check if we are unlocked..
        If frmMaster.UnlockPCM() = "" Then
            frmMaster.DidNotUnlock()
            Exit Sub
        End If

        Try
            With frmMaster.ComPortHandle
                .ReadExisting()
                .NewLine = vbCr
                .WriteLine("IDSTRING " & txtIDString.Text)
                .ReadTo("#")
                .ReadExisting()
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message & vbCrLf & "Error sending the ID string", "PCM Configuration", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        Me.Close()
    End Sub

    Private Sub PCMConfig_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Lets the PCM Configuration menu item open this window again.
        frmMaster.SettingsBoxOpen = False
    End Sub

End Class
