''' <summary>
''' Checks the main window's title, its status label and the locked engineer items as soon as it is
''' shown, and the About box's product and version labels.
''' </summary>
Public Class MainWindowTests
    Inherits ProgramTest

    <Fact>
    Public Sub LoadShowsTitleStatusAndLocksEngineerItems()
        Assert.Equal("Pump Condition Monitor for Windows Version 1.0", Main.Text)
        Assert.Equal("Not Connected", Main.ConnectionStatText.Text)
        Assert.False(Main.menuitemPCMConfig.Enabled Or Main.mnuitemErasePCM.Enabled Or Main.mnuitemFactoryReset.Enabled)
    End Sub

    <Fact>
    Public Sub AboutBoxShowsProductAndVersion()
        ' The About box's labels are read after Run has pressed its OK.
        Assert.Equal({"Pump Condition Monitor for Windows"}, Run(Main.mnuitemAbout, "OK"))
        Dim About As AboutBox1 = Pump_Condition_Monitor.My.MyProject.Forms.AboutBox1
        Assert.Equal("Pump Condition Monitor for Windows", About.LabelProductName.Text)
        Assert.Equal("Version 1.0", About.LabelVersion.Text)
    End Sub

End Class
