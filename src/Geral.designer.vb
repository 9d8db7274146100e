Partial Class Geral
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Geral))
        Me.tbCont = New System.Windows.Forms.ToolStripContainer()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArquivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNovo = New System.Windows.Forms.ToolStripMenuItem()
        Me.NovoArthaudEAngelierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAbrir = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAbrirArthAng = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArquivosRecentes = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRecente0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRecente1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRecente2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRecente3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRecente4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRecente5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRecente6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRecente7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRecente8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRecente9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuLimparRecentes = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSalvar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSalvarcomo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuazimerv = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComoPlanosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComoLineamentosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuazimerpv = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComoPlanosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComoLineamentosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DadosEstiloAzimuteMergulhoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComoPlanoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComoLineamentosToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DadosEstiloAzimuteTabMergulhoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComoPlanosToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComoLineamentosToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.ArthaudEAngelierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DadosSeparadosPorVírgulaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DadosSeparadosPorPontoEVírgulaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DadosSeparadosPorTabToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DadosSeparadosPorEspaçoÚnicoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.DadosDoStereonetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DadosDoRocsoftwareDipsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuazimerv2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuazimerpv2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DadosEstiloAzimuteMergulhoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DadosEstiloAzimuteTabMergulhoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.ArthaudEAngelierToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DadosSeparadosPorVírgulaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DadosSeparadosPorPontoEVírgulaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DadosSeparadosPorTabToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DadosSeparadosPorEspaçoÚnicoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.DadosDoStereonetToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DadosDoRocsoftwareDipsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFechar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSair = New System.Windows.Forms.ToolStripMenuItem()
        Me.FerramentasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditarLayout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSalvarDiagrama = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnufrminserir = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuConversor = New System.Windows.Forms.ToolStripMenuItem()
        Me.RotacionarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.MétDeArthaudEAngelierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExibirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDiagrama = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudados = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.BarrasDeFerramentasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrincipalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnutbinserir = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiagramaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSchmidt = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTangente = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsIdioma = New System.Windows.Forms.ToolStripMenuItem()
        Me.SobreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AtualizaçõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.SobreToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.txtazi = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.txtmergulho = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.txttipo = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.txtcor = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.txtazilin = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripLabel()
        Me.txtmerlin = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel7 = New System.Windows.Forms.ToolStripLabel()
        Me.txttipolin = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuinserir = New System.Windows.Forms.ToolStripButton()
        Me.Barra_lateral = New System.Windows.Forms.ToolStripContainer()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tbNovo = New System.Windows.Forms.ToolStripButton()
        Me.tbAbrir = New System.Windows.Forms.ToolStripButton()
        Me.tbSalvar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbPolos = New System.Windows.Forms.ToolStripButton()
        Me.tbLineacoes = New System.Windows.Forms.ToolStripButton()
        Me.tbCiclogramas = New System.Windows.Forms.ToolStripButton()
        Me.tbRoseta = New System.Windows.Forms.ToolStripButton()
        Me.tbEstatistica = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbInserir = New System.Windows.Forms.ToolStripButton()
        Me.tbApagar = New System.Windows.Forms.ToolStripButton()
        Me.Abrirdlg = New System.Windows.Forms.OpenFileDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Salvardlg = New System.Windows.Forms.SaveFileDialog()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.tbCont.TopToolStripPanel.SuspendLayout()
        Me.tbCont.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.Barra_lateral.ContentPanel.SuspendLayout()
        Me.Barra_lateral.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbCont
        '
        Me.tbCont.BottomToolStripPanelVisible = False
        resources.ApplyResources(Me.tbCont.ContentPanel, "tbCont.ContentPanel")
        resources.ApplyResources(Me.tbCont, "tbCont")
        Me.tbCont.LeftToolStripPanelVisible = False
        Me.tbCont.Name = "tbCont"
        Me.tbCont.RightToolStripPanelVisible = False
        '
        'tbCont.TopToolStripPanel
        '
        Me.tbCont.TopToolStripPanel.Controls.Add(Me.MenuStrip1)
        Me.tbCont.TopToolStripPanel.Controls.Add(Me.ToolStrip2)
        '
        'MenuStrip1
        '
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArquivoToolStripMenuItem, Me.FerramentasToolStripMenuItem, Me.ExibirToolStripMenuItem, Me.DiagramaToolStripMenuItem, Me.tsIdioma, Me.SobreToolStripMenuItem})
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'ArquivoToolStripMenuItem
        '
        Me.ArquivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNovo, Me.NovoArthaudEAngelierToolStripMenuItem, Me.ToolStripSeparator5, Me.mnuAbrir, Me.mnuAbrirArthAng, Me.mnuArquivosRecentes, Me.mnuSalvar, Me.mnuSalvarcomo, Me.ToolStripSeparator7, Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripSeparator4, Me.mnuFechar, Me.mnuSair})
        Me.ArquivoToolStripMenuItem.Name = "ArquivoToolStripMenuItem"
        resources.ApplyResources(Me.ArquivoToolStripMenuItem, "ArquivoToolStripMenuItem")
        '
        'mnuNovo
        '
        Me.mnuNovo.Name = "mnuNovo"
        resources.ApplyResources(Me.mnuNovo, "mnuNovo")
        '
        'NovoArthaudEAngelierToolStripMenuItem
        '
        Me.NovoArthaudEAngelierToolStripMenuItem.Name = "NovoArthaudEAngelierToolStripMenuItem"
        resources.ApplyResources(Me.NovoArthaudEAngelierToolStripMenuItem, "NovoArthaudEAngelierToolStripMenuItem")
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'mnuAbrir
        '
        Me.mnuAbrir.Name = "mnuAbrir"
        resources.ApplyResources(Me.mnuAbrir, "mnuAbrir")
        '
        'mnuAbrirArthAng
        '
        Me.mnuAbrirArthAng.Name = "mnuAbrirArthAng"
        resources.ApplyResources(Me.mnuAbrirArthAng, "mnuAbrirArthAng")
        '
        'mnuArquivosRecentes
        '
        Me.mnuArquivosRecentes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRecente0, Me.MnuRecente1, Me.MnuRecente2, Me.MnuRecente3, Me.MnuRecente4, Me.MnuRecente5, Me.MnuRecente6, Me.MnuRecente7, Me.MnuRecente8, Me.MnuRecente9, Me.ToolStripSeparator12, Me.mnuLimparRecentes})
        Me.mnuArquivosRecentes.Name = "mnuArquivosRecentes"
        resources.ApplyResources(Me.mnuArquivosRecentes, "mnuArquivosRecentes")
        '
        'mnuRecente0
        '
        Me.mnuRecente0.ForeColor = System.Drawing.Color.Gray
        Me.mnuRecente0.Name = "mnuRecente0"
        resources.ApplyResources(Me.mnuRecente0, "mnuRecente0")
        '
        'MnuRecente1
        '
        Me.MnuRecente1.ForeColor = System.Drawing.Color.Gray
        Me.MnuRecente1.Name = "MnuRecente1"
        resources.ApplyResources(Me.MnuRecente1, "MnuRecente1")
        '
        'MnuRecente2
        '
        Me.MnuRecente2.ForeColor = System.Drawing.Color.Gray
        Me.MnuRecente2.Name = "MnuRecente2"
        resources.ApplyResources(Me.MnuRecente2, "MnuRecente2")
        '
        'MnuRecente3
        '
        Me.MnuRecente3.ForeColor = System.Drawing.Color.Gray
        Me.MnuRecente3.Name = "MnuRecente3"
        resources.ApplyResources(Me.MnuRecente3, "MnuRecente3")
        '
        'MnuRecente4
        '
        Me.MnuRecente4.ForeColor = System.Drawing.Color.Gray
        Me.MnuRecente4.Name = "MnuRecente4"
        resources.ApplyResources(Me.MnuRecente4, "MnuRecente4")
        '
        'MnuRecente5
        '
        Me.MnuRecente5.ForeColor = System.Drawing.Color.Gray
        Me.MnuRecente5.Name = "MnuRecente5"
        resources.ApplyResources(Me.MnuRecente5, "MnuRecente5")
        '
        'MnuRecente6
        '
        Me.MnuRecente6.ForeColor = System.Drawing.Color.Gray
        Me.MnuRecente6.Name = "MnuRecente6"
        resources.ApplyResources(Me.MnuRecente6, "MnuRecente6")
        '
        'MnuRecente7
        '
        Me.MnuRecente7.ForeColor = System.Drawing.Color.Gray
        Me.MnuRecente7.Name = "MnuRecente7"
        resources.ApplyResources(Me.MnuRecente7, "MnuRecente7")
        '
        'MnuRecente8
        '
        Me.MnuRecente8.ForeColor = System.Drawing.Color.Gray
        Me.MnuRecente8.Name = "MnuRecente8"
        resources.ApplyResources(Me.MnuRecente8, "MnuRecente8")
        '
        'MnuRecente9
        '
        Me.MnuRecente9.ForeColor = System.Drawing.Color.Gray
        Me.MnuRecente9.Name = "MnuRecente9"
        resources.ApplyResources(Me.MnuRecente9, "MnuRecente9")
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        resources.ApplyResources(Me.ToolStripSeparator12, "ToolStripSeparator12")
        '
        'mnuLimparRecentes
        '
        Me.mnuLimparRecentes.Name = "mnuLimparRecentes"
        resources.ApplyResources(Me.mnuLimparRecentes, "mnuLimparRecentes")
        '
        'mnuSalvar
        '
        resources.ApplyResources(Me.mnuSalvar, "mnuSalvar")
        Me.mnuSalvar.Name = "mnuSalvar"
        '
        'mnuSalvarcomo
        '
        resources.ApplyResources(Me.mnuSalvarcomo, "mnuSalvarcomo")
        Me.mnuSalvarcomo.Name = "mnuSalvarcomo"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuazimerv, Me.mnuazimerpv, Me.DadosEstiloAzimuteMergulhoToolStripMenuItem, Me.DadosEstiloAzimuteTabMergulhoToolStripMenuItem, Me.ToolStripSeparator17, Me.ArthaudEAngelierToolStripMenuItem, Me.ToolStripSeparator18, Me.DadosDoStereonetToolStripMenuItem, Me.DadosDoRocsoftwareDipsToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'mnuazimerv
        '
        Me.mnuazimerv.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ComoPlanosToolStripMenuItem, Me.ComoLineamentosToolStripMenuItem})
        Me.mnuazimerv.Name = "mnuazimerv"
        resources.ApplyResources(Me.mnuazimerv, "mnuazimerv")
        '
        'ComoPlanosToolStripMenuItem
        '
        Me.ComoPlanosToolStripMenuItem.Name = "ComoPlanosToolStripMenuItem"
        resources.ApplyResources(Me.ComoPlanosToolStripMenuItem, "ComoPlanosToolStripMenuItem")
        '
        'ComoLineamentosToolStripMenuItem
        '
        Me.ComoLineamentosToolStripMenuItem.Name = "ComoLineamentosToolStripMenuItem"
        resources.ApplyResources(Me.ComoLineamentosToolStripMenuItem, "ComoLineamentosToolStripMenuItem")
        '
        'mnuazimerpv
        '
        Me.mnuazimerpv.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ComoPlanosToolStripMenuItem1, Me.ComoLineamentosToolStripMenuItem1})
        Me.mnuazimerpv.Name = "mnuazimerpv"
        resources.ApplyResources(Me.mnuazimerpv, "mnuazimerpv")
        '
        'ComoPlanosToolStripMenuItem1
        '
        Me.ComoPlanosToolStripMenuItem1.Name = "ComoPlanosToolStripMenuItem1"
        resources.ApplyResources(Me.ComoPlanosToolStripMenuItem1, "ComoPlanosToolStripMenuItem1")
        '
        'ComoLineamentosToolStripMenuItem1
        '
        Me.ComoLineamentosToolStripMenuItem1.Name = "ComoLineamentosToolStripMenuItem1"
        resources.ApplyResources(Me.ComoLineamentosToolStripMenuItem1, "ComoLineamentosToolStripMenuItem1")
        '
        'DadosEstiloAzimuteMergulhoToolStripMenuItem
        '
        Me.DadosEstiloAzimuteMergulhoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ComoPlanoToolStripMenuItem, Me.ComoLineamentosToolStripMenuItem2})
        Me.DadosEstiloAzimuteMergulhoToolStripMenuItem.Name = "DadosEstiloAzimuteMergulhoToolStripMenuItem"
        resources.ApplyResources(Me.DadosEstiloAzimuteMergulhoToolStripMenuItem, "DadosEstiloAzimuteMergulhoToolStripMenuItem")
        '
        'ComoPlanoToolStripMenuItem
        '
        Me.ComoPlanoToolStripMenuItem.Name = "ComoPlanoToolStripMenuItem"
        resources.ApplyResources(Me.ComoPlanoToolStripMenuItem, "ComoPlanoToolStripMenuItem")
        '
        'ComoLineamentosToolStripMenuItem2
        '
        Me.ComoLineamentosToolStripMenuItem2.Name = "ComoLineamentosToolStripMenuItem2"
        resources.ApplyResources(Me.ComoLineamentosToolStripMenuItem2, "ComoLineamentosToolStripMenuItem2")
        '
        'DadosEstiloAzimuteTabMergulhoToolStripMenuItem
        '
        Me.DadosEstiloAzimuteTabMergulhoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ComoPlanosToolStripMenuItem2, Me.ComoLineamentosToolStripMenuItem3})
        Me.DadosEstiloAzimuteTabMergulhoToolStripMenuItem.Name = "DadosEstiloAzimuteTabMergulhoToolStripMenuItem"
        resources.ApplyResources(Me.DadosEstiloAzimuteTabMergulhoToolStripMenuItem, "DadosEstiloAzimuteTabMergulhoToolStripMenuItem")
        '
        'ComoPlanosToolStripMenuItem2
        '
        Me.ComoPlanosToolStripMenuItem2.Name = "ComoPlanosToolStripMenuItem2"
        resources.ApplyResources(Me.ComoPlanosToolStripMenuItem2, "ComoPlanosToolStripMenuItem2")
        '
        'ComoLineamentosToolStripMenuItem3
        '
        Me.ComoLineamentosToolStripMenuItem3.Name = "ComoLineamentosToolStripMenuItem3"
        resources.ApplyResources(Me.ComoLineamentosToolStripMenuItem3, "ComoLineamentosToolStripMenuItem3")
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        resources.ApplyResources(Me.ToolStripSeparator17, "ToolStripSeparator17")
        '
        'ArthaudEAngelierToolStripMenuItem
        '
        Me.ArthaudEAngelierToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DadosSeparadosPorVírgulaToolStripMenuItem, Me.DadosSeparadosPorPontoEVírgulaToolStripMenuItem, Me.DadosSeparadosPorTabToolStripMenuItem, Me.DadosSeparadosPorEspaçoÚnicoToolStripMenuItem})
        Me.ArthaudEAngelierToolStripMenuItem.Name = "ArthaudEAngelierToolStripMenuItem"
        resources.ApplyResources(Me.ArthaudEAngelierToolStripMenuItem, "ArthaudEAngelierToolStripMenuItem")
        '
        'DadosSeparadosPorVírgulaToolStripMenuItem
        '
        Me.DadosSeparadosPorVírgulaToolStripMenuItem.Name = "DadosSeparadosPorVírgulaToolStripMenuItem"
        resources.ApplyResources(Me.DadosSeparadosPorVírgulaToolStripMenuItem, "DadosSeparadosPorVírgulaToolStripMenuItem")
        '
        'DadosSeparadosPorPontoEVírgulaToolStripMenuItem
        '
        Me.DadosSeparadosPorPontoEVírgulaToolStripMenuItem.Name = "DadosSeparadosPorPontoEVírgulaToolStripMenuItem"
        resources.ApplyResources(Me.DadosSeparadosPorPontoEVírgulaToolStripMenuItem, "DadosSeparadosPorPontoEVírgulaToolStripMenuItem")
        '
        'DadosSeparadosPorTabToolStripMenuItem
        '
        Me.DadosSeparadosPorTabToolStripMenuItem.Name = "DadosSeparadosPorTabToolStripMenuItem"
        resources.ApplyResources(Me.DadosSeparadosPorTabToolStripMenuItem, "DadosSeparadosPorTabToolStripMenuItem")
        '
        'DadosSeparadosPorEspaçoÚnicoToolStripMenuItem
        '
        Me.DadosSeparadosPorEspaçoÚnicoToolStripMenuItem.Name = "DadosSeparadosPorEspaçoÚnicoToolStripMenuItem"
        resources.ApplyResources(Me.DadosSeparadosPorEspaçoÚnicoToolStripMenuItem, "DadosSeparadosPorEspaçoÚnicoToolStripMenuItem")
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        resources.ApplyResources(Me.ToolStripSeparator18, "ToolStripSeparator18")
        '
        'DadosDoStereonetToolStripMenuItem
        '
        Me.DadosDoStereonetToolStripMenuItem.Name = "DadosDoStereonetToolStripMenuItem"
        resources.ApplyResources(Me.DadosDoStereonetToolStripMenuItem, "DadosDoStereonetToolStripMenuItem")
        '
        'DadosDoRocsoftwareDipsToolStripMenuItem
        '
        Me.DadosDoRocsoftwareDipsToolStripMenuItem.Name = "DadosDoRocsoftwareDipsToolStripMenuItem"
        resources.ApplyResources(Me.DadosDoRocsoftwareDipsToolStripMenuItem, "DadosDoRocsoftwareDipsToolStripMenuItem")
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuazimerv2, Me.mnuazimerpv2, Me.DadosEstiloAzimuteMergulhoToolStripMenuItem1, Me.DadosEstiloAzimuteTabMergulhoToolStripMenuItem1, Me.ToolStripSeparator19, Me.ArthaudEAngelierToolStripMenuItem1, Me.ToolStripSeparator20, Me.DadosDoStereonetToolStripMenuItem1, Me.DadosDoRocsoftwareDipsToolStripMenuItem1})
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        '
        'mnuazimerv2
        '
        Me.mnuazimerv2.Name = "mnuazimerv2"
        resources.ApplyResources(Me.mnuazimerv2, "mnuazimerv2")
        '
        'mnuazimerpv2
        '
        Me.mnuazimerpv2.Name = "mnuazimerpv2"
        resources.ApplyResources(Me.mnuazimerpv2, "mnuazimerpv2")
        '
        'DadosEstiloAzimuteMergulhoToolStripMenuItem1
        '
        Me.DadosEstiloAzimuteMergulhoToolStripMenuItem1.Name = "DadosEstiloAzimuteMergulhoToolStripMenuItem1"
        resources.ApplyResources(Me.DadosEstiloAzimuteMergulhoToolStripMenuItem1, "DadosEstiloAzimuteMergulhoToolStripMenuItem1")
        '
        'DadosEstiloAzimuteTabMergulhoToolStripMenuItem1
        '
        Me.DadosEstiloAzimuteTabMergulhoToolStripMenuItem1.Name = "DadosEstiloAzimuteTabMergulhoToolStripMenuItem1"
        resources.ApplyResources(Me.DadosEstiloAzimuteTabMergulhoToolStripMenuItem1, "DadosEstiloAzimuteTabMergulhoToolStripMenuItem1")
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        resources.ApplyResources(Me.ToolStripSeparator19, "ToolStripSeparator19")
        '
        'ArthaudEAngelierToolStripMenuItem1
        '
        Me.ArthaudEAngelierToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DadosSeparadosPorVírgulaToolStripMenuItem1, Me.DadosSeparadosPorPontoEVírgulaToolStripMenuItem1, Me.DadosSeparadosPorTabToolStripMenuItem1, Me.DadosSeparadosPorEspaçoÚnicoToolStripMenuItem1})
        Me.ArthaudEAngelierToolStripMenuItem1.Name = "ArthaudEAngelierToolStripMenuItem1"
        resources.ApplyResources(Me.ArthaudEAngelierToolStripMenuItem1, "ArthaudEAngelierToolStripMenuItem1")
        '
        'DadosSeparadosPorVírgulaToolStripMenuItem1
        '
        Me.DadosSeparadosPorVírgulaToolStripMenuItem1.Name = "DadosSeparadosPorVírgulaToolStripMenuItem1"
        resources.ApplyResources(Me.DadosSeparadosPorVírgulaToolStripMenuItem1, "DadosSeparadosPorVírgulaToolStripMenuItem1")
        '
        'DadosSeparadosPorPontoEVírgulaToolStripMenuItem1
        '
        Me.DadosSeparadosPorPontoEVírgulaToolStripMenuItem1.Name = "DadosSeparadosPorPontoEVírgulaToolStripMenuItem1"
        resources.ApplyResources(Me.DadosSeparadosPorPontoEVírgulaToolStripMenuItem1, "DadosSeparadosPorPontoEVírgulaToolStripMenuItem1")
        '
        'DadosSeparadosPorTabToolStripMenuItem1
        '
        Me.DadosSeparadosPorTabToolStripMenuItem1.Name = "DadosSeparadosPorTabToolStripMenuItem1"
        resources.ApplyResources(Me.DadosSeparadosPorTabToolStripMenuItem1, "DadosSeparadosPorTabToolStripMenuItem1")
        '
        'DadosSeparadosPorEspaçoÚnicoToolStripMenuItem1
        '
        Me.DadosSeparadosPorEspaçoÚnicoToolStripMenuItem1.Name = "DadosSeparadosPorEspaçoÚnicoToolStripMenuItem1"
        resources.ApplyResources(Me.DadosSeparadosPorEspaçoÚnicoToolStripMenuItem1, "DadosSeparadosPorEspaçoÚnicoToolStripMenuItem1")
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        resources.ApplyResources(Me.ToolStripSeparator20, "ToolStripSeparator20")
        '
        'DadosDoStereonetToolStripMenuItem1
        '
        Me.DadosDoStereonetToolStripMenuItem1.Name = "DadosDoStereonetToolStripMenuItem1"
        resources.ApplyResources(Me.DadosDoStereonetToolStripMenuItem1, "DadosDoStereonetToolStripMenuItem1")
        '
        'DadosDoRocsoftwareDipsToolStripMenuItem1
        '
        Me.DadosDoRocsoftwareDipsToolStripMenuItem1.Name = "DadosDoRocsoftwareDipsToolStripMenuItem1"
        resources.ApplyResources(Me.DadosDoRocsoftwareDipsToolStripMenuItem1, "DadosDoRocsoftwareDipsToolStripMenuItem1")
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'mnuFechar
        '
        resources.ApplyResources(Me.mnuFechar, "mnuFechar")
        Me.mnuFechar.Name = "mnuFechar"
        '
        'mnuSair
        '
        Me.mnuSair.Name = "mnuSair"
        resources.ApplyResources(Me.mnuSair, "mnuSair")
        '
        'FerramentasToolStripMenuItem
        '
        Me.FerramentasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditarLayout, Me.mnuSalvarDiagrama, Me.ToolStripSeparator8, Me.mnufrminserir, Me.mnuConversor, Me.RotacionarToolStripMenuItem, Me.ToolStripSeparator13, Me.MétDeArthaudEAngelierToolStripMenuItem})
        Me.FerramentasToolStripMenuItem.Name = "FerramentasToolStripMenuItem"
        resources.ApplyResources(Me.FerramentasToolStripMenuItem, "FerramentasToolStripMenuItem")
        '
        'mnuEditarLayout
        '
        resources.ApplyResources(Me.mnuEditarLayout, "mnuEditarLayout")
        Me.mnuEditarLayout.Name = "mnuEditarLayout"
        '
        'mnuSalvarDiagrama
        '
        resources.ApplyResources(Me.mnuSalvarDiagrama, "mnuSalvarDiagrama")
        Me.mnuSalvarDiagrama.Name = "mnuSalvarDiagrama"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        resources.ApplyResources(Me.ToolStripSeparator8, "ToolStripSeparator8")
        '
        'mnufrminserir
        '
        resources.ApplyResources(Me.mnufrminserir, "mnufrminserir")
        Me.mnufrminserir.Name = "mnufrminserir"
        '
        'mnuConversor
        '
        Me.mnuConversor.Name = "mnuConversor"
        resources.ApplyResources(Me.mnuConversor, "mnuConversor")
        '
        'RotacionarToolStripMenuItem
        '
        Me.RotacionarToolStripMenuItem.Name = "RotacionarToolStripMenuItem"
        resources.ApplyResources(Me.RotacionarToolStripMenuItem, "RotacionarToolStripMenuItem")
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        resources.ApplyResources(Me.ToolStripSeparator13, "ToolStripSeparator13")
        '
        'MétDeArthaudEAngelierToolStripMenuItem
        '
        resources.ApplyResources(Me.MétDeArthaudEAngelierToolStripMenuItem, "MétDeArthaudEAngelierToolStripMenuItem")
        Me.MétDeArthaudEAngelierToolStripMenuItem.Name = "MétDeArthaudEAngelierToolStripMenuItem"
        '
        'ExibirToolStripMenuItem
        '
        Me.ExibirToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDiagrama, Me.mnudados, Me.ToolStripSeparator6, Me.BarrasDeFerramentasToolStripMenuItem})
        Me.ExibirToolStripMenuItem.Name = "ExibirToolStripMenuItem"
        resources.ApplyResources(Me.ExibirToolStripMenuItem, "ExibirToolStripMenuItem")
        '
        'mnuDiagrama
        '
        Me.mnuDiagrama.CheckOnClick = True
        Me.mnuDiagrama.Name = "mnuDiagrama"
        resources.ApplyResources(Me.mnuDiagrama, "mnuDiagrama")
        '
        'mnudados
        '
        Me.mnudados.CheckOnClick = True
        Me.mnudados.Name = "mnudados"
        resources.ApplyResources(Me.mnudados, "mnudados")
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        '
        'BarrasDeFerramentasToolStripMenuItem
        '
        Me.BarrasDeFerramentasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrincipalToolStripMenuItem, Me.mnutbinserir})
        Me.BarrasDeFerramentasToolStripMenuItem.Name = "BarrasDeFerramentasToolStripMenuItem"
        resources.ApplyResources(Me.BarrasDeFerramentasToolStripMenuItem, "BarrasDeFerramentasToolStripMenuItem")
        '
        'PrincipalToolStripMenuItem
        '
        Me.PrincipalToolStripMenuItem.Checked = True
        Me.PrincipalToolStripMenuItem.CheckOnClick = True
        Me.PrincipalToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.PrincipalToolStripMenuItem.Name = "PrincipalToolStripMenuItem"
        resources.ApplyResources(Me.PrincipalToolStripMenuItem, "PrincipalToolStripMenuItem")
        '
        'mnutbinserir
        '
        Me.mnutbinserir.Checked = True
        Me.mnutbinserir.CheckOnClick = True
        Me.mnutbinserir.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnutbinserir.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mnutbinserir.Name = "mnutbinserir"
        resources.ApplyResources(Me.mnutbinserir, "mnutbinserir")
        '
        'DiagramaToolStripMenuItem
        '
        Me.DiagramaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSchmidt, Me.mnuTangente})
        Me.DiagramaToolStripMenuItem.Name = "DiagramaToolStripMenuItem"
        resources.ApplyResources(Me.DiagramaToolStripMenuItem, "DiagramaToolStripMenuItem")
        '
        'mnuSchmidt
        '
        Me.mnuSchmidt.Checked = True
        Me.mnuSchmidt.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.mnuSchmidt, "mnuSchmidt")
        Me.mnuSchmidt.Name = "mnuSchmidt"
        '
        'mnuTangente
        '
        resources.ApplyResources(Me.mnuTangente, "mnuTangente")
        Me.mnuTangente.Name = "mnuTangente"
        '
        'tsIdioma
        '
        Me.tsIdioma.Name = "tsIdioma"
        resources.ApplyResources(Me.tsIdioma, "tsIdioma")
        '
        'SobreToolStripMenuItem
        '
        Me.SobreToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3, Me.AtualizaçõesToolStripMenuItem, Me.ToolStripSeparator11, Me.SobreToolStripMenuItem1})
        Me.SobreToolStripMenuItem.Name = "SobreToolStripMenuItem"
        resources.ApplyResources(Me.SobreToolStripMenuItem, "SobreToolStripMenuItem")
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        '
        'AtualizaçõesToolStripMenuItem
        '
        resources.ApplyResources(Me.AtualizaçõesToolStripMenuItem, "AtualizaçõesToolStripMenuItem")
        Me.AtualizaçõesToolStripMenuItem.Name = "AtualizaçõesToolStripMenuItem"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        resources.ApplyResources(Me.ToolStripSeparator11, "ToolStripSeparator11")
        '
        'SobreToolStripMenuItem1
        '
        Me.SobreToolStripMenuItem1.Name = "SobreToolStripMenuItem1"
        resources.ApplyResources(Me.SobreToolStripMenuItem1, "SobreToolStripMenuItem1")
        '
        'ToolStrip2
        '
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.txtazi, Me.ToolStripSeparator3, Me.ToolStripLabel2, Me.txtmergulho, Me.ToolStripSeparator9, Me.ToolStripLabel3, Me.txttipo, Me.ToolStripSeparator10, Me.ToolStripLabel4, Me.txtcor, Me.ToolStripSeparator14, Me.ToolStripLabel5, Me.txtazilin, Me.ToolStripSeparator15, Me.ToolStripLabel6, Me.txtmerlin, Me.ToolStripSeparator16, Me.ToolStripLabel7, Me.txttipolin, Me.ToolStripSeparator21, Me.mnuinserir})
        Me.ToolStrip2.Name = "ToolStrip2"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        '
        'txtazi
        '
        Me.txtazi.ForeColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.txtazi, "txtazi")
        Me.txtazi.Name = "txtazi"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        resources.ApplyResources(Me.ToolStripLabel2, "ToolStripLabel2")
        '
        'txtmergulho
        '
        Me.txtmergulho.ForeColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.txtmergulho, "txtmergulho")
        Me.txtmergulho.Name = "txtmergulho"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        resources.ApplyResources(Me.ToolStripSeparator9, "ToolStripSeparator9")
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        resources.ApplyResources(Me.ToolStripLabel3, "ToolStripLabel3")
        '
        'txttipo
        '
        Me.txttipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txttipo.Name = "txttipo"
        resources.ApplyResources(Me.txttipo, "txttipo")
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        resources.ApplyResources(Me.ToolStripSeparator10, "ToolStripSeparator10")
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        resources.ApplyResources(Me.ToolStripLabel4, "ToolStripLabel4")
        '
        'txtcor
        '
        Me.txtcor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtcor.Name = "txtcor"
        resources.ApplyResources(Me.txtcor, "txtcor")
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        resources.ApplyResources(Me.ToolStripSeparator14, "ToolStripSeparator14")
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        resources.ApplyResources(Me.ToolStripLabel5, "ToolStripLabel5")
        '
        'txtazilin
        '
        Me.txtazilin.ForeColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.txtazilin, "txtazilin")
        Me.txtazilin.Name = "txtazilin"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        resources.ApplyResources(Me.ToolStripSeparator15, "ToolStripSeparator15")
        '
        'ToolStripLabel6
        '
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        resources.ApplyResources(Me.ToolStripLabel6, "ToolStripLabel6")
        '
        'txtmerlin
        '
        Me.txtmerlin.ForeColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.txtmerlin, "txtmerlin")
        Me.txtmerlin.Name = "txtmerlin"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        resources.ApplyResources(Me.ToolStripSeparator16, "ToolStripSeparator16")
        '
        'ToolStripLabel7
        '
        Me.ToolStripLabel7.Name = "ToolStripLabel7"
        resources.ApplyResources(Me.ToolStripLabel7, "ToolStripLabel7")
        '
        'txttipolin
        '
        Me.txttipolin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txttipolin.Name = "txttipolin"
        resources.ApplyResources(Me.txttipolin, "txttipolin")
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        resources.ApplyResources(Me.ToolStripSeparator21, "ToolStripSeparator21")
        '
        'mnuinserir
        '
        Me.mnuinserir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.mnuinserir, "mnuinserir")
        Me.mnuinserir.Name = "mnuinserir"
        '
        'Barra_lateral
        '
        Me.Barra_lateral.BottomToolStripPanelVisible = False
        '
        'Barra_lateral.ContentPanel
        '
        Me.Barra_lateral.ContentPanel.Controls.Add(Me.ToolStrip1)
        resources.ApplyResources(Me.Barra_lateral.ContentPanel, "Barra_lateral.ContentPanel")
        resources.ApplyResources(Me.Barra_lateral, "Barra_lateral")
        Me.Barra_lateral.LeftToolStripPanelVisible = False
        Me.Barra_lateral.Name = "Barra_lateral"
        Me.Barra_lateral.RightToolStripPanelVisible = False
        Me.Barra_lateral.TopToolStripPanelVisible = False
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbNovo, Me.tbAbrir, Me.tbSalvar, Me.ToolStripSeparator1, Me.tbPolos, Me.tbLineacoes, Me.tbCiclogramas, Me.tbRoseta, Me.tbEstatistica, Me.ToolStripSeparator2, Me.tbInserir, Me.tbApagar})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'tbNovo
        '
        Me.tbNovo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tbNovo, "tbNovo")
        Me.tbNovo.Name = "tbNovo"
        '
        'tbAbrir
        '
        Me.tbAbrir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tbAbrir, "tbAbrir")
        Me.tbAbrir.Name = "tbAbrir"
        '
        'tbSalvar
        '
        Me.tbSalvar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tbSalvar, "tbSalvar")
        Me.tbSalvar.Name = "tbSalvar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'tbPolos
        '
        Me.tbPolos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tbPolos, "tbPolos")
        Me.tbPolos.Name = "tbPolos"
        '
        'tbLineacoes
        '
        Me.tbLineacoes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tbLineacoes, "tbLineacoes")
        Me.tbLineacoes.Name = "tbLineacoes"
        '
        'tbCiclogramas
        '
        Me.tbCiclogramas.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tbCiclogramas, "tbCiclogramas")
        Me.tbCiclogramas.Name = "tbCiclogramas"
        '
        'tbRoseta
        '
        Me.tbRoseta.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tbRoseta, "tbRoseta")
        Me.tbRoseta.Name = "tbRoseta"
        '
        'tbEstatistica
        '
        Me.tbEstatistica.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tbEstatistica, "tbEstatistica")
        Me.tbEstatistica.Name = "tbEstatistica"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'tbInserir
        '
        Me.tbInserir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tbInserir, "tbInserir")
        Me.tbInserir.Name = "tbInserir"
        '
        'tbApagar
        '
        Me.tbApagar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tbApagar, "tbApagar")
        Me.tbApagar.Name = "tbApagar"
        '
        'Abrirdlg
        '
        resources.ApplyResources(Me.Abrirdlg, "Abrirdlg")
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripProgressBar1, Me.ToolStripStatusLabel1})
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        resources.ApplyResources(Me.ToolStripProgressBar1, "ToolStripProgressBar1")
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        resources.ApplyResources(Me.ToolStripStatusLabel1, "ToolStripStatusLabel1")
        '
        'Salvardlg
        '
        resources.ApplyResources(Me.Salvardlg, "Salvardlg")
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'Geral
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Barra_lateral)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.tbCont)
        Me.IsMdiContainer = True
        Me.Name = "Geral"
        Me.tbCont.TopToolStripPanel.ResumeLayout(False)
        Me.tbCont.TopToolStripPanel.PerformLayout()
        Me.tbCont.ResumeLayout(False)
        Me.tbCont.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Barra_lateral.ContentPanel.ResumeLayout(False)
        Me.Barra_lateral.ContentPanel.PerformLayout()
        Me.Barra_lateral.ResumeLayout(False)
        Me.Barra_lateral.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
