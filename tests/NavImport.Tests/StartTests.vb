Public Class StartTests

    <Fact>
    Public Sub MainFormStartsWithOnlyInputAndPlotPreferencesEnabled()
        Dim f As frmMain = Ui.Main()
        Ui.Run(Sub()
                   Assert.StartsWith("Nav Import  v.", f.Text)
                   Assert.True(f.BTin.Enabled)
                   Assert.True(f.BTPlotPref.Enabled)
                   Assert.False(f.BTparse.Enabled)
                   Assert.False(f.BTsmooth.Enabled)
                   Assert.False(f.BTreset.Enabled)
                   Assert.False(f.BTview.Enabled)
                   Assert.False(f.BtExpDGN.Enabled)
                   Assert.False(f.BtExportKml.Enabled)
                   Assert.False(f.IsNavParsed)
                   Assert.True(IO.File.Exists(f.helpfile) OrElse f.helpfile.EndsWith("NavImport.chm"))
               End Sub)
    End Sub

End Class
