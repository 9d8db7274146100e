' Main MDI window that hosts the program's child forms. On load it attaches and places the
' children, sizes the diagram window from R, fills the type, colour and lineation combo boxes from
' semicolon-separated Strings entries, sets the toolbar tooltips, and starts with the ativarbotoes
' group of commands disabled. Its menu handlers show or hide toolbars and the diagram and keep
' each menu item's check mark in step. Closing the window always saves the configuration first.
Partial Public Class Geral
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enables or disables one fixed group of commands spread over this form and the Dados,
    ''' Conversor, Rotacao and ArthAng forms, so they always change together. Load calls it with
    ''' False.
    ''' </summary>
    Public Sub ativarbotoes(ByVal opcao As Boolean)

        mnuSalvar.Enabled = opcao
        mnuSalvarcomo.Enabled = opcao
        mnuFechar.Enabled = opcao

        tbSalvar.Enabled = opcao
        tbPolos.Enabled = opcao
        tbCiclogramas.Enabled = opcao
        tbEstatistica.Enabled = opcao
        tbLineacoes.Enabled = opcao
        tbRoseta.Enabled = opcao
        tbInserir.Enabled = opcao
        tbApagar.Enabled = opcao
        ToolStripMenuItem2.Enabled = opcao

        mnufrminserir.Enabled = opcao
        Dados.ListView1.Enabled = opcao
        mnuinserir.Enabled = opcao

        ' These two set Checked rather than Enabled: True puts a check mark on the diagram and
        ' data menu items instead of unlocking them.
        mnuDiagrama.Checked = opcao
        mnudados.Checked = opcao
        mnuEditarLayout.Enabled = opcao


        mnuSalvarDiagrama.Enabled = opcao
        mnuSchmidt.Enabled = opcao
        mnuTangente.Enabled = opcao
        MétDeArthaudEAngelierToolStripMenuItem.Enabled = opcao

        Conversor.AdicionarOsDadosAoProjetoToolStripMenuItem.Enabled = opcao
        Rotacao.AdicionarOsDadosAoProjetoToolStripMenuItem.Enabled = opcao
        ArthAng.tsButton1.Enabled = opcao
        ArthAng.btnAngelier.Enabled = opcao
        ArthAng.btnArthaud.Enabled = opcao
        ArthAng.Button4.Enabled = opcao
        ArthAng.Button5.Enabled = opcao
        Conversor.AdicionarOsDadosAoProjetoToolStripMenuItem.Enabled = opcao
        ToolStrip2.Enabled = opcao
    End Sub


    Private Sub Geral_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' FormClosing runs for every close reason and is not cancelled here, so settings are saved
        ' each time the window closes.
        Call SalvarConfs()
    End Sub

    Public Sub Geral_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Attaching each child as an MDI child makes it open inside this window's client area when
        ' it is shown.
        Dados.MdiParent = Me
        Diagrama.MdiParent = Me
        Roseta.MdiParent = Me
        ControleEst.MdiParent = Me
        Conversor.MdiParent = Me
        InserirDados.MdiParent = Me
        About.MdiParent = Me
        LayoutDiagrama.MdiParent = Me
        ArthAng.MdiParent = Me

        ' Fixed starting positions in pixels, measured inside the MDI client area.
        Dados.Top = 5
        Dados.Left = 100
        ControleEst.Top = 200
        ControleEst.Left = 618
        Roseta.Top = 80
        Roseta.Left = 617
        InserirDados.Top = 200
        InserirDados.Left = 130
        Conversor.Top = 80
        Conversor.Left = 38
        Diagrama.Top = 5
        Diagrama.Left = 615
        LayoutDiagrama.Top = 5
        LayoutDiagrama.Left = 150
        ArthAng.Top = 200
        ArthAng.Left = 5

        ' The window's size is not set here: AbrirConfigs restores it before the first Load, and
        ' a language change reruns this Sub.

        With Diagrama
            ' The picture box is twice R plus a margin, and the form adds a little more for its
            ' frame. With R = 200 the form is 506 x 540 and the picture box is 500 x 512.
            .Width = 2 * R + 106
            .Height = 2 * R + 140
            .PictureBox1.Width = 2 * R + 100
            .PictureBox1.Height = 2 * R + 112
        End With

        ' A new ToolTip is built on each run of Load. ShowAlways lets tips appear even when this
        ' form is not the active one.
        tooltip = New ToolTip()
        tooltip.UseAnimation = True
        tooltip.UseFading = True
        tooltip.InitialDelay = 1000
        tooltip.AutomaticDelay = 30000
        tooltip.ReshowDelay = 0
        tooltip.AutoPopDelay = 30000
        tooltip.ShowAlways = True
        tooltip.Active = True

        Dados.Visible = False
        Diagrama.Visible = False

        'tipos de dados
        txttipo.Items.Clear()
        txtcor.Items.Clear()
        txttipolin.Items.Clear()
        ' Each list comes from one Strings entry split on ";". For example, "a;b;c" gives three
        ' items. Strings(1) feeds the type boxes, Strings(2) the colour boxes and Strings(0) the
        ' lineation boxes, including ArthAng's combo.
        txttipo.Items.AddRange(Split(Strings(1), ";"))
        txtcor.Items.AddRange(Split(Strings(2), ";"))
        txttipolin.Items.AddRange(Split(Strings(0), ";"))
        With Dados
            ' The lists are cleared before they are refilled, so a second run of Load replaces the
            ' entries instead of appending duplicates.
            .txtTipo2.Items.Clear()
            .txtCor2.Items.Clear()
            .txtTipoLin2.Items.Clear()
            .txtTipo2.Items.AddRange(Split(Strings(1), ";"))
            .txtCor2.Items.AddRange(Split(Strings(2), ";"))
            .txtTipoLin2.Items.AddRange(Split(Strings(0), ";"))
        End With

        With ArthAng
            .tsComboBox1.Items.Clear()
            .tsComboBox1.Items.AddRange(Split(Strings(0), ";"))
        End With


        ' Split always returns at least one element, so index 0 exists in each list.
        txtcor.SelectedIndex = 0
        txttipo.SelectedIndex = 0
        txttipolin.SelectedIndex = 0

        ' Starts with the command group and ArthAng mode switched off, and with the Schmidt
        ' diagram type as the default.
        Call ativarbotoes(False)
        Call ativar_arthang(False)
        TipoDiagrama = "Schmidt"
        tbAbrir.ToolTipText = Strings(14)
        tbApagar.ToolTipText = Strings(15)
        tbCiclogramas.ToolTipText = Strings(16)
        tbEstatistica.ToolTipText = Strings(17)
        tbInserir.ToolTipText = Strings(18)
        tbLineacoes.ToolTipText = Strings(19)
        tbNovo.ToolTipText = Strings(20)
        tbPolos.ToolTipText = Strings(21)
        tbRoseta.ToolTipText = Strings(22)
        tbSalvar.ToolTipText = Strings(23)
        ' Resets nome to a single element and discards any earlier contents.
        ReDim nome(0)

    End Sub

    Private Sub Geral_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Stretches the tbCont toolbar to the form width minus 10 and pins it to the top-left
        ' corner on every resize.
        tbCont.Width = Me.Width - 10
        tbCont.Top = 0
        tbCont.Left = 0
        If Me.Width < 860 Then
            With tbCont
            End With
        End If
    End Sub

    ''' <summary>
    ''' Toggles ToolStrip2, and the check mark follows its new visibility. The next handler does the
    ''' same for ToolStrip1.
    ''' </summary>
    Private Sub mnutbinserir_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnutbinserir.Click
        With mnutbinserir
            If ToolStrip2.Visible = True Then
                ToolStrip2.Visible = False
                .Checked = False
            Else
                ToolStrip2.Visible = True
                .Checked = True
            End If
        End With
    End Sub

    Private Sub PrincipalToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrincipalToolStripMenuItem.Click
        With PrincipalToolStripMenuItem
            If ToolStrip1.Visible = True Then
                ToolStrip1.Visible = False
                .Checked = False
            Else
                ToolStrip1.Visible = True
                .Checked = True
            End If
        End With
    End Sub


    Private Sub mnuDiagrama_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDiagrama.Click
        If Diagrama.Visible = False Then
            Diagrama.Visible = True
            ' Placed 312 px to the right of Dados at the same height. With Dados at its Load
            ' position (Left 100), Diagrama lands at Left 412.
            Diagrama.Top = Dados.Top
            Diagrama.Left = Dados.Left + 312
            Diagrama.MdiParent = Me
            Diagrama.PictureBox1.Enabled = True
            ' Draws into a new bitmap of the picture box's current size, using a 2-px black pen.
            Call Desenhar(3, New Drawing.Bitmap(Diagrama.PictureBox1.Width, Diagrama.PictureBox1.Height), New Pen(Drawing.Brushes.Black, 2), Diagrama.PictureBox1, "000/00")
            mnuDiagrama.Checked = True
            mnuEditarLayout.Enabled = True
        ElseIf Diagrama.Visible = True Then
            ' Hiding also disables the picture box and the layout editor, which only make sense
            ' while the diagram is shown.
            Diagrama.Visible = False
            Diagrama.PictureBox1.Enabled = False
            mnuDiagrama.Checked = False
            mnuEditarLayout.Enabled = False
        End If
    End Sub

    Private Sub mnuAbrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbrir.Click
        ' abrirprojeto leaves ArthAng mode once a file is chosen, before the project loads.
        Call abrirprojeto("/", "", False)
    End Sub


End Class
