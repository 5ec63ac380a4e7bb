''' <summary>
''' Checks the main form's state as the program's start left it, using the snapshot Ui took before
''' any test step. Also checks that Help opens the program's compiled help file in an external
''' viewer.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub MainWindowOpensWithRedStatusAndOnlyInputAndPlotPreferencesEnabled()
        Ui.Main()
        Dim s As Dictionary(Of String, Object) = Ui.StartState
        ' The title is "Nav Import", two spaces, "v." and the program assembly's version.
        Assert.Equal("Nav Import  v." & GetType(frmMain).Assembly.GetName().Version.ToString(), s("Text"))
        Assert.True(CBool(s("BTin")))
        Assert.True(CBool(s("BTPlotPref")))
        For Each name As String In {"BTparse", "BTsmooth", "BTreset", "BTview", "BtExpDGN", "BtExportKml"}
            ' The button name is passed as the message, so a failure names the button.
            Assert.False(CBool(s(name)), name)
        Next
        ' The snapshot stores the ARGB of pixel (8, 8), so the statusfalse resource is read at the
        ' same pixel.
        Dim red As Integer = Global.NavImport.My.Resources.statusfalse.GetPixel(8, 8).ToArgb()
        For Each name As String In {"PB1", "PB2", "PB4"}
            Assert.Equal(red, s(name))
        Next
    End Sub

    <Fact>
    Public Sub HelpOpensTheCompiledHelpFromTheProgramFolderInItsViewer()
        Dim f As frmMain = Ui.Main()
        Dim help As String = Ui.Run(Function() f.helpfile)
        ' The help file is NavImport.chm in the program assembly's folder.
        Assert.Equal(Path.Combine(Path.GetDirectoryName(GetType(frmMain).Assembly.Location), "NavImport.chm"), help)
        ' "ITSF" is the signature at the start of a compiled HTML Help file.
        Assert.Equal("ITSF", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(help), 0, 4))
        Ui.Run(Sub() f.HelpToolStripMenuItem.PerformClick())
        ' The viewer is looked for by process name, for up to 30 seconds.
        Ui.WaitFor(Function() Process.GetProcessesByName("xchm").Length > 0, 30)
        For Each viewer As Process In Process.GetProcessesByName("xchm")
            ' Every process with that name is ended, not only the one this test started.
            viewer.Kill()
        Next
    End Sub

End Class
