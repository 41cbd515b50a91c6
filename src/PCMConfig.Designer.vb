<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PCMConfig
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblSerial = New System.Windows.Forms.Label()
        Me.txtSerial = New System.Windows.Forms.TextBox()
        Me.lblIDString = New System.Windows.Forms.Label()
        Me.txtIDString = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblSerial
        '
        Me.lblSerial.AutoSize = True
        Me.lblSerial.Location = New System.Drawing.Point(12, 15)
        Me.lblSerial.Name = "lblSerial"
        Me.lblSerial.Size = New System.Drawing.Size(76, 13)
        Me.lblSerial.TabIndex = 0
        Me.lblSerial.Text = "Serial Number:"
        '
        'txtSerial
        '
        Me.txtSerial.Location = New System.Drawing.Point(100, 12)
        Me.txtSerial.Name = "txtSerial"
        Me.txtSerial.ReadOnly = True
        Me.txtSerial.Size = New System.Drawing.Size(200, 20)
        Me.txtSerial.TabIndex = 1
        Me.txtSerial.TabStop = False
        '
        'lblIDString
        '
        Me.lblIDString.AutoSize = True
        Me.lblIDString.Location = New System.Drawing.Point(12, 41)
        Me.lblIDString.Name = "lblIDString"
        Me.lblIDString.Size = New System.Drawing.Size(54, 13)
        Me.lblIDString.TabIndex = 2
        Me.lblIDString.Text = "ID String:"
        '
        'txtIDString
        '
        Me.txtIDString.Location = New System.Drawing.Point(100, 38)
        Me.txtIDString.Name = "txtIDString"
        Me.txtIDString.Size = New System.Drawing.Size(200, 20)
        Me.txtIDString.TabIndex = 3
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(225, 64)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 4
        Me.btnSave.Text = "&Save"
        '
        'PCMConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(312, 99)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.txtIDString)
        Me.Controls.Add(Me.lblIDString)
        Me.Controls.Add(Me.txtSerial)
        Me.Controls.Add(Me.lblSerial)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "PCMConfig"
        Me.Text = "PCM Configuration"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSerial As System.Windows.Forms.Label
    Friend WithEvents txtSerial As System.Windows.Forms.TextBox
    Friend WithEvents lblIDString As System.Windows.Forms.Label
    Friend WithEvents txtIDString As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
End Class
