<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMaster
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMaster))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton
        Me.mnuitemNewTable = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuitemOpenTable = New System.Windows.Forms.ToolStripMenuItem
        Me.ImportFromCSVToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuitemQuit = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton
        Me.mnuitemAutoConnect = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuitemManualConnect = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuitemDisconnect = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuitemPCMInfo = New System.Windows.Forms.ToolStripMenuItem
        Me.menuitemPCMConfig = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuitemErasePCM = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuitemFactoryReset = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripDropDownButton3 = New System.Windows.Forms.ToolStripDropDownButton
        Me.mnuItemBELBENEX = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuitemAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ConnectionStatText = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton1, Me.ToolStripDropDownButton2, Me.ToolStripDropDownButton3})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1083, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuitemNewTable, Me.mnuitemOpenTable, Me.ImportFromCSVToolStripMenuItem, Me.ToolStripSeparator1, Me.mnuitemQuit})
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(97, 22)
        Me.ToolStripDropDownButton1.Text = "Data Tables"
        Me.ToolStripDropDownButton1.ToolTipText = "Create or Open Data Table"
        '
        'mnuitemNewTable
        '
        Me.mnuitemNewTable.Name = "mnuitemNewTable"
        Me.mnuitemNewTable.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuitemNewTable.Size = New System.Drawing.Size(255, 22)
        Me.mnuitemNewTable.Text = "Create &New Data Table"
        '
        'mnuitemOpenTable
        '
        Me.mnuitemOpenTable.Name = "mnuitemOpenTable"
        Me.mnuitemOpenTable.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuitemOpenTable.Size = New System.Drawing.Size(255, 22)
        Me.mnuitemOpenTable.Text = "&Open Data Table from File"
        '
        'ImportFromCSVToolStripMenuItem
        '
        Me.ImportFromCSVToolStripMenuItem.Name = "ImportFromCSVToolStripMenuItem"
        Me.ImportFromCSVToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.ImportFromCSVToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
        Me.ImportFromCSVToolStripMenuItem.Text = "&Import PCM I Data"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(252, 6)
        '
        'mnuitemQuit
        '
        Me.mnuitemQuit.Name = "mnuitemQuit"
        Me.mnuitemQuit.Size = New System.Drawing.Size(255, 22)
        Me.mnuitemQuit.Text = "&Quit Application"
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuitemAutoConnect, Me.mnuitemManualConnect, Me.mnuitemDisconnect, Me.ToolStripSeparator2, Me.mnuitemPCMInfo, Me.menuitemPCMConfig, Me.ToolStripSeparator3, Me.mnuitemErasePCM, Me.mnuitemFactoryReset})
        Me.ToolStripDropDownButton2.Image = CType(resources.GetObject("ToolStripDropDownButton2.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Size = New System.Drawing.Size(62, 22)
        Me.ToolStripDropDownButton2.Text = "PCM"
        Me.ToolStripDropDownButton2.ToolTipText = "Pump Condition Monitor"
        '
        'mnuitemAutoConnect
        '
        Me.mnuitemAutoConnect.Name = "mnuitemAutoConnect"
        Me.mnuitemAutoConnect.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.mnuitemAutoConnect.Size = New System.Drawing.Size(239, 22)
        Me.mnuitemAutoConnect.Text = "Auto &Connect"
        '
        'mnuitemManualConnect
        '
        Me.mnuitemManualConnect.Name = "mnuitemManualConnect"
        Me.mnuitemManualConnect.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.mnuitemManualConnect.Size = New System.Drawing.Size(239, 22)
        Me.mnuitemManualConnect.Text = "&Manual Connect"
        '
        'mnuitemDisconnect
        '
        Me.mnuitemDisconnect.Enabled = False
        Me.mnuitemDisconnect.Name = "mnuitemDisconnect"
        Me.mnuitemDisconnect.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.mnuitemDisconnect.Size = New System.Drawing.Size(239, 22)
        Me.mnuitemDisconnect.Text = "&Disconnect From PCM"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(236, 6)
        '
        'mnuitemPCMInfo
        '
        Me.mnuitemPCMInfo.Name = "mnuitemPCMInfo"
        Me.mnuitemPCMInfo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuitemPCMInfo.Size = New System.Drawing.Size(239, 22)
        Me.mnuitemPCMInfo.Text = "&PCM Information"
        '
        'menuitemPCMConfig
        '
        Me.menuitemPCMConfig.Name = "menuitemPCMConfig"
        Me.menuitemPCMConfig.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.menuitemPCMConfig.Size = New System.Drawing.Size(239, 22)
        Me.menuitemPCMConfig.Text = "PCM Con&figuration"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(236, 6)
        '
        'mnuitemErasePCM
        '
        Me.mnuitemErasePCM.Name = "mnuitemErasePCM"
        Me.mnuitemErasePCM.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F8), System.Windows.Forms.Keys)
        Me.mnuitemErasePCM.Size = New System.Drawing.Size(239, 22)
        Me.mnuitemErasePCM.Text = "&Erase PCM Log"
        '
        'mnuitemFactoryReset
        '
        Me.mnuitemFactoryReset.Name = "mnuitemFactoryReset"
        Me.mnuitemFactoryReset.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F9), System.Windows.Forms.Keys)
        Me.mnuitemFactoryReset.Size = New System.Drawing.Size(239, 22)
        Me.mnuitemFactoryReset.Text = "&Factory Reset PCM"
        '
        'ToolStripDropDownButton3
        '
        Me.ToolStripDropDownButton3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuItemBELBENEX, Me.mnuitemAbout})
        Me.ToolStripDropDownButton3.Image = CType(resources.GetObject("ToolStripDropDownButton3.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton3.Name = "ToolStripDropDownButton3"
        Me.ToolStripDropDownButton3.Size = New System.Drawing.Size(69, 22)
        Me.ToolStripDropDownButton3.Text = "About"
        '
        'mnuItemBELBENEX
        '
        Me.mnuItemBELBENEX.Name = "mnuItemBELBENEX"
        Me.mnuItemBELBENEX.Size = New System.Drawing.Size(178, 22)
        Me.mnuItemBELBENEX.Text = "Cymedor Pumps Ltd"
        '
        'mnuitemAbout
        '
        Me.mnuitemAbout.Name = "mnuitemAbout"
        Me.mnuitemAbout.Size = New System.Drawing.Size(178, 22)
        Me.mnuitemAbout.Text = "&About this Software"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConnectionStatText})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 687)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1083, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ConnectionStatText
        '
        Me.ConnectionStatText.Name = "ConnectionStatText"
        Me.ConnectionStatText.Size = New System.Drawing.Size(104, 17)
        Me.ConnectionStatText.Text = "Connection Status"
        '
        'frmMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(1083, 709)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.Name = "frmMaster"
        Me.Text = "Pump Condition Monitor"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripDropDownButton2 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ConnectionStatText As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuitemNewTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuitemOpenTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuitemQuit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuitemAutoConnect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuitemManualConnect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuitemPCMInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuitemPCMConfig As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuitemErasePCM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuitemFactoryReset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButton3 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuItemBELBENEX As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuitemAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuitemDisconnect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportFromCSVToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
