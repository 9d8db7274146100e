Public Class DataTableTests

    Private Shared Sub Select_(ParamArray rows As Integer())
        Forms.Dados.ListView1.SelectedItems.Clear()
        For Each r In rows
            Forms.Dados.ListView1.Items(r).Selected = True
        Next
    End Sub

    <Fact>
    Public Sub ToolBarEntryAddsRowsWithTheChosenTypeAndColour()
        Session.Run(
            Sub()
                With Forms.Geral
                    .mnuNovo.PerformClick()
                    .txtazi.Text = "120"
                    .txtmergulho.Text = "45"
                    .txttipo.SelectedIndex = 1
                    .txtcor.SelectedIndex = 2
                    .mnuinserir.PerformClick()
                    .txtazi.Text = "7"
                    .txtmergulho.Text = "5"
                    Raise(Forms.Geral, "txtMergulho_KeyDown", New KeyEventArgs(Keys.Enter))
                    Assert.Equal({"120/45/Lineation/255,255,0,0", "007/05/Plane/255,0,0,0"}, Rows())
                    Dim opened = False
                    Expect(Sub(f)
                               opened = f.Controls.OfType(Of Button)().Any(Function(b) b.Text = "Define Custom Colors >>")
                               Press("Cancel")(f)
                           End Sub)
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
                Raise(Forms.Dados, "ListView1_KeyDown", New KeyEventArgs(Keys.Delete))
                Select_(0)
                Forms.Dados.ExcluirDadoToolStripMenuItem.PerformClick()
                Assert.Equal({"030/20/Lineation/255,0,0,0"}, Rows())
                Select_(0)
                Raise(Forms.Dados, "ListView1_KeyDown", New KeyEventArgs(Keys.C Or Keys.Control))
                Raise(Forms.Dados, "ListView1_KeyDown", New KeyEventArgs(Keys.V Or Keys.Control))
                Assert.Equal({"030/20/Lineation/255,0,0,0", "030/20/Lineation/255,0,0,0"}, Rows())
                Select_(1)
                Forms.Dados.txtAzi2.Text = "200"
                Forms.Dados.txtMer2.Text = "33"
                Forms.Dados.txtTipo2.Text = "Plane"
                Forms.Dados.txtCor2.SelectedIndex = 2
                Forms.Dados.AlterarToolStripMenuItem.PerformClick()
                Assert.Equal({"030/20/Lineation/255,0,0,0", "200/33/Plane/255,255,0,0"}, Rows())
            End Sub)
    End Sub

    <Fact>
    Public Sub CtrlVOfClipboardTextFillsTheBulkEntryWindow()
        Session.Run(
            Sub()
                Forms.Geral.mnuNovo.PerformClick()
                Clipboard.SetText("120" & vbTab & "45" & vbTab & "p")
                Raise(Forms.Dados, "ListView1_KeyDown", New KeyEventArgs(Keys.V Or Keys.Control))
                Assert.True(Forms.InserirDados.Visible)
                Assert.EndsWith(vbNewLine & "120/45 p", Forms.InserirDados.txtDados.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub EnterAndDoubleClickDrawTheSelectedRows()
        Session.Run(
            Sub()
                OpenProject("120/45/P/255,255,0,0", "030/20/L/255,0,0,255")
                Select_(0, 1)
                Raise(Forms.Dados, "ListView1_DoubleClick", EventArgs.Empty)
                Assert.True(NetShows(NetPoint(300, 45), Color.Red))
                Assert.True(NetShows(NetPoint(30, 20), Color.Blue))
                Forms.Geral.tbApagar.PerformClick()
                Assert.False(NetShows(NetPoint(30, 20), Color.Blue))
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
                    .mnudados.PerformClick()
                    .mnuDiagrama.PerformClick()
                    Assert.False(Forms.Dados.Visible)
                    Assert.False(Forms.Diagrama.Visible)
                    .mnudados.PerformClick()
                    .mnuDiagrama.PerformClick()
                    Assert.True(Forms.Dados.Visible)
                    Assert.True(Forms.Diagrama.Visible)
                    .PrincipalToolStripMenuItem.PerformClick()
                    .mnutbinserir.PerformClick()
                    Assert.False(.ToolStrip1.Visible)
                    Assert.False(.ToolStrip2.Visible)
                End With
            End Sub)
    End Sub

End Class
