''' <summary>
''' The P1/90 export screen and its header definition, opened as its constructor asks on a track
''' the program parsed; the written file is read back by the program's own P1/90 import.
''' </summary>
Public Class P190ExportTests

    <Fact>
    Public Sub HeaderSavedToXmlLoadsBackUnchanged()
        ' A new header already holds one vessel and one offset, which is why index 0 can be edited
        ' and index 1 is added.
        Dim h As New p190header()
        h.SrvArea = "North Sea"
        h.GmtSft = 1.5D
        h.Vsls(0).VesselName = "Explorer"
        h.Vsls(0).AddSource("Gun 2")
        h.Vsls(0).RenameStreamer(0, "Strm A")
        ' ReDim Preserve grows the arrays to two elements and keeps element 0, making room for a
        ' second vessel and a second offset.
        ReDim Preserve h.Vsls(1)
        h.Vsls(1) = New p190header.p190vessel("Tug")
        ReDim Preserve h.Ofts(1)
        h.Ofts(1) = New p190header.p190offset("GunStb", 1, True, 12.5, 270)
        h.SrvEll = New Ellipsoid(7022, "International 1924", 6378388, 297)
        h.SrvPrj = ProjectionParam.SetTMerc(DegRad(49.5), DegRad(-2), 0.9996012717, 400000.5, -100000, "TM test")
        h.SrvSft = ConversionParameters.SetConversion(-87.25, -98, -121, "ED50")
        h.UseSecondDatum = True
        ' The X rotation is given in radians as 1/3600 of a degree and is read back below as
        ' RotationXsec, one arc second.
        h.SrvPrctSft = ConversionParameters.SetConversion(1.5, 2, 3, DegRad(1 / 3600.0), 0, 0, 4, True, "PV")
        Dim file As String = Path.Combine(TestData.NewFolder(), "header.xml")
        Dim back As p190header = Nothing
        ' Saved and loaded where the decimal mark is a comma.
        Ui.WithCulture("de-DE", Sub()
                                    ' Both save and load run under a culture whose decimal mark is
                                    ' a comma, so decimals such as 1.5, 400000.5 and -87.25 only
                                    ' compare equal if the XML does not depend on the thread
                                    ' culture.
                                    Assert.True(SaveP190Header(h, file))
                                    Assert.True(LoadP190Header(back, file))
                                End Sub)
        Assert.Equal("North Sea", back.SrvArea)
        Assert.Equal(1.5D, back.GmtSft)
        Assert.Equal(h.SrvDate, back.SrvDate)
        Assert.Equal({"Explorer", "Tug"}, back.Vsls.Select(Function(v) v.VesselName))
        ' The vessel's default source "Source 1" is kept ahead of the added one.
        Assert.Equal({"Source 1", "Gun 2"}, back.Vsls(0).Sources)
        Assert.Equal({"Strm A"}, back.Vsls(0).Streamers)
        Assert.Equal(270, back.Ofts(1).Y_Angle)
        Assert.True(back.Ofts(1).IsPolar)
        Assert.Equal("International 1924", back.SrvEll.Name)
        Assert.Equal("TMerc", back.SrvPrj.Method)
        Assert.Equal(h.SrvPrj.LatOrigin, back.SrvPrj.LatOrigin, 12)
        Assert.Equal("TM test", back.SrvPrj.Name)
        Assert.Equal(400000.5, back.SrvPrj.FalseEasting)
        Assert.Equal(-87.25, back.SrvSft.DeltaX)
        Assert.Equal(-121, back.SrvSft.DeltaZ)
        Assert.Equal("PV7p", back.SrvPrctSft.ShortMethod)
        Assert.Equal(1.5, back.SrvPrctSft.DeltaX)
        Assert.Equal(1, back.SrvPrctSft.RotationXsec, 9)
        Assert.Equal("PV", back.SrvPrctSft.DatumName)
    End Sub

    ''' <summary>Shows the header definition for h, saved as file, and returns the dialog.</summary>
    Private Shared Function OpenHeader(h As p190header, file As String) As frmDefineP190Header
        Dim d As frmDefineP190Header = Nothing
        Ui.Post(Sub()
                    ' The dialog is created and shown on the UI thread through Post, because
                    ' ShowDialog blocks until it closes. The test then polls until the variable is
                    ' set and the form is visible.
                    d = New frmDefineP190Header(h, file)
                    d.ShowDialog()
                End Sub)
        Ui.WaitFor(Function() d IsNot Nothing AndAlso d.Visible)
        Return d
    End Function

    <Fact>
    Public Sub HeaderDialogEditsTheSelectedVesselAndAsksBeforeEditsAreLost()
        Dim h As New p190header()
        ' Only vessel 0 gets the extra source, so selecting vessel 1 must show the tug's own
        ' default list.
        h.Vsls(0).AddSource("Gun 2")
        ReDim Preserve h.Vsls(1)
        h.Vsls(1) = New p190header.p190vessel("Tug")
        ReDim Preserve h.Ofts(1)
        ' This offset belongs to vessel 2, the tug, so the deletion below can show it being
        ' renumbered.
        h.Ofts(1) = New p190header.p190offset("TugAnt", 2, False, 1, 2)
        Dim dir As String = TestData.NewFolder()
        Dim file As String = Path.Combine(dir, "header.xml")
        Assert.True(SaveP190Header(h, file))
        Dim d As frmDefineP190Header = OpenHeader(h, file)
        Ui.Run(Sub()
                   Assert.Equal(file, d.HeaderFile)
                   ' The source list is the selected vessel's.
                   d.LstVsl.SelectedIndex = 1
                   Assert.Equal({"Source 1"}, d.LstSrc.Items.Cast(Of String)())
                   d.LstVsl.SelectedIndex = 0
               End Sub)
        ' Deleting vessel 1 keeps the tug's offset on the tug, now vessel 1.
        Dim clicked As Func(Of Boolean) = Ui.Post(Sub() d.BtVslDel.PerformClick())
        Ui.AnswerMessageBox(DialogResult.Yes)
        Ui.WaitFor(clicked)
        Ui.Run(Sub()
                   Assert.Equal({"Tug"}, d.HeaderDefinition.Vsls.Select(Function(v) v.VesselName))
                   ' After vessel 1 is deleted, the offset that pointed at vessel 2 now points at
                   ' vessel 1.
                   Assert.Equal(1, d.HeaderDefinition.Ofts(1).VesselID)
               End Sub)
        ' The only vessel stays; the offsets can all go.
        Ui.Post(Sub() d.BtVslDel.PerformClick())
        ' Deleting the only remaining vessel shows no confirmation box at all. The check looks for
        ' any visible message box form.
        Ui.Run(Sub() Assert.False(Application.OpenForms.Cast(Of Form)().Any(Function(f) f.Visible AndAlso f.GetType().Name = "MessageBoxForm")))
        ' The header now holds two offsets, the default one and the tug's, so two confirmed
        ' deletions empty the list.
        For i As Integer = 1 To 2
            clicked = Ui.Post(Sub() d.BtOftDel.PerformClick())
            Ui.AnswerMessageBox(DialogResult.Yes)
            Ui.WaitFor(clicked)
        Next
        Ui.Run(Sub() Assert.Equal(0, d.LstOffset.Items.Count))
        ' New asks before the edits are lost, and so does Open for an edited header without a file.
        clicked = Ui.Post(Sub() d.TsmNewHeader.PerformClick())
        ' The box is answered No each time, so no save happens before New or Open goes on.
        Ui.AnswerMessageBox(DialogResult.No)
        Ui.WaitFor(clicked)
        Ui.Run(Sub() d.TbH0100.Text = "Edited area")
        clicked = Ui.Post(Sub() d.TsmOpenHeader.PerformClick())
        Ui.AnswerMessageBox(DialogResult.No)
        ' The file dialog of Open is answered without a file, so the edited header stays loaded.
        Ui.AnswerFileDialog()
        Ui.WaitFor(clicked)
        ' Saved through the dialog, the header belongs to its file.
        Dim copy As String = Path.Combine(dir, "copy.xml")
        clicked = Ui.Post(Sub() d.TsmSaveHeader.PerformClick())
        Ui.AnswerFileDialog(copy)
        ' Waiting for the posted save to return means the file exists before it is loaded below.
        Ui.WaitFor(clicked)
        Ui.Run(Sub()
                   Assert.Equal(copy, d.HeaderFile)
                   ' A "*" in the title marks unsaved edits, so its absence shows that the save to
                   ' copy.xml was recorded.
                   Assert.DoesNotContain("*", d.Text)
                   d.BtCancel.PerformClick()
               End Sub)
        Dim saved As p190header = Nothing
        Assert.True(LoadP190Header(saved, copy))
        ' Cancel closes the dialog but does not undo the saved file, which holds the edited survey
        ' area.
        Assert.Equal("Edited area", saved.SrvArea)
    End Sub

    ''' <summary>Opens the export screen on the track parsed from one file, and its header definition.</summary>
    Private Shared Function OpenExport(ByRef h As frmDefineP190Header, Optional defineHeader As Boolean = True) As frmExportP190
        Dim f As frmMain = Ui.Main()
        Dim x As frmExportP190 = Ui.Run(Function()
                                            ' One range covers the whole parsed track: npoints is
                                            ' the last point index, so EndIndex reaches the final
                                            ' record.
                                            Dim ranges(0) As NavRange
                                            ranges(0).Name = Path.GetFileName(f.files(0))
                                            ranges(0).EndIndex = f.npoints
                                            ' The same ranges array is passed twice to the
                                            ' constructor.
                                            Dim form As New frmExportP190(f.navsmooth, {f.files(0)}, ranges, ranges)
                                            form.Show()
                                            Return form
                                        End Function)
        ' When defineHeader is False, h is left unchanged and no header dialog is opened.
        If Not defineHeader Then Return x
        Ui.Post(Sub() x.BtDefineHead.PerformClick())
        h = Ui.WaitForm(Of frmDefineP190Header)()
        Return x
    End Function

    ''' <summary>Presses Export for the given file and answers the message the program shows.</summary>
    Private Shared Sub Export(x As frmExportP190, target As String)
        Ui.Run(Sub() x.LbExpFileName.Text = target)
        Ui.Post(Sub() x.BtExport.PerformClick())
        ' Every Export press ends with a message box, whether the file was written or refused, so
        ' the helper always answers one.
        Ui.AnswerMessageBox(DialogResult.OK)
    End Sub

    <Fact>
    Public Sub ExportWritesP190RecordsThatTheImportReadsBack()
        ' Two lines of 10 records give 20 data records; the last of each line is at index 9 and at
        ' index 19.
        Dim csv As String = TestData.WriteCsv(Path.Combine(TestData.NewFolder(), "survey.csv"), 2, 10)
        ParseTests.ParseCsv(csv)
        Dim f As frmMain = Ui.Main()
        Dim h As frmDefineP190Header = Nothing
        Dim x As frmExportP190 = OpenExport(h, defineHeader:=False)
        ' The export file name defaults to the parsed CSV's path with the extension .190.
        Assert.Equal(Path.ChangeExtension(csv, ".190"), Ui.Run(Function() x.LbExpFileName.Text))
        ' Export before the header is defined writes nothing.
        Dim early As String = Path.Combine(TestData.NewFolder(), "early.p190")
        ' The header has not been defined yet, so this Export only shows a message and creates no
        ' file.
        Export(x, early)
        Assert.False(IO.File.Exists(early))
        Ui.Post(Sub() x.BtDefineHead.PerformClick())
        h = Ui.WaitForm(Of frmDefineP190Header)()
        Ui.Post(Sub() h.BtVslRen.PerformClick())
        Dim name As dlgVessels = Ui.WaitForm(Of dlgVessels)()
        Ui.Run(Sub()
                   name.TbName.Text = "Explorer"
                   name.BtOK.PerformClick()
               End Sub)
        Ui.WaitFor(Function() Not name.Visible)
        Ui.Post(Sub() h.BtOftAdd.PerformClick())
        Dim offset As dlgOffsetDefinition = Ui.WaitForm(Of dlgOffsetDefinition)()
        Ui.Run(Sub()
                   offset.TbName.Text = "Antenna"
                   offset.TbX.Text = "2.5"
                   offset.BtOK.PerformClick()
               End Sub)
        Ui.WaitFor(Function() Not offset.Visible)
        ' Only OK on the header dialog makes the defined header available to the export.
        Ui.Run(Sub() h.BtOK.PerformClick())
        Ui.WaitFor(Function() Not h.Visible)
        Dim target As String = Path.Combine(TestData.NewFolder(), "export.p190")
        Export(x, target)
        Ui.Run(Sub() x.Close())

        Dim lines As String() = IO.File.ReadAllLines(target)
        Assert.Contains(lines, Function(l) l.StartsWith("H0102 VESSEL DETAILS            Explorer"))
        Assert.Contains(lines, Function(l) l.StartsWith("H0901 Antenna"))
        ' Header records start with "H", and every other line is a data record of fixed width 80.
        Dim records As String() = lines.Where(Function(l) Not l.StartsWith("H")).ToArray()
        Assert.Equal(20, records.Length)
        Assert.All(records, Sub(r) Assert.Equal(80, r.Length))
        ' Latitude and longitude of E 500090 on both lines, converted independently.
        Assert.Equal("520000.00N0030004.72E", records(9).Substring(25, 21))
        Assert.Equal("520003.24N0030004.72E", records(19).Substring(25, 21))

        ' The program's own import reads the file back.
        ParseTests.ParseP190(target, False)
        Ui.Run(Sub()
                   ' 20 records give a last index of 19. The last record keeps line L2, its fix
                   ' number 20 and a time 19 seconds after the start.
                   Assert.Equal(19, f.npoints)
                   Assert.Equal("L2", f.navinput(19).line)
                   Assert.Equal(500090, f.navinput(19).X, 3)
                   Assert.Equal(5761138.2, f.navinput(19).Y, 3)
                   Assert.Equal(11, f.navinput(19).Z, 3)
                   Assert.Equal(20, f.navinput(19).fix)
                   Assert.Equal(TestData.Start.AddSeconds(19), f.navinput(19).time)
               End Sub)
    End Sub

    <Fact>
    Public Sub LongLineNamesMoveTheirSharedPrefixToH0203OrAreRefused()
        Dim csv As String = Path.Combine(TestData.NewFolder(), "long.csv")
        Dim f As frmMain = Ui.Main()
        Dim h As frmDefineP190Header = Nothing
        Dim x As frmExportP190 = Nothing
        Dim open = Sub(name1 As String, name2 As String)
                       TestData.WriteCsv(csv, 2, 5)
                       ' Replacing "L1," and "L2," swaps the generated line names for the given
                       ' ones in every record.
                       IO.File.WriteAllText(csv, IO.File.ReadAllText(csv).Replace("L1,", name1 & ",").Replace("L2,", name2 & ","))
                       ParseTests.ParseCsv(csv)
                       ' This call to OpenExport opens the header dialog, and OK accepts the
                       ' default header so the export can write.
                       x = OpenExport(h)
                       Ui.Run(Sub() h.BtOK.PerformClick())
                       Ui.WaitFor(Function() Not h.Visible)
                   End Sub

        ' 16 characters: the 5 that both names share go to H0203, the other 11 to the S records,
        ' and a second Export writes the same file.
        open("NORTHSEA25-L0001", "NORTHSEA25-L0002")
        Dim target As String = Path.Combine(TestData.NewFolder(), "prefix.p190")
        Export(x, target)
        Dim first As String() = IO.File.ReadAllLines(target)
        ' Exporting twice to the same target must give identical lines, so a second run does not
        ' add to the file or change what it writes.
        Export(x, target)
        Ui.Run(Sub() x.Close())
        Assert.Equal(first, IO.File.ReadAllLines(target))
        ' The 32-character label, the 5-character prefix "NORTH" and 43 spaces pad the record to
        ' 80 characters.
        Assert.Contains("H0203 LINE PREFIX               NORTH" & Space(43), first)
        ' The line field starting at the second character is 12 wide and holds the remaining 11
        ' characters plus a space.
        Assert.Equal("SEA25-L0002 ", first.Last().Substring(1, 12))
        ParseTests.ParseP190(target, False)
        Ui.Run(Sub()
                   ' On import the H0203 prefix is joined back onto each record's name, giving the
                   ' full 16-character names.
                   Assert.Equal("NORTHSEA25-L0001", f.navinput(0).line)
                   Assert.Equal("NORTHSEA25-L0002", f.navinput(9).line)
               End Sub)

        ' Names that share no prefix are refused with a message and no file.
        open("PROJ25-LINE-0001", "XYZ99-LINE-0002")
        target = Path.Combine(TestData.NewFolder(), "refused.p190")
        Export(x, target)
        Ui.Run(Sub() x.Close())
        ' The refusal is reported through the message answered by Export, and no file is created.
        Assert.False(IO.File.Exists(target))
    End Sub

End Class
