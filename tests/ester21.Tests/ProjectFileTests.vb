''' <summary>
''' Opens, saves, closes, imports and exports project files through the main window's menus and
''' toolbar, checking the rows in Dados, the window titles, the recent-file menu and the files
''' written to the Work folder. Each row is read back as azimuth/dip/type/colour, with three fault
''' columns added in the seven-column mode set by mnuAbrirArthAng or the new fault-project item.
''' Every dialog answer, whether a chosen file, a reply or a button press, is set up with Expect
''' before the click that shows the dialog. Tests that check saved files or Configs.con read them
''' after Session.Run returns.
''' </summary>
Public Class ProjectFileTests

    ''' <summary>
    ''' The lines are a coloured plane, a coloured lineation, a plane with no colour, a row with
    ''' neither type nor colour, and a row with letters before its azimuth.
    ''' </summary>
    Private Shared ReadOnly ProjectLines As String() = {"120/45/P/255,255,0,0", "030/20/L/255,0,0,255", "200/60/P", "15/10", "xxx045/30/L/255,0,128,0"}

    <Fact>
    Public Sub OpenThenSaveAsWritesTheRowsBack()
        Dim rocks = WorkFile("rocks.txt", ProjectLines)
        Dim copy = IOPath.Combine(Work, "copy.txt")
        Session.Run(
            Sub()
                Expect(ChooseFile(rocks))
                Forms.Geral.mnuAbrir.PerformClick()
                ' Reading pads the azimuth to three digits, so 15 becomes 015. It also drops the
                ' leading xxx, spells out P and L, gives a missing colour 255,0,0,0 and reads the
                ' typeless 15/10 as a lineation.
                Assert.Equal({"120/45/Plane/255,255,0,0", "030/20/Lineation/255,0,0,255", "200/60/Plane/255,0,0,0", "015/10/Lineation/255,0,0,0", "045/30/Lineation/255,0,128,0"}, Rows())
                ' The fourth column of the first row is drawn in that row's colour 255,255,0,0,
                ' which equals Color.Red.
                Assert.Equal(Color.Red.ToArgb(), Forms.Dados.ListView1.Items(0).SubItems(3).ForeColor.ToArgb())
                Assert.Equal("Ester 2.1 - rocks", Forms.Geral.Text)
                Assert.Equal("rocks", Forms.Geral.mnuRecente0.Text)
                Assert.True(Forms.Diagrama.Visible)
                Expect(ChooseFile(copy))
                Forms.Geral.mnuSalvarcomo.PerformClick()
                ' Save as puts the new path in the first recent slot, and its tooltip holds the
                ' full path.
                Assert.Equal(copy, Forms.Geral.mnuRecente0.ToolTipText)
            End Sub)
        ' This matches the two leading lines plus the ten recent slots read in the language test.
        Assert.Equal(12, File.ReadAllLines(IOPath.Combine(Folder, "Configs.con")).Length)
        ' Writing turns the type back into one letter and keeps the padded azimuth and the
        ' filled-in colour, so the copy differs from the input.
        Assert.Equal({"120/45/P/255,255,0,0", "030/20/L/255,0,0,255", "200/60/P/255,0,0,0", "015/10/L/255,0,0,0", "045/30/L/255,0,128,0"}, File.ReadAllLines(copy))
    End Sub

    <Fact>
    Public Sub SaveWritesTheOpenFileAndCloseAsksFirst()
        Dim rocks = WorkFile("saved.txt", ProjectLines)
        Session.Run(
            Sub()
                Expect(ChooseFile(rocks))
                Forms.Geral.tbAbrir.PerformClick()
                Forms.Dados.ListView1.Items.RemoveAt(0)
                Forms.Geral.tbSalvar.PerformClick()
                ' Save writes to the file that was opened: five rows less the removed one.
                Assert.Equal(4, File.ReadAllLines(rocks).Length)
                Forms.Dados.ListView1.Items.RemoveAt(0)
                Expect(Reply(DialogResult.Yes))
                Forms.Geral.mnuFechar.PerformClick()
                Assert.Equal("Save the changes to the project?", Messages.Single())
                Assert.Equal("Ester 2.1", Forms.Geral.Text)
                Assert.False(Forms.Dados.Visible)
                Assert.False(Forms.Geral.mnuSalvar.Enabled)
                ' Answering Yes saves before closing, so the file drops to three rows, the title
                ' loses the project name and Save is disabled.
                Assert.Equal(3, File.ReadAllLines(rocks).Length)
                ' No closes without writing the file.
                Expect(ChooseFile(rocks))
                Forms.Geral.tbAbrir.PerformClick()
                Forms.Dados.ListView1.Items.RemoveAt(0)
                Expect(Reply(DialogResult.No))
                Forms.Geral.mnuFechar.PerformClick()
            End Sub)
        ' Still three rows, because the No answer discarded the second removal.
        Assert.Equal(3, File.ReadAllLines(rocks).Length)
    End Sub

    <Fact>
    Public Sub OpenArthaudAngelierProjectAddsTheFaultColumns()
        Dim faults = WorkFile("faults.txt", "120/45/030/20/N/255,0,0,0", "200/60/250/55/D/255,255,0,0", "300/30/310/25/S/")
        Session.Run(
            Sub()
                Expect(ChooseFile(faults))
                Forms.Geral.mnuAbrirArthAng.PerformClick()
                ' Fault lines are azimuth/dip/lineation azimuth/lineation dip/sense/colour. Each
                ' one is shown as a plane with its colour moved before the fault columns, and the
                ' empty colour becomes 255,0,0,0.
                Assert.Equal({"120/45/Plane/255,0,0,0/030/20/N", "200/60/Plane/255,255,0,0/250/55/D", "300/30/Plane/255,0,0,0/310/25/S"}, Rows())
                Assert.Equal("Ester 2.1 - faults - Arthaud & Angelier", Forms.Geral.Text)
                Assert.True(Forms.ArthAng.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub NewArthaudAngelierProjectAddsTheThreeColumns()
        Session.Run(
            Sub()
                Forms.Geral.NovoArthaudEAngelierToolStripMenuItem.PerformClick()
                Assert.Equal({"Azimuth", "Dip", "Type", "Colour", "Lineation azimuth", "Lineation dip", "Sense"}, Forms.Dados.ListView1.Columns.Cast(Of ColumnHeader)().Select(Function(c) c.Text).ToArray())
                Assert.True(Forms.Geral.txtazilin.Available)
                Forms.Geral.mnuNovo.PerformClick()
                ' A plain new project goes back to four columns.
                Assert.Equal(4, Forms.Dados.ListView1.Columns.Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub RecentFilesMoveReopenClearAndSurviveARestart()
        Dim first = WorkFile("first.txt", "120/45/P")
        Dim second = WorkFile("second.txt", "030/20/L", "040/25/L")
        Session.Run(
            Sub()
                Expect(ChooseFile(first))
                Forms.Geral.mnuAbrir.PerformClick()
                Expect(ChooseFile(second))
                Forms.Geral.mnuAbrir.PerformClick()
                Assert.Equal("second", Forms.Geral.mnuRecente0.Text)
                Assert.Equal("first", Forms.Geral.MnuRecente1.Text)
                ' Opening second pushed first down to slot 1, and clicking it reopens that file's
                ' single plane.
                Forms.Geral.MnuRecente1.PerformClick()
                Assert.Equal({"120/45/Plane/255,0,0,0"}, Rows())
            End Sub)
        ' Deleting the file between sessions leaves the restored slot 0 pointing at a missing
        ' file.
        File.Delete(second)
        Session.Run(
            Sub()
                Assert.Equal("first", Forms.Geral.MnuRecente1.Text)
                Expect(Reply(DialogResult.Yes))
                Forms.Geral.mnuRecente0.PerformClick()
                Assert.Equal("The file ""second"" was not found. Remove it from the recent files?", Messages.Single())
                ' Answering Yes empties that slot, and mnuLimparRecentes then empties the others.
                Assert.Equal("<empty>", Forms.Geral.mnuRecente0.Text)
                Forms.Geral.mnuLimparRecentes.PerformClick()
                Assert.Equal("<empty>", Forms.Geral.MnuRecente1.Text)
            End Sub, keepSettings:=True)
    End Sub

    <Fact>
    Public Sub ImportCommaTextAsPlanesDrawsTheirPoles()
        Dim data = WorkFile("planes.csv", "120,45", "300,30")
        Session.Run(
            Sub()
                Expect(ChooseFile(data))
                Forms.Geral.ComoPlanosToolStripMenuItem.PerformClick()
                Assert.Equal({"120/45/Plane/255,0,0,0", "300/30/Plane/255,0,0,0"}, Rows())
                Forms.Geral.tbPolos.PerformClick()
                ' A pole lies opposite the dip direction at 90 minus the dip: 120/45 gives 300 and
                ' 45, and 300/30 gives 120 and 60.
                Assert.True(NetShows(NetPoint(300, 45), Color.Black))
                Assert.True(NetShows(NetPoint(120, 60), Color.Black))
            End Sub)
    End Sub

    <Fact>
    Public Sub ImportTabTextAsLineations()
        Dim data = WorkFile("lines.txt", "030" & vbTab & "20")
        Session.Run(
            Sub()
                Expect(ChooseFile(data))
                Forms.Geral.ComoLineamentosToolStripMenuItem3.PerformClick()
                Assert.Equal({"030/20/Lineation/255,0,0,0"}, Rows())
            End Sub)
    End Sub

    <Fact>
    Public Sub ImportWithTheWrongSeparatorSaysSoAndAddsNoRow()
        ' The semicolon does not match the comma format chosen through
        ' ComoPlanosToolStripMenuItem.
        Dim data = WorkFile("wrong.txt", "120;45")
        Session.Run(
            Sub()
                Dim filter = Forms.Geral.Abrirdlg.Filter
                Expect(ChooseFile(data))
                Expect(Reply(DialogResult.OK))
                Forms.Geral.ComoPlanosToolStripMenuItem.PerformClick()
                Assert.Empty(Rows())
                Assert.Equal("The data do not match the chosen format. Check the separator.", Messages.Single())
                ' The open dialog's filter must be back to its value from before the import.
                Assert.Equal(filter, Forms.Geral.Abrirdlg.Filter)
            End Sub)
    End Sub

    <Fact>
    Public Sub ImportArthaudAngelierTextIntoANewProject()
        Dim data = WorkFile("aa.txt", "120 45 030 20 N")
        Session.Run(
            Sub()
                Forms.Geral.NovoArthaudEAngelierToolStripMenuItem.PerformClick()
                Expect(ChooseFile(data))
                Forms.Geral.DadosSeparadosPorEspaçoÚnicoToolStripMenuItem.PerformClick()
                ' Space-separated fault data fill the seven columns of the new project, and the
                ' ArthAng form is shown.
                Assert.Equal({"120/45/Plane/255,0,0,0/030/20/N"}, Rows())
                Assert.True(Forms.ArthAng.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub ImportStereonetPlanesTurnsStrikeIntoDipDirection()
        Dim data = WorkFile("net.txt", "AD", "30" & vbTab & "40")
        Session.Run(
            Sub()
                Expect(ChooseFile(data))
                Expect(Reply(DialogResult.OK))
                Forms.Geral.DadosDoStereonetToolStripMenuItem.PerformClick()
                ' With the AD header the pair is read as a strike and a dip, and a strike of 30
                ' plus 90 gives the dip direction 120.
                Assert.Equal({"120/40/Plane/255,0,0,0"}, Rows())
                Assert.Equal("Import finished.", Messages.Single())
                ' The imported file is not the project's: closing does not ask to save over it.
                Forms.Geral.mnuFechar.PerformClick()
            End Sub)
        ' The imported file keeps its two lines, so closing did not write over it.
        Assert.Equal({"AD", "30" & vbTab & "40"}, File.ReadAllLines(data))
    End Sub

    <Fact>
    Public Sub ImportOfAnUnknownStereonetFormatSaysSoAndAddsNoRow()
        Dim data = WorkFile("unknown.txt", "XY", "30" & vbTab & "40")
        Session.Run(
            Sub()
                Expect(ChooseFile(data))
                Expect(Reply(DialogResult.OK))
                Forms.Geral.DadosDoStereonetToolStripMenuItem.PerformClick()
                Assert.Empty(Rows())
                Assert.Equal("Unknown Stereonet file format.", Messages.Single())
            End Sub)
    End Sub

    <Fact>
    Public Sub ExportedFilesReadBackThroughTheirImports()
        Dim text = IOPath.Combine(Work, "export.csv")
        Dim dips = IOPath.Combine(Work, "export.dip")
        Dim stereonet = IOPath.Combine(Work, "export.net")
        Session.Run(
            Sub()
                OpenProject("030/20/L", "120/45/L")
                Expect(ChooseFile(text))
                Forms.Geral.mnuazimerv2.PerformClick()
                ' The comma export writes only the azimuth and dip, keeping the three-digit 030.
                Assert.Equal({"030,20", "120,45"}, File.ReadAllLines(text))
                Expect(ChooseFile(dips))
                Expect(Reply(DialogResult.OK))
                Forms.Geral.DadosDoRocsoftwareDipsToolStripMenuItem1.PerformClick()
                Expect(ChooseFile(stereonet))
                Expect(Reply(DialogResult.OK))
                Forms.Geral.DadosDoStereonetToolStripMenuItem1.PerformClick()
                ' This export writes a TP header, then tab-separated values with one decimal, so
                ' 030 becomes 30.0.
                Assert.Equal({"TP", "30.0" & vbTab & "20.0", "120.0" & vbTab & "45.0"}, File.ReadAllLines(stereonet))
                Forms.Dados.ListView1.Items.Clear()
                Expect(ChooseFile(dips))
                Expect(Reply(DialogResult.OK))
                Forms.Geral.DadosDoRocsoftwareDipsToolStripMenuItem.PerformClick()
                ' Reading the .dip export back gives the same two lineations, but this path leaves
                ' 30 unpadded.
                Assert.Equal({"30/20/Lineation/255,0,0,0", "120/45/Lineation/255,0,0,0"}, Rows())
            End Sub)
    End Sub

    <Fact>
    Public Sub SavedFaultsReopenAndNewOrCancelLeavesTheFilesAlone()
        Dim faults = WorkFile("faults.txt", "120/45/030/20/N/255,255,0,0")
        Dim dotted = IOPath.Combine(Work, "v1.0")
        ' The folder name contains a dot, while the title and recent entry must still come from
        ' the file name alone.
        Directory.CreateDirectory(dotted)
        Dim saved = IOPath.Combine(dotted, "faults_saved.txt")
        Session.Run(
            Sub()
                Expect(ChooseFile(faults))
                Forms.Geral.mnuAbrirArthAng.PerformClick()
                Expect(ChooseFile(saved))
                Forms.Geral.mnuSalvarcomo.PerformClick()
                Assert.Equal("Ester 2.1 - faults_saved", Forms.Geral.Text)
                Assert.Equal("faults_saved", Forms.Geral.mnuRecente0.Text)
                Expect(ChooseFile(saved))
                Forms.Geral.mnuAbrirArthAng.PerformClick()
                Assert.Equal({"120/45/Plane/255,255,0,0/030/20/N"}, Rows())
                ' A cancelled Open leaves the table as it was.
                Forms.Dados.ListView1.Items.RemoveAt(0)
                Expect(Press("Cancel"))
                Forms.Geral.mnuAbrir.PerformClick()
                Assert.Empty(Rows())
                ' The cancelled Open also keeps the seven fault columns.
                Assert.Equal(7, Forms.Dados.ListView1.Columns.Count)
                ' A new project has no file: Save asks for one.
                Forms.Geral.mnuNovo.PerformClick()
                Forms.Geral.txtazi.Text = "10"
                Forms.Geral.txtmergulho.Text = "20"
                Forms.Geral.mnuinserir.PerformClick()
                Expect(Press("Cancel"))
                Forms.Geral.mnuSalvar.PerformClick()
            End Sub)
        ' The saved file holds the fault line as it was first opened; neither the cancelled Open
        ' nor the cancelled Save of the new project touched it.
        Assert.Equal({"120/45/030/20/N/255,255,0,0"}, File.ReadAllLines(saved))
    End Sub

    <Fact>
    Public Sub RecentFaultsReopenInTheirModeAndClosingLeavesIt()
        Dim faults = WorkFile("faultsb.txt", "120/45/030/20/N/255,0,0,0")
        Dim plain = WorkFile("plain.txt", "200/60/P")
        Dim data = WorkFile("after.csv", "120,45")
        Session.Run(
            Sub()
                Expect(ChooseFile(faults))
                Forms.Geral.mnuAbrirArthAng.PerformClick()
                Expect(ChooseFile(plain))
                Forms.Geral.mnuAbrir.PerformClick()
                ' Slot 1 holds the fault file, and reopening it restores the fault mode, the title
                ' and the seven-field row.
                Forms.Geral.MnuRecente1.PerformClick()
                Assert.Equal("Ester 2.1 - faultsb - Arthaud & Angelier", Forms.Geral.Text)
                Assert.Equal({"120/45/Plane/255,0,0,0/030/20/N"}, Rows())
                Forms.Geral.NovoArthaudEAngelierToolStripMenuItem.PerformClick()
                Assert.Equal(7, Forms.Dados.ListView1.Columns.Count)
                ' After a fault project is closed, a plane import gives the plain four-field row.
                Forms.Geral.mnuFechar.PerformClick()
                Expect(ChooseFile(data))
                Forms.Geral.ComoPlanosToolStripMenuItem.PerformClick()
                Assert.Equal({"120/45/Plane/255,0,0,0"}, Rows())
            End Sub)
    End Sub

    <Fact>
    Public Sub ExportsKeepEachKindApartAndCancelsChangeNothing()
        Dim project = WorkFile("mixed.txt", "120/45/P", "200/30/P", "045/60/P", "030/20/L", "310/15/L")
        Dim dips = IOPath.Combine(Work, "mixed.dip")
        Dim stereonet = IOPath.Combine(Work, "mixed.net")
        Session.Run(
            Sub()
                Expect(ChooseFile(project))
                Forms.Geral.mnuAbrir.PerformClick()
                Expect(ChooseFile(dips))
                Expect(Reply(DialogResult.OK))
                Forms.Geral.DadosDoRocsoftwareDipsToolStripMenuItem1.PerformClick()
                ' Counts lines made of leading spaces and three whole numbers separated by spaces.
                ' The export splits planes and lineations into two files named after the project,
                ' with three and two such lines.
                Dim dataRows = Function(f As String) File.ReadAllLines(IOPath.Combine(Work, f)).Count(Function(l) Text.RegularExpressions.Regex.IsMatch(l, "^ +\d+ +\d+ +\d+$"))
                Assert.Equal(3, dataRows("mixed - Planos.dip"))
                Assert.Equal(2, dataRows("mixed - Lineamentos.dip"))
                Expect(ChooseFile(stereonet))
                Expect(Reply(DialogResult.OK))
                Forms.Geral.DadosDoStereonetToolStripMenuItem1.PerformClick()
                Forms.Dados.ListView1.Items.Clear()
                Expect(ChooseFile(IOPath.Combine(Work, "mixed - Planos.net")))
                Expect(Reply(DialogResult.OK))
                Forms.Geral.DadosDoStereonetToolStripMenuItem.PerformClick()
                ' Reading mixed - Planos.net back gives only the three planes, with 045 read as
                ' 45.
                Assert.Equal({"120/45", "200/30", "45/60"}, Rows().Select(Function(r) r.Split("/"c)(0) & "/" & r.Split("/"c)(1)).ToArray())
                Expect(Press("Cancel"))
                Forms.Geral.ComoPlanosToolStripMenuItem.PerformClick()
                Assert.Equal(3, Rows().Length)
                Expect(Press("Cancel"))
                Forms.Geral.mnuazimerv2.PerformClick()
            End Sub)
        ' The cancelled import and export leave the project file at its five lines.
        Assert.Equal(5, File.ReadAllLines(project).Length)
    End Sub

End Class
