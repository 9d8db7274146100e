<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dados
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique com o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dados))
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.Azim = New System.Windows.Forms.ColumnHeader
        Me.Merg = New System.Windows.Forms.ColumnHeader
        Me.Tipo = New System.Windows.Forms.ColumnHeader
        Me.Cor = New System.Windows.Forms.ColumnHeader
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ExcluirDadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AlterarvaloresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.txtAzi2 = New System.Windows.Forms.ToolStripTextBox
        Me.txtMer2 = New System.Windows.Forms.ToolStripTextBox
        Me.txtTipo2 = New System.Windows.Forms.ToolStripComboBox
        Me.txtCor2 = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.txtAzilin2 = New System.Windows.Forms.ToolStripTextBox
        Me.txtMerlin2 = New System.Windows.Forms.ToolStripTextBox
        Me.txtTipoLin2 = New System.Windows.Forms.ToolStripComboBox
        Me.AlterarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ConverterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RotacionarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Azim, Me.Merg, Me.Tipo, Me.Cor})
        Me.ListView1.Enabled = False
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(1, 2)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(503, 410)
        Me.ListView1.TabIndex = 4
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'Azim
        '
        Me.Azim.Text = "Azimute"
        Me.Azim.Width = 50
        '
        'Merg
        '
        Me.Merg.Text = "Mergulho"
        Me.Merg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Merg.Width = 58
        '
        'Tipo
        '
        Me.Tipo.Text = "Tipo"
        Me.Tipo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Tipo.Width = 58
        '
        'Cor
        '
        Me.Cor.Text = "Cor"
        Me.Cor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Cor.Width = 102
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExcluirDadoToolStripMenuItem, Me.AlterarvaloresToolStripMenuItem, Me.ToolStripSeparator1, Me.ConverterToolStripMenuItem, Me.RotacionarToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(152, 98)
        '
        'ExcluirDadoToolStripMenuItem
        '
        Me.ExcluirDadoToolStripMenuItem.Name = "ExcluirDadoToolStripMenuItem"
        Me.ExcluirDadoToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.ExcluirDadoToolStripMenuItem.Text = "Remover dado"
        '
        'AlterarvaloresToolStripMenuItem
        '
        Me.AlterarvaloresToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtAzi2, Me.txtMer2, Me.txtTipo2, Me.txtCor2, Me.ToolStripSeparator2, Me.txtAzilin2, Me.txtMerlin2, Me.txtTipoLin2, Me.AlterarToolStripMenuItem})
        Me.AlterarvaloresToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.AlterarvaloresToolStripMenuItem.Name = "AlterarvaloresToolStripMenuItem"
        Me.AlterarvaloresToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.AlterarvaloresToolStripMenuItem.Text = "Alterar valores"
        '
        'txtAzi2
        '
        Me.txtAzi2.ForeColor = System.Drawing.Color.Silver
        Me.txtAzi2.Name = "txtAzi2"
        Me.txtAzi2.Size = New System.Drawing.Size(100, 23)
        Me.txtAzi2.Text = "Azimute"
        '
        'txtMer2
        '
        Me.txtMer2.ForeColor = System.Drawing.Color.Silver
        Me.txtMer2.Name = "txtMer2"
        Me.txtMer2.Size = New System.Drawing.Size(100, 23)
        Me.txtMer2.Text = "Mergulho"
        '
        'txtTipo2
        '
        Me.txtTipo2.BackColor = System.Drawing.Color.White
        Me.txtTipo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo2.ForeColor = System.Drawing.Color.Silver
        Me.txtTipo2.Items.AddRange(New Object() {""})
        Me.txtTipo2.Name = "txtTipo2"
        Me.txtTipo2.Size = New System.Drawing.Size(121, 23)
        '
        'txtCor2
        '
        Me.txtCor2.BackColor = System.Drawing.Color.White
        Me.txtCor2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtCor2.ForeColor = System.Drawing.Color.Silver
        Me.txtCor2.Items.AddRange(New Object() {""})
        Me.txtCor2.Name = "txtCor2"
        Me.txtCor2.Size = New System.Drawing.Size(121, 23)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(178, 6)
        '
        'txtAzilin2
        '
        Me.txtAzilin2.ForeColor = System.Drawing.Color.Silver
        Me.txtAzilin2.Name = "txtAzilin2"
        Me.txtAzilin2.Size = New System.Drawing.Size(100, 23)
        Me.txtAzilin2.Text = "Azi. (Lin.) = ---"
        '
        'txtMerlin2
        '
        Me.txtMerlin2.ForeColor = System.Drawing.Color.Silver
        Me.txtMerlin2.Name = "txtMerlin2"
        Me.txtMerlin2.Size = New System.Drawing.Size(100, 23)
        Me.txtMerlin2.Text = "Mer. (Lin.) = --"
        '
        'txtTipoLin2
        '
        Me.txtTipoLin2.BackColor = System.Drawing.Color.White
        Me.txtTipoLin2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipoLin2.ForeColor = System.Drawing.Color.Silver
        Me.txtTipoLin2.Items.AddRange(New Object() {""})
        Me.txtTipoLin2.Name = "txtTipoLin2"
        Me.txtTipoLin2.Size = New System.Drawing.Size(121, 23)
        '
        'AlterarToolStripMenuItem
        '
        Me.AlterarToolStripMenuItem.Name = "AlterarToolStripMenuItem"
        Me.AlterarToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.AlterarToolStripMenuItem.Text = "Alterar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(148, 6)
        '
        'ConverterToolStripMenuItem
        '
        Me.ConverterToolStripMenuItem.Name = "ConverterToolStripMenuItem"
        Me.ConverterToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.ConverterToolStripMenuItem.Text = "Converter"
        '
        'RotacionarToolStripMenuItem
        '
        Me.RotacionarToolStripMenuItem.Name = "RotacionarToolStripMenuItem"
        Me.RotacionarToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.RotacionarToolStripMenuItem.Text = "Rotacionar"
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NewToolStripButton.Image = CType(resources.GetObject("NewToolStripButton.Image"), System.Drawing.Image)
        Me.NewToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.NewToolStripButton.Text = "&New"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(1, 392)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(40, 20)
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(487, 395)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 13
        Me.PictureBox2.TabStop = False
        '
        'Dados
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(505, 413)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.ListView1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(127, 315)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(521, 1000)
        Me.MinimumSize = New System.Drawing.Size(521, 200)
        Me.Name = "Dados"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Ester 2.1 - Dados"
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents Azim As System.Windows.Forms.ColumnHeader
    Friend WithEvents Merg As System.Windows.Forms.ColumnHeader
    Friend WithEvents Tipo As System.Windows.Forms.ColumnHeader
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ExcluirDadoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlterarvaloresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtAzi2 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents txtMer2 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents txtTipo2 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents txtCor2 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents AlterarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ConverterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RotacionarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtAzilin2 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents txtMerlin2 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents txtTipoLin2 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Cor As System.Windows.Forms.ColumnHeader
End Class
