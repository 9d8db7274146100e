''' <summary>
''' Drives the language menu inside Session.Run and checks translated texts on several forms, the
''' type combo items and the Roseta strings. The first test runs two sessions, and the second one
''' gets keepSettings:=True, so the Portuguese chosen in the first run must still be active at the
''' next start before it is switched back to English. The second test switches language in the
''' middle of data entry, then reads Configs.con after the session has ended to check the
''' recent-file slots written on exit.
''' </summary>
Public Class LanguageTests

    Private Shared Sub Choose(language As String)
        ' Single throws unless exactly one dropdown item has this text, so a missing or duplicated
        ' language fails the test here.
        Forms.Geral.tsIdioma.DropDownItems.Cast(Of ToolStripItem)().Single(Function(i) i.Text = language).PerformClick()
    End Sub

    <Fact>
    Public Sub LanguageMenuSwitchesEveryFormAndTheNextStartKeepsIt()
        Session.Run(
            Sub()
                Assert.Equal({"en-US", "pt-BR"}, Forms.Geral.tsIdioma.DropDownItems.Cast(Of ToolStripItem)().Select(Function(i) i.Text).OrderBy(Function(t) t).ToArray())
                Choose("pt-BR")
                Assert.Equal("Arquivo", Forms.Geral.ArquivoToolStripMenuItem.Text)
                Assert.Equal("Dados", Forms.Dados.Text)
                Assert.Equal({"Plano", "Lineamento"}, Forms.Geral.txttipo.Items.Cast(Of String)().ToArray())
                Assert.Equal("Plano;Lineamento", Forms.Roseta.Strings(2))
            End Sub)
        Session.Run(
            Sub()
                Assert.Equal("Arquivo", Forms.Geral.ArquivoToolStripMenuItem.Text)
                Forms.Geral.mnuNovo.PerformClick()
                Assert.Equal("Novo projeto", Forms.Geral.Text)
                Choose("en-US")
                Assert.Equal("File", Forms.Geral.ArquivoToolStripMenuItem.Text)
                Assert.Equal({"Plane", "Lineation"}, Forms.Geral.txttipo.Items.Cast(Of String)().ToArray())
            End Sub, keepSettings:=True)
    End Sub

    <Fact>
    Public Sub LanguageChangeKeepsTheEntryBoxAndTheEmptyRecentSlots()
        Session.Run(
            Sub()
                With Forms.Geral
                    .mnuNovo.PerformClick()
                    Raise(Forms.Geral, "txtTipo_Gotfocus", EventArgs.Empty)
                    Assert.Equal("Plane", .txttipo.Text)
                    .txtazi.Text = "120"
                    .txtmergulho.Text = "45"
                    Raise(Forms.Geral, "txtMergulho_KeyDown", New KeyEventArgs(Keys.Enter))
                    Choose("pt-BR")
                    .txtazi.Text = "200"
                    .txtmergulho.Text = "30"
                    Raise(Forms.Geral, "txtMergulho_KeyDown", New KeyEventArgs(Keys.Enter))
                    ' Both rows survive the switch: the first entered under English, the second
                    ' under Portuguese, compared by their azimuth field.
                    Assert.Equal({"120", "200"}, Rows().Select(Function(r) r.Split("/"c)(0)).ToArray())
                    Assert.True(.txtazi.Width > 20, .txtazi.Width.ToString())
                End With
            End Sub)
        ' The first two lines of Configs.con are skipped, and each of the remaining ten must be
        ' the empty slot marker.
        Assert.Equal(Enumerable.Repeat("***0", 10), File.ReadAllLines(IOPath.Combine(Folder, "Configs.con")).Skip(2))
    End Sub

End Class
