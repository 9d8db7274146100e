<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ArthAng
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ArthAng))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tsLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.txtazi = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsLabel3 = New System.Windows.Forms.ToolStripLabel
        Me.txtmer = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.txtazilin = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.tsLabel5 = New System.Windows.Forms.ToolStripLabel
        Me.txtmerlin = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.tsLabel6 = New System.Windows.Forms.ToolStripLabel
        Me.tsComboBox1 = New System.Windows.Forms.ToolStripComboBox
        Me.tsButton1 = New System.Windows.Forms.ToolStripButton
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cort3 = New System.Windows.Forms.Button
        Me.cort2 = New System.Windows.Forms.Button
        Me.cort1 = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.itensTodos = New System.Windows.Forms.RadioButton
        Me.itenssel = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.btnAngelier = New System.Windows.Forms.Button
        Me.btnArthaud = New System.Windows.Forms.Button
        Me.ColorDialog2 = New System.Windows.Forms.ColorDialog
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsLabel1, Me.ToolStripSeparator1, Me.tsLabel2, Me.txtazi, Me.ToolStripSeparator2, Me.tsLabel3, Me.txtmer, Me.ToolStripSeparator3, Me.tsLabel4, Me.txtazilin, Me.ToolStripSeparator4, Me.tsLabel5, Me.txtmerlin, Me.ToolStripSeparator5, Me.tsLabel6, Me.tsComboBox1, Me.tsButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(671, 25)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsLabel1
        '
        Me.tsLabel1.Name = "tsLabel1"
        Me.tsLabel1.Size = New System.Drawing.Size(86, 22)
        Me.tsLabel1.Text = "Inserir Atitudes"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsLabel2
        '
        Me.tsLabel2.Name = "tsLabel2"
        Me.tsLabel2.Size = New System.Drawing.Size(51, 22)
        Me.tsLabel2.Text = "Azimute"
        '
        'txtazi
        '
        Me.txtazi.ForeColor = System.Drawing.Color.Silver
        Me.txtazi.MaxLength = 3
        Me.txtazi.Name = "txtazi"
        Me.txtazi.Size = New System.Drawing.Size(30, 25)
        Me.txtazi.Text = "---"
        Me.txtazi.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tsLabel3
        '
        Me.tsLabel3.Name = "tsLabel3"
        Me.tsLabel3.Size = New System.Drawing.Size(59, 22)
        Me.tsLabel3.Text = "Mergulho"
        '
        'txtmer
        '
        Me.txtmer.ForeColor = System.Drawing.Color.Silver
        Me.txtmer.MaxLength = 2
        Me.txtmer.Name = "txtmer"
        Me.txtmer.Size = New System.Drawing.Size(30, 25)
        Me.txtmer.Text = "--"
        Me.txtmer.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'tsLabel4
        '
        Me.tsLabel4.Name = "tsLabel4"
        Me.tsLabel4.Size = New System.Drawing.Size(56, 22)
        Me.tsLabel4.Text = "Azi. (Lin.)"
        '
        'txtazilin
        '
        Me.txtazilin.ForeColor = System.Drawing.Color.Silver
        Me.txtazilin.Name = "txtazilin"
        Me.txtazilin.Size = New System.Drawing.Size(30, 25)
        Me.txtazilin.Text = "---"
        Me.txtazilin.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'tsLabel5
        '
        Me.tsLabel5.Name = "tsLabel5"
        Me.tsLabel5.Size = New System.Drawing.Size(61, 22)
        Me.tsLabel5.Text = "Mer. (Lin.)"
        '
        'txtmerlin
        '
        Me.txtmerlin.ForeColor = System.Drawing.Color.Silver
        Me.txtmerlin.MaxLength = 2
        Me.txtmerlin.Name = "txtmerlin"
        Me.txtmerlin.Size = New System.Drawing.Size(30, 25)
        Me.txtmerlin.Text = "--"
        Me.txtmerlin.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'tsLabel6
        '
        Me.tsLabel6.Name = "tsLabel6"
        Me.tsLabel6.Size = New System.Drawing.Size(31, 22)
        Me.tsLabel6.Text = "Tipo"
        '
        'tsComboBox1
        '
        Me.tsComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tsComboBox1.Name = "tsComboBox1"
        Me.tsComboBox1.Size = New System.Drawing.Size(100, 25)
        '
        'tsButton1
        '
        Me.tsButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsButton1.Enabled = False
        Me.tsButton1.Image = CType(resources.GetObject("tsButton1.Image"), System.Drawing.Image)
        Me.tsButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsButton1.Name = "tsButton1"
        Me.tsButton1.Size = New System.Drawing.Size(23, 22)
        Me.tsButton1.Text = "ToolStripButton1"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.AcceptsTab = True
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RichTextBox1.Location = New System.Drawing.Point(0, 28)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.RichTextBox1.Size = New System.Drawing.Size(306, 369)
        Me.RichTextBox1.TabIndex = 3
        Me.RichTextBox1.Text = resources.GetString("RichTextBox1.Text")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cort3)
        Me.GroupBox1.Controls.Add(Me.cort2)
        Me.GroupBox1.Controls.Add(Me.cort1)
        Me.GroupBox1.Location = New System.Drawing.Point(493, 28)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(178, 100)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Cores"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(102, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 23)
        Me.Label3.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Gold
        Me.Label2.Location = New System.Drawing.Point(102, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 23)
        Me.Label2.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(102, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 23)
        Me.Label1.TabIndex = 3
        '
        'cort3
        '
        Me.cort3.Location = New System.Drawing.Point(21, 72)
        Me.cort3.Name = "cort3"
        Me.cort3.Size = New System.Drawing.Size(75, 23)
        Me.cort3.TabIndex = 2
        Me.cort3.Text = "Cor para t3"
        Me.cort3.UseVisualStyleBackColor = True
        '
        'cort2
        '
        Me.cort2.Location = New System.Drawing.Point(21, 43)
        Me.cort2.Name = "cort2"
        Me.cort2.Size = New System.Drawing.Size(75, 23)
        Me.cort2.TabIndex = 1
        Me.cort2.Text = "Cor para t2"
        Me.cort2.UseVisualStyleBackColor = True
        '
        'cort1
        '
        Me.cort1.Location = New System.Drawing.Point(21, 14)
        Me.cort1.Name = "cort1"
        Me.cort1.Size = New System.Drawing.Size(75, 23)
        Me.cort1.TabIndex = 0
        Me.cort1.Text = "Cor para t1"
        Me.cort1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.PictureBox1)
        Me.GroupBox2.Controls.Add(Me.itensTodos)
        Me.GroupBox2.Controls.Add(Me.itenssel)
        Me.GroupBox2.Location = New System.Drawing.Point(312, 28)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(178, 100)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Selecionar dados"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(6, 78)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 13
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'itensTodos
        '
        Me.itensTodos.Appearance = System.Windows.Forms.Appearance.Button
        Me.itensTodos.AutoSize = True
        Me.itensTodos.Checked = True
        Me.itensTodos.Location = New System.Drawing.Point(49, 58)
        Me.itensTodos.Name = "itensTodos"
        Me.itensTodos.Size = New System.Drawing.Size(86, 23)
        Me.itensTodos.TabIndex = 7
        Me.itensTodos.TabStop = True
        Me.itensTodos.Text = "Todos os itens"
        Me.itensTodos.UseVisualStyleBackColor = True
        '
        'itenssel
        '
        Me.itenssel.Appearance = System.Windows.Forms.Appearance.Button
        Me.itenssel.AutoSize = True
        Me.itenssel.Location = New System.Drawing.Point(38, 19)
        Me.itenssel.Name = "itenssel"
        Me.itenssel.Size = New System.Drawing.Size(105, 23)
        Me.itenssel.TabIndex = 6
        Me.itenssel.Text = "Itens selecionados"
        Me.itenssel.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Button5)
        Me.GroupBox3.Controls.Add(Me.Button4)
        Me.GroupBox3.Controls.Add(Me.btnAngelier)
        Me.GroupBox3.Controls.Add(Me.btnArthaud)
        Me.GroupBox3.Location = New System.Drawing.Point(312, 134)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(359, 118)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Opções"
        '
        'Button5
        '
        Me.Button5.Enabled = False
        Me.Button5.Location = New System.Drawing.Point(6, 78)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(347, 24)
        Me.Button5.TabIndex = 3
        Me.Button5.Text = "Desenhar polos das atitudes usadas pelo módulo"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Enabled = False
        Me.Button4.Location = New System.Drawing.Point(6, 48)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(347, 24)
        Me.Button4.TabIndex = 2
        Me.Button4.Text = "Desenhar ciclogramas das atitudes usadas pelo módulo"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'btnAngelier
        '
        Me.btnAngelier.Enabled = False
        Me.btnAngelier.Location = New System.Drawing.Point(181, 18)
        Me.btnAngelier.Name = "btnAngelier"
        Me.btnAngelier.Size = New System.Drawing.Size(172, 24)
        Me.btnAngelier.TabIndex = 1
        Me.btnAngelier.Text = "Método de Angelier"
        Me.btnAngelier.UseVisualStyleBackColor = True
        '
        'btnArthaud
        '
        Me.btnArthaud.Enabled = False
        Me.btnArthaud.Location = New System.Drawing.Point(6, 18)
        Me.btnArthaud.Name = "btnArthaud"
        Me.btnArthaud.Size = New System.Drawing.Size(172, 24)
        Me.btnArthaud.TabIndex = 0
        Me.btnArthaud.Text = "Método de Arthaud"
        Me.btnArthaud.UseVisualStyleBackColor = True
        '
        'ArthAng
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(671, 398)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ArthAng"
        Me.Text = "Ester 2.1 - Métodos de Arthaud, Angelier e Autovetores"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtazi As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtmer As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtazilin As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsLabel5 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtmerlin As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents itensTodos As System.Windows.Forms.RadioButton
    Friend WithEvents itenssel As System.Windows.Forms.RadioButton
    Friend WithEvents cort3 As System.Windows.Forms.Button
    Friend WithEvents cort2 As System.Windows.Forms.Button
    Friend WithEvents cort1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAngelier As System.Windows.Forms.Button
    Friend WithEvents btnArthaud As System.Windows.Forms.Button
    Friend WithEvents tsLabel6 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsComboBox1 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents ColorDialog2 As System.Windows.Forms.ColorDialog
End Class
