<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InserirDados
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InserirDados))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtDados = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(333, 377)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(84, 25)
        Me.Button1.TabIndex = 21
        Me.Button1.Text = "&Inserir"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtDados
        '
        Me.txtDados.Location = New System.Drawing.Point(1, 1)
        Me.txtDados.Multiline = True
        Me.txtDados.Name = "txtDados"
        Me.txtDados.Size = New System.Drawing.Size(421, 370)
        Me.txtDados.TabIndex = 22
        Me.txtDados.Text = resources.GetString("txtDados.Text")
        '
        'InserirDados
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(423, 408)
        Me.Controls.Add(Me.txtDados)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(240, 130)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(439, 447)
        Me.Name = "InserirDados"
        Me.Text = "Inserir Dados"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtDados As System.Windows.Forms.TextBox
End Class
