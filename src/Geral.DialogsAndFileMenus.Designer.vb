Partial Class Geral
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtcor As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents mnuinserir As System.Windows.Forms.ToolStripButton
    Friend WithEvents Abrirdlg As System.Windows.Forms.OpenFileDialog
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents Salvardlg As System.Windows.Forms.SaveFileDialog
    Friend WithEvents SobreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AtualizaçõesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SobreToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArquivosRecentes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRecente0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuRecente1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuRecente2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuRecente3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuRecente4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuRecente5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuRecente6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuRecente7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuRecente8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuRecente9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuLimparRecentes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents RotacionarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents DadosDoStereonetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DadosDoStereonetToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DadosDoRocsoftwareDipsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DadosDoRocsoftwareDipsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MétDeArthaudEAngelierToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel5 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtazilin As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel6 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtmerlin As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComoPlanosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComoLineamentosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComoPlanosToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComoLineamentosToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbrirArthAng As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ArthaudEAngelierToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DadosSeparadosPorVírgulaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
