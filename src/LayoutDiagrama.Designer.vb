<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LayoutDiagrama
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LayoutDiagrama))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tsedicao = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnulaySalvar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsRetornareditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsSalvarImagem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsinserir = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsInserirDiagrama = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsLegenda = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsLegendaContEst = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsTexto = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsTextoArthAng = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsTextoContEst = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsTextoEmBranco = New System.Windows.Forms.ToolStripMenuItem()
        Me.tslayout = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsSalvarLayout = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsCarregarLayout = New System.Windows.Forms.ToolStripMenuItem()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.mnuTexto = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AlinhamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EsquerdaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CentroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DireitaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FonteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CorDaFonteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BordaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SimplesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SemBordaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CorDeFundoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TrazerParaAFrenteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApagarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImagem = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AtualizarImagemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TrazerParaAFrenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApagarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.text_tools = New System.Windows.Forms.ToolStrip()
        Me.format_left = New System.Windows.Forms.ToolStripButton()
        Me.format_center = New System.Windows.Forms.ToolStripButton()
        Me.format_right = New System.Windows.Forms.ToolStripButton()
        Me.format_justify = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.format_fonts = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripComboBox2 = New System.Windows.Forms.ToolStripComboBox()
        Me.format_size_up = New System.Windows.Forms.ToolStripButton()
        Me.format_size_down = New System.Windows.Forms.ToolStripButton()
        Me.format_bold = New System.Windows.Forms.ToolStripButton()
        Me.format_italic = New System.Windows.Forms.ToolStripButton()
        Me.format_underline = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.format_color = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuTexto.SuspendLayout()
        Me.mnuImagem.SuspendLayout()
        Me.text_tools.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsedicao, Me.tsinserir, Me.tslayout})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 514)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(713, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tsedicao
        '
        Me.tsedicao.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsedicao.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnulaySalvar, Me.tsRetornareditor, Me.ToolStripSeparator2, Me.tsSalvarImagem})
        Me.tsedicao.Image = CType(resources.GetObject("tsedicao.Image"), System.Drawing.Image)
        Me.tsedicao.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsedicao.Name = "tsedicao"
        Me.tsedicao.Size = New System.Drawing.Size(55, 20)
        Me.tsedicao.Text = "Edição"
        '
        'mnulaySalvar
        '
        Me.mnulaySalvar.Name = "mnulaySalvar"
        Me.mnulaySalvar.Size = New System.Drawing.Size(204, 22)
        Me.mnulaySalvar.Text = "Terminar edição"
        '
        'tsRetornareditor
        '
        Me.tsRetornareditor.Enabled = False
        Me.tsRetornareditor.Name = "tsRetornareditor"
        Me.tsRetornareditor.Size = New System.Drawing.Size(204, 22)
        Me.tsRetornareditor.Text = "Retornar ao modo editor"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(201, 6)
        '
        'tsSalvarImagem
        '
        Me.tsSalvarImagem.Enabled = False
        Me.tsSalvarImagem.Name = "tsSalvarImagem"
        Me.tsSalvarImagem.Size = New System.Drawing.Size(204, 22)
        Me.tsSalvarImagem.Text = "Salvar imagem"
        '
        'tsinserir
        '
        Me.tsinserir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsinserir.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsInserirDiagrama, Me.tsLegenda, Me.tsTexto})
        Me.tsinserir.Image = CType(resources.GetObject("tsinserir.Image"), System.Drawing.Image)
        Me.tsinserir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsinserir.Name = "tsinserir"
        Me.tsinserir.Size = New System.Drawing.Size(52, 20)
        Me.tsinserir.Text = "Inserir"
        '
        'tsInserirDiagrama
        '
        Me.tsInserirDiagrama.Name = "tsInserirDiagrama"
        Me.tsInserirDiagrama.Size = New System.Drawing.Size(152, 22)
        Me.tsInserirDiagrama.Text = "Diagrama"
        '
        'tsLegenda
        '
        Me.tsLegenda.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsLegendaContEst})
        Me.tsLegenda.Name = "tsLegenda"
        Me.tsLegenda.Size = New System.Drawing.Size(152, 22)
        Me.tsLegenda.Text = "Legenda"
        '
        'tsLegendaContEst
        '
        Me.tsLegendaContEst.Name = "tsLegendaContEst"
        Me.tsLegendaContEst.Size = New System.Drawing.Size(185, 22)
        Me.tsLegendaContEst.Text = "Contagem estatística"
        '
        'tsTexto
        '
        Me.tsTexto.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsTextoArthAng, Me.tsTextoContEst, Me.tsTextoEmBranco})
        Me.tsTexto.Name = "tsTexto"
        Me.tsTexto.Size = New System.Drawing.Size(152, 22)
        Me.tsTexto.Text = "Texto"
        '
        'tsTextoArthAng
        '
        Me.tsTextoArthAng.Name = "tsTextoArthAng"
        Me.tsTextoArthAng.Size = New System.Drawing.Size(185, 22)
        Me.tsTextoArthAng.Text = "Arthaud e Angelier"
        '
        'tsTextoContEst
        '
        Me.tsTextoContEst.Name = "tsTextoContEst"
        Me.tsTextoContEst.Size = New System.Drawing.Size(185, 22)
        Me.tsTextoContEst.Text = "Contagem estatística"
        '
        'tsTextoEmBranco
        '
        Me.tsTextoEmBranco.Name = "tsTextoEmBranco"
        Me.tsTextoEmBranco.Size = New System.Drawing.Size(185, 22)
        Me.tsTextoEmBranco.Text = "Em branco"
        '
        'tslayout
        '
        Me.tslayout.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tslayout.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsSalvarLayout, Me.tsCarregarLayout})
        Me.tslayout.Image = CType(resources.GetObject("tslayout.Image"), System.Drawing.Image)
        Me.tslayout.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tslayout.Name = "tslayout"
        Me.tslayout.Size = New System.Drawing.Size(56, 20)
        Me.tslayout.Text = "Layout"
        '
        'tsSalvarLayout
        '
        Me.tsSalvarLayout.Name = "tsSalvarLayout"
        Me.tsSalvarLayout.Size = New System.Drawing.Size(155, 22)
        Me.tsSalvarLayout.Text = "Salvar layout"
        '
        'tsCarregarLayout
        '
        Me.tsCarregarLayout.Name = "tsCarregarLayout"
        Me.tsCarregarLayout.Size = New System.Drawing.Size(155, 22)
        Me.tsCarregarLayout.Text = "Carregar layout"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(242, 131)
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'mnuTexto
        '
        Me.mnuTexto.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlinhamentoToolStripMenuItem, Me.FonteToolStripMenuItem, Me.CorDaFonteToolStripMenuItem, Me.BordaToolStripMenuItem, Me.CorDeFundoToolStripMenuItem, Me.ToolStripSeparator1, Me.TrazerParaAFrenteToolStripMenuItem1, Me.ApagarToolStripMenuItem1})
        Me.mnuTexto.Name = "mnuTexto"
        Me.mnuTexto.Size = New System.Drawing.Size(176, 164)
        '
        'AlinhamentoToolStripMenuItem
        '
        Me.AlinhamentoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EsquerdaToolStripMenuItem, Me.CentroToolStripMenuItem, Me.DireitaToolStripMenuItem})
        Me.AlinhamentoToolStripMenuItem.Name = "AlinhamentoToolStripMenuItem"
        Me.AlinhamentoToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.AlinhamentoToolStripMenuItem.Text = "Alinhamento"
        '
        'EsquerdaToolStripMenuItem
        '
        Me.EsquerdaToolStripMenuItem.Checked = True
        Me.EsquerdaToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.EsquerdaToolStripMenuItem.Name = "EsquerdaToolStripMenuItem"
        Me.EsquerdaToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.EsquerdaToolStripMenuItem.Text = "Esquerda"
        '
        'CentroToolStripMenuItem
        '
        Me.CentroToolStripMenuItem.Name = "CentroToolStripMenuItem"
        Me.CentroToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.CentroToolStripMenuItem.Text = "Centro"
        '
        'DireitaToolStripMenuItem
        '
        Me.DireitaToolStripMenuItem.Name = "DireitaToolStripMenuItem"
        Me.DireitaToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.DireitaToolStripMenuItem.Text = "Direita"
        '
        'FonteToolStripMenuItem
        '
        Me.FonteToolStripMenuItem.Name = "FonteToolStripMenuItem"
        Me.FonteToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.FonteToolStripMenuItem.Text = "Fonte..."
        '
        'CorDaFonteToolStripMenuItem
        '
        Me.CorDaFonteToolStripMenuItem.Name = "CorDaFonteToolStripMenuItem"
        Me.CorDaFonteToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.CorDaFonteToolStripMenuItem.Text = "Cor da fonte"
        '
        'BordaToolStripMenuItem
        '
        Me.BordaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SimplesToolStripMenuItem, Me.SemBordaToolStripMenuItem})
        Me.BordaToolStripMenuItem.Name = "BordaToolStripMenuItem"
        Me.BordaToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.BordaToolStripMenuItem.Text = "Borda"
        '
        'SimplesToolStripMenuItem
        '
        Me.SimplesToolStripMenuItem.Checked = True
        Me.SimplesToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SimplesToolStripMenuItem.Name = "SimplesToolStripMenuItem"
        Me.SimplesToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.SimplesToolStripMenuItem.Text = "Simples"
        '
        'SemBordaToolStripMenuItem
        '
        Me.SemBordaToolStripMenuItem.Name = "SemBordaToolStripMenuItem"
        Me.SemBordaToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.SemBordaToolStripMenuItem.Text = "Sem borda"
        '
        'CorDeFundoToolStripMenuItem
        '
        Me.CorDeFundoToolStripMenuItem.Name = "CorDeFundoToolStripMenuItem"
        Me.CorDeFundoToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.CorDeFundoToolStripMenuItem.Text = "Cor de fundo"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(172, 6)
        '
        'TrazerParaAFrenteToolStripMenuItem1
        '
        Me.TrazerParaAFrenteToolStripMenuItem1.Name = "TrazerParaAFrenteToolStripMenuItem1"
        Me.TrazerParaAFrenteToolStripMenuItem1.Size = New System.Drawing.Size(175, 22)
        Me.TrazerParaAFrenteToolStripMenuItem1.Text = "Trazer para a frente"
        '
        'ApagarToolStripMenuItem1
        '
        Me.ApagarToolStripMenuItem1.Name = "ApagarToolStripMenuItem1"
        Me.ApagarToolStripMenuItem1.Size = New System.Drawing.Size(175, 22)
        Me.ApagarToolStripMenuItem1.Text = "Apagar"
        '
        'mnuImagem
        '
        Me.mnuImagem.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AtualizarImagemToolStripMenuItem, Me.ToolStripSeparator3, Me.TrazerParaAFrenteToolStripMenuItem, Me.ApagarToolStripMenuItem})
        Me.mnuImagem.Name = "mnuImagem"
        Me.mnuImagem.Size = New System.Drawing.Size(176, 98)
        '
        'AtualizarImagemToolStripMenuItem
        '
        Me.AtualizarImagemToolStripMenuItem.Name = "AtualizarImagemToolStripMenuItem"
        Me.AtualizarImagemToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.AtualizarImagemToolStripMenuItem.Text = "Atualizar imagem"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(172, 6)
        '
        'TrazerParaAFrenteToolStripMenuItem
        '
        Me.TrazerParaAFrenteToolStripMenuItem.Name = "TrazerParaAFrenteToolStripMenuItem"
        Me.TrazerParaAFrenteToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.TrazerParaAFrenteToolStripMenuItem.Text = "Trazer para a frente"
        '
        'ApagarToolStripMenuItem
        '
        Me.ApagarToolStripMenuItem.Name = "ApagarToolStripMenuItem"
        Me.ApagarToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.ApagarToolStripMenuItem.Text = "Apagar"
        '
        'text_tools
        '
        Me.text_tools.AutoSize = False
        Me.text_tools.Dock = System.Windows.Forms.DockStyle.None
        Me.text_tools.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.format_left, Me.format_center, Me.format_right, Me.format_justify, Me.ToolStripSeparator4, Me.format_fonts, Me.ToolStripSeparator6, Me.ToolStripComboBox2, Me.format_size_up, Me.format_size_down, Me.format_bold, Me.format_italic, Me.format_underline, Me.ToolStripSeparator5, Me.format_color})
        Me.text_tools.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.text_tools.Location = New System.Drawing.Point(381, 9)
        Me.text_tools.Name = "text_tools"
        Me.text_tools.Size = New System.Drawing.Size(323, 53)
        Me.text_tools.TabIndex = 3
        Me.text_tools.Text = "ToolStrip1"
        '
        'format_left
        '
        Me.format_left.AutoSize = False
        Me.format_left.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.format_left.Image = CType(resources.GetObject("format_left.Image"), System.Drawing.Image)
        Me.format_left.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.format_left.Name = "format_left"
        Me.format_left.Size = New System.Drawing.Size(24, 22)
        Me.format_left.Text = "ToolStripButton1"
        '
        'format_center
        '
        Me.format_center.AutoSize = False
        Me.format_center.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.format_center.Image = CType(resources.GetObject("format_center.Image"), System.Drawing.Image)
        Me.format_center.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.format_center.Name = "format_center"
        Me.format_center.Size = New System.Drawing.Size(24, 22)
        Me.format_center.Text = "ToolStripButton2"
        '
        'format_right
        '
        Me.format_right.AutoSize = False
        Me.format_right.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.format_right.Image = CType(resources.GetObject("format_right.Image"), System.Drawing.Image)
        Me.format_right.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.format_right.Name = "format_right"
        Me.format_right.Size = New System.Drawing.Size(24, 22)
        Me.format_right.Text = "ToolStripButton3"
        '
        'format_justify
        '
        Me.format_justify.AutoSize = False
        Me.format_justify.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.format_justify.Image = CType(resources.GetObject("format_justify.Image"), System.Drawing.Image)
        Me.format_justify.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.format_justify.Name = "format_justify"
        Me.format_justify.Size = New System.Drawing.Size(24, 22)
        Me.format_justify.Text = "ToolStripButton6"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 23)
        '
        'format_fonts
        '
        Me.format_fonts.Name = "format_fonts"
        Me.format_fonts.Size = New System.Drawing.Size(121, 23)
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripComboBox2
        '
        Me.ToolStripComboBox2.AutoSize = False
        Me.ToolStripComboBox2.Items.AddRange(New Object() {"8", "9", "10", "11", "12", "13", "14", "16", "18", "20", "24", "26", "28", "30", "34", "36", "40"})
        Me.ToolStripComboBox2.Name = "ToolStripComboBox2"
        Me.ToolStripComboBox2.Size = New System.Drawing.Size(40, 23)
        Me.ToolStripComboBox2.Text = "9"
        '
        'format_size_up
        '
        Me.format_size_up.AutoSize = False
        Me.format_size_up.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.format_size_up.Image = CType(resources.GetObject("format_size_up.Image"), System.Drawing.Image)
        Me.format_size_up.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.format_size_up.Name = "format_size_up"
        Me.format_size_up.Size = New System.Drawing.Size(24, 22)
        Me.format_size_up.Text = "ToolStripButton4"
        '
        'format_size_down
        '
        Me.format_size_down.AutoSize = False
        Me.format_size_down.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.format_size_down.Image = CType(resources.GetObject("format_size_down.Image"), System.Drawing.Image)
        Me.format_size_down.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.format_size_down.Name = "format_size_down"
        Me.format_size_down.Size = New System.Drawing.Size(24, 22)
        Me.format_size_down.Text = "ToolStripButton5"
        '
        'format_bold
        '
        Me.format_bold.AutoSize = False
        Me.format_bold.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.format_bold.Image = CType(resources.GetObject("format_bold.Image"), System.Drawing.Image)
        Me.format_bold.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.format_bold.Name = "format_bold"
        Me.format_bold.Size = New System.Drawing.Size(24, 22)
        Me.format_bold.Text = "ToolStripButton1"
        '
        'format_italic
        '
        Me.format_italic.AutoSize = False
        Me.format_italic.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.format_italic.Image = CType(resources.GetObject("format_italic.Image"), System.Drawing.Image)
        Me.format_italic.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.format_italic.Name = "format_italic"
        Me.format_italic.Size = New System.Drawing.Size(24, 22)
        Me.format_italic.Text = "ToolStripButton2"
        '
        'format_underline
        '
        Me.format_underline.AutoSize = False
        Me.format_underline.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.format_underline.Image = CType(resources.GetObject("format_underline.Image"), System.Drawing.Image)
        Me.format_underline.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.format_underline.Name = "format_underline"
        Me.format_underline.Size = New System.Drawing.Size(24, 22)
        Me.format_underline.Text = "ToolStripButton3"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 23)
        '
        'format_color
        '
        Me.format_color.AutoSize = False
        Me.format_color.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.format_color.Image = CType(resources.GetObject("format_color.Image"), System.Drawing.Image)
        Me.format_color.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.format_color.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.format_color.Name = "format_color"
        Me.format_color.Size = New System.Drawing.Size(24, 22)
        Me.format_color.Text = "Cor"
        '
        'LayoutDiagrama
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(713, 536)
        Me.Controls.Add(Me.text_tools)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.PictureBox1)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(504, 400)
        Me.Name = "LayoutDiagrama"
        Me.Text = "Ester 2.1 - Layout"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuTexto.ResumeLayout(False)
        Me.mnuImagem.ResumeLayout(False)
        Me.text_tools.ResumeLayout(False)
        Me.text_tools.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tsedicao As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnulaySalvar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsinserir As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsInserirDiagrama As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents tsTexto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTexto As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuImagem As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AlinhamentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EsquerdaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CentroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DireitaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FonteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BordaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SimplesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SemBordaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CorDeFundoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApagarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents TrazerParaAFrenteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrazerParaAFrenteToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApagarToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsLegenda As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsRetornareditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsSalvarImagem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tslayout As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsCarregarLayout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsSalvarLayout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AtualizarImagemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CorDaFonteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents text_tools As System.Windows.Forms.ToolStrip
    Friend WithEvents format_left As System.Windows.Forms.ToolStripButton
    Friend WithEvents format_center As System.Windows.Forms.ToolStripButton
    Friend WithEvents format_right As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents format_fonts As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripComboBox2 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents format_size_up As System.Windows.Forms.ToolStripButton
    Friend WithEvents format_size_down As System.Windows.Forms.ToolStripButton
    Friend WithEvents format_justify As System.Windows.Forms.ToolStripButton
    Friend WithEvents format_bold As System.Windows.Forms.ToolStripButton
    Friend WithEvents format_italic As System.Windows.Forms.ToolStripButton
    Friend WithEvents format_underline As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents format_color As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsLegendaContEst As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsTextoArthAng As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsTextoContEst As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsTextoEmBranco As System.Windows.Forms.ToolStripMenuItem
End Class
