Public Class LanguageTests

    Private Shared Sub Choose(language As String)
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

End Class
