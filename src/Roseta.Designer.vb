<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Roseta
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
    'Ele pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Roseta))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtPasso = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.txtIntervalos = New System.Windows.Forms.TextBox
        Me.txtMaxIntervalo = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Button5 = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.btncoresq = New System.Windows.Forms.Button
        Me.lblcor = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lineamentos = New System.Windows.Forms.CheckBox
        Me.planos = New System.Windows.Forms.CheckBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.itenstodos = New System.Windows.Forms.RadioButton
        Me.itenssel = New System.Windows.Forms.RadioButton
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.roseta180 = New System.Windows.Forms.RadioButton
        Me.roseta360 = New System.Windows.Forms.RadioButton
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.roseta360)
        Me.GroupBox2.Controls.Add(Me.roseta180)
        Me.GroupBox2.Controls.Add(Me.txtPasso)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.PictureBox2)
        Me.GroupBox2.Controls.Add(Me.txtIntervalos)
        Me.GroupBox2.Controls.Add(Me.txtMaxIntervalo)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Button5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.btncoresq)
        Me.GroupBox2.Controls.Add(Me.lblcor)
        Me.GroupBox2.Location = New System.Drawing.Point(1, 110)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(165, 168)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Intervalos da roseta"
        '
        'txtPasso
        '
        Me.txtPasso.ForeColor = System.Drawing.Color.Silver
        Me.txtPasso.Location = New System.Drawing.Point(115, 62)
        Me.txtPasso.MaxLength = 3
        Me.txtPasso.Name = "txtPasso"
        Me.txtPasso.Size = New System.Drawing.Size(31, 20)
        Me.txtPasso.TabIndex = 17
        Me.txtPasso.Text = "10"
        Me.txtPasso.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(14, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 15)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Passo (em graus):"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(3, 148)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 15
        Me.PictureBox2.TabStop = False
        '
        'txtIntervalos
        '
        Me.txtIntervalos.ForeColor = System.Drawing.Color.Silver
        Me.txtIntervalos.Location = New System.Drawing.Point(115, 40)
        Me.txtIntervalos.MaxLength = 3
        Me.txtIntervalos.Name = "txtIntervalos"
        Me.txtIntervalos.Size = New System.Drawing.Size(31, 20)
        Me.txtIntervalos.TabIndex = 14
        Me.txtIntervalos.Text = "10"
        Me.txtIntervalos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMaxIntervalo
        '
        Me.txtMaxIntervalo.ForeColor = System.Drawing.Color.Silver
        Me.txtMaxIntervalo.Location = New System.Drawing.Point(115, 18)
        Me.txtMaxIntervalo.MaxLength = 3
        Me.txtMaxIntervalo.Name = "txtMaxIntervalo"
        Me.txtMaxIntervalo.Size = New System.Drawing.Size(31, 20)
        Me.txtMaxIntervalo.TabIndex = 13
        Me.txtMaxIntervalo.Text = "100"
        Me.txtMaxIntervalo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(14, 42)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(101, 15)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Intervalo (em %):"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(14, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 15)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Limite máximo:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(46, 140)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(77, 21)
        Me.Button5.TabIndex = 6
        Me.Button5.Text = "Gerar gráfico"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(33, 117)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(26, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Cor:"
        '
        'btncoresq
        '
        Me.btncoresq.Location = New System.Drawing.Point(110, 115)
        Me.btncoresq.Name = "btncoresq"
        Me.btncoresq.Size = New System.Drawing.Size(18, 17)
        Me.btncoresq.TabIndex = 7
        Me.btncoresq.UseVisualStyleBackColor = True
        '
        'lblcor
        '
        Me.lblcor.BackColor = System.Drawing.Color.SkyBlue
        Me.lblcor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblcor.ForeColor = System.Drawing.Color.LightSeaGreen
        Me.lblcor.Location = New System.Drawing.Point(59, 115)
        Me.lblcor.Name = "lblcor"
        Me.lblcor.Size = New System.Drawing.Size(47, 17)
        Me.lblcor.TabIndex = 6
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lineamentos)
        Me.GroupBox1.Controls.Add(Me.planos)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.itenstodos)
        Me.GroupBox1.Controls.Add(Me.itenssel)
        Me.GroupBox1.Location = New System.Drawing.Point(1, 1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(165, 103)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dados"
        '
        'lineamentos
        '
        Me.lineamentos.Appearance = System.Windows.Forms.Appearance.Button
        Me.lineamentos.AutoSize = True
        Me.lineamentos.Checked = True
        Me.lineamentos.CheckState = System.Windows.Forms.CheckState.Checked
        Me.lineamentos.Location = New System.Drawing.Point(71, 16)
        Me.lineamentos.Name = "lineamentos"
        Me.lineamentos.Size = New System.Drawing.Size(77, 23)
        Me.lineamentos.TabIndex = 14
        Me.lineamentos.Text = "Lineamentos"
        Me.lineamentos.UseVisualStyleBackColor = True
        '
        'planos
        '
        Me.planos.Appearance = System.Windows.Forms.Appearance.Button
        Me.planos.AutoSize = True
        Me.planos.Checked = True
        Me.planos.CheckState = System.Windows.Forms.CheckState.Checked
        Me.planos.Location = New System.Drawing.Point(16, 16)
        Me.planos.Name = "planos"
        Me.planos.Size = New System.Drawing.Size(49, 23)
        Me.planos.TabIndex = 0
        Me.planos.Text = "Planos"
        Me.planos.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(3, 84)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 13
        Me.PictureBox1.TabStop = False
        '
        'itenstodos
        '
        Me.itenstodos.Appearance = System.Windows.Forms.Appearance.Button
        Me.itenstodos.AutoSize = True
        Me.itenstodos.Checked = True
        Me.itenstodos.Location = New System.Drawing.Point(39, 72)
        Me.itenstodos.Name = "itenstodos"
        Me.itenstodos.Size = New System.Drawing.Size(86, 23)
        Me.itenstodos.TabIndex = 5
        Me.itenstodos.TabStop = True
        Me.itenstodos.Text = "Todos os itens"
        Me.itenstodos.UseVisualStyleBackColor = True
        '
        'itenssel
        '
        Me.itenssel.Appearance = System.Windows.Forms.Appearance.Button
        Me.itenssel.AutoSize = True
        Me.itenssel.Location = New System.Drawing.Point(29, 46)
        Me.itenssel.Name = "itenssel"
        Me.itenssel.Size = New System.Drawing.Size(105, 23)
        Me.itenssel.TabIndex = 4
        Me.itenssel.Text = "Itens selecionados"
        Me.itenssel.UseVisualStyleBackColor = True
        '
        'ColorDialog1
        '
        '
        'roseta180
        '
        Me.roseta180.Appearance = System.Windows.Forms.Appearance.Button
        Me.roseta180.AutoSize = True
        Me.roseta180.Location = New System.Drawing.Point(42, 85)
        Me.roseta180.Name = "roseta180"
        Me.roseta180.Size = New System.Drawing.Size(35, 23)
        Me.roseta180.TabIndex = 19
        Me.roseta180.Text = "180"
        Me.roseta180.UseVisualStyleBackColor = True
        '
        'roseta360
        '
        Me.roseta360.Appearance = System.Windows.Forms.Appearance.Button
        Me.roseta360.AutoSize = True
        Me.roseta360.Checked = True
        Me.roseta360.Location = New System.Drawing.Point(92, 86)
        Me.roseta360.Name = "roseta360"
        Me.roseta360.Size = New System.Drawing.Size(35, 23)
        Me.roseta360.TabIndex = 20
        Me.roseta360.TabStop = True
        Me.roseta360.Text = "360"
        Me.roseta360.UseVisualStyleBackColor = True
        '
        'Roseta
        '
        Me.AcceptButton = Me.Button5
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(167, 278)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(129, 617)
        Me.MaximizeBox = False
        Me.Name = "Roseta"
        Me.Text = "Roseta"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btncoresq As System.Windows.Forms.Button
    Friend WithEvents lblcor As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents itenstodos As System.Windows.Forms.RadioButton
    Friend WithEvents itenssel As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtMaxIntervalo As System.Windows.Forms.TextBox
    Friend WithEvents txtIntervalos As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents planos As System.Windows.Forms.CheckBox
    Friend WithEvents lineamentos As System.Windows.Forms.CheckBox
    Friend WithEvents txtPasso As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents roseta360 As System.Windows.Forms.RadioButton
    Friend WithEvents roseta180 As System.Windows.Forms.RadioButton
End Class
