''' <summary>
''' These tests cover the data table and the ways rows reach it: the main tool bar, the bulk entry
''' window, key and context-menu commands on the list, the Change values menu and pasting. Rows are
''' compared as azimuth/dip/type/ARGB text, and fault rows carry extra columns. Select_ replaces the
''' list's selection before any command that acts on selected rows. Click opens and closes a combo's
''' list before its value is set. Each test runs inside Session.Run, starting from a new or an
''' opened project.
''' </summary>
Public Class DataTableTests

    Private Shared Sub Select_(ParamArray rows As Integer())
        ' The old selection is cleared, so only the listed rows are acted on.
        Forms.Dados.ListView1.SelectedItems.Clear()
        For Each r In rows
            Forms.Dados.ListView1.Items(r).Selected = True
        Next
    End Sub

    ''' <summary>Clicks a box of the Change values menu: under Mono the click opens its list and gives it no focus.</summary>
    Private Shared Sub Click(box As ToolStripComboBox)
        ' The press lands 5 pixels inside the box's top-left corner.
        Mouse(box.ComboBox, "OnMouseDown", 5, 5, MouseButtons.Left)
        Assert.True(box.DroppedDown)
        ' The list is closed again before the caller sets the box's value.
        box.DroppedDown = False
    End Sub

    <Fact>
    Public Sub ToolBarEntryAddsRowsWithTheChosenTypeAndColour()
        Session.Run(
            Sub()
                With Forms.Geral
                    .mnuNovo.PerformClick()
                    .txtazi.Text = "120"
                    .txtmergulho.Text = "45"
                    ' Type index 1 is Lineation and colour index 2 gives 255,255,0,0, as the first
                    ' expected row shows.
                    .txttipo.SelectedIndex = 1
                    .txtcor.SelectedIndex = 2
                    .mnuinserir.PerformClick()
                    .txtazi.Text = "7"
                    .txtmergulho.Text = "5"
                    ' Enter in the dip box inserts a row like the menu item does. The values 7 and
                    ' 5 come back padded as 007/05, with type Plane and black.
                    Raise(Forms.Geral, "txtMergulho_KeyDown", New KeyEventArgs(Keys.Enter))
                    Assert.Equal({"120/45/Lineation/255,255,0,0", "007/05/Plane/255,0,0,0"}, Rows())
                    Dim opened = False
                    ' The colour dialog is recognised by its "Define Custom Colors >>" button, and
                    ' it is cancelled.
                    Expect(Sub(f)
                               opened = f.Controls.OfType(Of Button)().Any(Function(b) b.Text = "Define Custom Colors >>")
                               Press("Cancel")(f)
                           End Sub)
                    ' Choosing colour index 4 is expected to open that dialog.
                    .txtcor.SelectedIndex = 4
                    Assert.True(opened)
                End With
            End Sub)
    End Sub

    <Fact>
    Public Sub TableDeletesCopiesPastesAndChangesRows()
        Session.Run(
            Sub()
                OpenProject("120/45/P", "200/60/P", "030/20/L")
                Select_(0)
                ' The Delete key and then the context menu each remove the first row, leaving only
                ' the lineation.
                Raise(Forms.Dados, "ListView1_KeyDown", New KeyEventArgs(Keys.Delete))
                Select_(0)
                Forms.Dados.ExcluirDadoToolStripMenuItem.PerformClick()
                Assert.Equal({"030/20/Lineation/255,0,0,0"}, Rows())
                Select_(0)
                Raise(Forms.Dados, "ListView1_KeyDown", New KeyEventArgs(Keys.C Or Keys.Control))
                ' Ctrl+C followed by Ctrl+V appends a copy of the selected row.
                Raise(Forms.Dados, "ListView1_KeyDown", New KeyEventArgs(Keys.V Or Keys.Control))
                Assert.Equal({"030/20/Lineation/255,0,0,0", "030/20/Lineation/255,0,0,0"}, Rows())
                Select_(1)
                Forms.Dados.txtAzi2.Text = "200"
                Forms.Dados.txtMer2.Text = "33"
                Click(Forms.Dados.txtTipo2)
                Forms.Dados.txtTipo2.Text = "Plane"
                Click(Forms.Dados.txtCor2)
                Forms.Dados.txtCor2.SelectedIndex = 2
                ' The change applies the new azimuth, dip, type and colour to row 1 only, so the
                ' original row is left as it was.
                Forms.Dados.AlterarToolStripMenuItem.PerformClick()
                Assert.Equal({"030/20/Lineation/255,0,0,0", "200/33/Plane/255,255,0,0"}, Rows())
            End Sub)
    End Sub

    <Fact>
    Public Sub CtrlVOfClipboardTextFillsTheBulkEntryWindow()
        Session.Run(
            Sub()
                Forms.Geral.mnuNovo.PerformClick()
                ' The clipboard holds tab-separated text, not a copied row.
                Clipboard.SetText("120" & vbTab & "45" & vbTab & "p")
                Raise(Forms.Dados, "ListView1_KeyDown", New KeyEventArgs(Keys.V Or Keys.Control))
                Assert.True(Forms.InserirDados.Visible)
                ' The first tab becomes "/" and the second a space, which is the bulk entry
                ' format.
                Assert.EndsWith(vbNewLine & "120/45 p", Forms.InserirDados.txtDados.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub EnterAndDoubleClickDrawTheSelectedRows()
        Session.Run(
            Sub()
                OpenProject("120/45/P/255,255,0,0", "030/20/L/255,0,0,255")
                Select_(0, 1)
                ' Double-click draws every selected row: the plane 120/45 appears as its pole
                ' 300/45 in red.
                Raise(Forms.Dados, "ListView1_DoubleClick", EventArgs.Empty)
                Assert.True(NetShows(NetPoint(300, 45), Color.Red))
                Assert.True(NetShows(NetPoint(30, 20), Color.Blue))
                Forms.Geral.tbApagar.PerformClick()
                Assert.False(NetShows(NetPoint(30, 20), Color.Blue))
                ' Enter redraws the same selection on the cleared net.
                Raise(Forms.Dados, "ListView1_KeyDown", New KeyEventArgs(Keys.Enter))
                Assert.True(NetShows(NetPoint(300, 45), Color.Red))
                Assert.True(NetShows(NetPoint(30, 20), Color.Blue))
            End Sub)
    End Sub

    <Fact>
    Public Sub ViewMenuShowsAndHidesTheWindowsAndToolBars()
        Session.Run(
            Sub()
                With Forms.Geral
                    .mnuNovo.PerformClick()
                    ' A new project shows both windows, so the first two clicks hide them and the
                    ' next two show them again.
                    .mnudados.PerformClick()
                    .mnuDiagrama.PerformClick()
                    Assert.False(Forms.Dados.Visible)
                    Assert.False(Forms.Diagrama.Visible)
                    .mnudados.PerformClick()
                    .mnuDiagrama.PerformClick()
                    Assert.True(Forms.Dados.Visible)
                    Assert.True(Forms.Diagrama.Visible)
                    .PrincipalToolStripMenuItem.PerformClick()
                    ' Both tool bars start visible, so one click on each hides it.
                    .mnutbinserir.PerformClick()
                    Assert.False(.ToolStrip1.Visible)
                    Assert.False(.ToolStrip2.Visible)
                End With
            End Sub)
    End Sub

    <Fact>
    Public Sub ToolWindowsClosedWithTheirXOpenAgainAsTheFirstTime()
        Session.Run(
            Sub()
                With Forms.Geral
                    .NovoArthaudEAngelierToolStripMenuItem.PerformClick()
                    ' Each menu item is paired with a function that fetches its form. The function
                    ' is called again at every use, so each check reads whatever Forms returns
                    ' after the close.
                    Dim windows As New Dictionary(Of ToolStripMenuItem, Func(Of Form)) From {
                        {.mnuConversor, Function() Forms.Conversor}, {.RotacionarToolStripMenuItem, Function() Forms.Rotacao},
                        {.mnufrminserir, Function() Forms.InserirDados}, {.MétDeArthaudEAngelierToolStripMenuItem, Function() Forms.ArthAng},
                        {.mnuEditarLayout, Function() Forms.LayoutDiagrama}}
                    For Each window In windows
                        window.Key.PerformClick()
                        Dim title = window.Value()().Text
                        window.Value()().Close()
                        ' Reopening must restore visibility, the MDI parent and the title, just as
                        ' on the first opening.
                        window.Key.PerformClick()
                        Assert.True(window.Value()().Visible)
                        Assert.Same(Forms.Geral, window.Value()().MdiParent)
                        Assert.Equal(title, window.Value()().Text)
                    Next
                End With
                ' Lists filled on the first opening must be filled again after reopening, with no
                ' item lost or doubled.
                Assert.Equal({"Plane", "Lineation"}, Forms.Conversor.ListBox2.Items.Cast(Of String)().ToArray())
                Assert.Equal(3, Forms.Conversor.ListBox1.Items.Count)
                Assert.Equal(5, Forms.ArthAng.tsComboBox1.Items.Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub PlaceholdersLeftInTheBoxesAreNotTakenForValues()
        Session.Run(
            Sub()
                OpenProject("120/45/P/255,255,0,0", "030/20/L/255,255,0,0")
                Select_(0, 1)
                For Each box In {"txtTipo2", "txtCor2"}
                    ' Entering and leaving each box without typing puts its placeholder back.
                    Raise(Forms.Dados, box & "_Gotfocus", EventArgs.Empty)
                    Raise(Forms.Dados, box & "_LostFocus", EventArgs.Empty)
                Next
                Forms.Dados.txtMer2.Text = "33"
                ' Only the dip changes, because the placeholders must not be read as a type or
                ' colour.
                Forms.Dados.AlterarToolStripMenuItem.PerformClick()
                Assert.Equal({"120/33/Plane/255,255,0,0", "030/33/Lineation/255,255,0,0"}, Rows())
                ' A fault entered with its lineation boxes left empty keeps their dashes.
                Forms.Geral.NovoArthaudEAngelierToolStripMenuItem.PerformClick()
                Forms.Geral.MétDeArthaudEAngelierToolStripMenuItem.PerformClick()
                With Forms.ArthAng
                    .txtazi.Text = "120" : .txtmer.Text = "45"
                    .tsComboBox1.Text = "Normal"
                    .tsButton1.PerformClick()
                End With
                ' Empty lineation boxes are stored as --- and --.
                Assert.Equal({"120/45/Plane/255,0,0,0/---/--/N"}, Rows())
            End Sub)
    End Sub

    <Fact>
    Public Sub CustomColoursChangeValuesAndPasteKeepEveryColumn()
        Session.Run(
            Sub()
                OpenProject("120/45/P", "200/60/P", "030/20/L")
                With Forms.Geral
                    .txtazi.Text = "10"
                    .txtmergulho.Text = "5"
                    .txttipo.SelectedIndex = 0
                    Expect(PickColour())
                    ' Colour index 4 opens the colour dialog, which PickColour answers.
                    .txtcor.SelectedIndex = 4
                    .mnuinserir.PerformClick()
                End With
                Dim picked = Rows()(3).Split("/"c)(3)
                ' The picked colour is opaque and differs from the default black.
                Assert.StartsWith("255,", picked)
                Assert.NotEqual("255,0,0,0", picked)
                Select_(0)
                Expect(PickColour())
                Forms.Dados.txtCor2.SelectedIndex = 4
                Click(Forms.Dados.txtTipo2)
                Forms.Dados.txtTipo2.SelectedIndex = 1
                Forms.Dados.AlterarToolStripMenuItem.PerformClick()
                ' Row 0 takes the custom colour and type index 1, which is Lineation.
                Assert.Equal("120/45/Lineation/" & picked, Rows()(0))
                ' A dip alone, with the azimuth box emptied, changes the dip alone.
                Select_(1)
                Forms.Dados.txtMer2.Text = "50"
                Raise(Forms.Dados, "txtAzi2_Gotfocus", EventArgs.Empty)
                ' Focusing and leaving the emptied azimuth box puts its placeholder back, so the
                ' azimuth is not changed.
                Raise(Forms.Dados, "txtAzi2_LostFocus", EventArgs.Empty)
                Forms.Dados.AlterarToolStripMenuItem.PerformClick()
                Assert.Equal("200/50/Plane/255,0,0,0", Rows()(1))
                Select_(2)
                Raise(Forms.Dados, "ListView1_KeyDown", New KeyEventArgs(Keys.C Or Keys.Control))
                Raise(Forms.Dados, "ListView1_KeyDown", New KeyEventArgs(Keys.V Or Keys.Control))
                Dim pasted = Forms.Dados.ListView1.Items(4)
                ' Every cell of the pasted row must lie on the row's own line, at the same Y as
                ' the row.
                Assert.All(pasted.SubItems.Cast(Of ListViewItem.ListViewSubItem)(), Sub(c) Assert.Equal(pasted.Bounds.Y, c.Bounds.Y))
            End Sub)
    End Sub

    <Fact>
    Public Sub BulkEntrySplitsTypedRowsAndSkipsMarkedOnes()
        Session.Run(
            Sub()
                Forms.Geral.mnuNovo.PerformClick()
                Forms.Geral.mnufrminserir.PerformClick()
                With Forms.InserirDados
                    ' The Insert button must lie fully inside the window.
                    Assert.True(.ClientRectangle.Contains(.Button1.Bounds))
                    ' Lines are separated by bare line feeds, and the # line adds no row.
                    .txtDados.Text = "# rows" & vbLf & "120/45 p" & vbLf & "030/20 l" & vbLf & "200/30 q 255,0,0" & vbLf & "210/40 p 255,0"
                    Expect(Reply(DialogResult.OK))
                    .Button1.PerformClick()
                    Assert.Equal({"120/45/Plane/255,0,0,0", "030/20/Lineation/255,0,0,0"}, Rows())
                    ' Rejected lines stay in the box, prefixed by Strings(1): type q is unknown,
                    ' and 255,0 has only two colour parts.
                    Assert.Contains(.Strings(1) & "200/30 q 255,0,0", .txtDados.Text)
                    Assert.Contains(.Strings(1) & "210/40 p 255,0", .txtDados.Text)
                    ' Ctrl+V pastes spreadsheet rows with each row's first tab turned into "/".
                    Clipboard.SetText("300" & vbTab & "20" & vbTab & "p" & vbCrLf & "010" & vbTab & "5" & vbTab & "l")
                    ' The caret is moved to the end, so the paste is appended after the existing
                    ' text.
                    .txtDados.Select(.txtDados.TextLength, 0)
                    Raise(Forms.InserirDados, "txtDados_KeyDown", New KeyEventArgs(Keys.V Or Keys.Control))
                    Assert.EndsWith("300/20 p" & vbCrLf & "010/5 l", .txtDados.Text)
                End With
            End Sub)
    End Sub

End Class
