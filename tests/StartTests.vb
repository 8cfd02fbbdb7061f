''' <summary>
''' Checks the main window's first state and the About box. The upload commands stay disabled until
''' something is imported, and the About box takes its version from the program's own assembly.
''' </summary>
Public Class StartTests
    Inherits UiTest

    <Fact>
    Public Sub MainWindowStartsWithUploadsDisabled()
        Main.Show()
        Assert.Equal("Migration from Access/Excel to Evdeza Creator", Main.Text)
        Assert.False(Main.SaveToolStripMenuItem1.Enabled)
        Assert.False(Main.ToolStripButton2.Enabled)
        Assert.False(Main.ToolStripButton3.Enabled)
    End Sub

    <Fact>
    Public Sub AboutBoxShowsProductAndVersion()
        Main.Show()
        Main.AboutTopicsToolStripMenuItem1.PerformClick()
        Dim about = ZALVEREX.My.MyProject.Forms.AboutBox1
        Assert.Equal("Evdeza Creator Migration Tool", about.LabelProductName.Text)
        ' The label is "Version " followed by the assembly version of the assembly that holds
        ' PRILALIO.
        Assert.Equal("Version " & GetType(ZALVEREX.PRILALIO).Assembly.GetName().Version.ToString(), about.LabelVersion.Text)
        Assert.Contains("Evdeza", about.TextBoxDescription.Text)
        about.Close()
    End Sub
End Class
