' Plots rows from the Dados list onto the Diagrama picture box, adds new rows from the form's
' input boxes, and reopens recent projects from the menu. Plotting goes through Desenhar with a
' numeric mode chosen from the shared TipoDiagrama string. trocarDiagrama sets that string while
' drawing an empty base diagram. The plot handlers read Dados.ListView1 and keep only rows whose
' third column equals a field of Strings(1). The azimuth, mergulho, type and colour boxes show
' silver placeholder text, managed by paired GotFocus/LostFocus handlers, and mnuInserir_Click
' turns their contents into a row through Dados.Inserir. Each recent-file menu entry keeps its
' path in ToolTipText and the other abrirprojeto arguments in a two-element Tag array.
Imports System.IO
Partial Public Class Geral
    Inherits System.Windows.Forms.Form

    Private Sub tbLineacoes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLineacoes.Click
        ' Any runtime error in the loops, such as a row lacking a fourth subitem or Strings(1)
        ' having no second field, jumps to erro and is passed to tratarerro.
        On Error GoTo erro
        ' TipoDiagrama picks the Desenhar mode: 1 for "Schmidt" and 6 for "Tangente". Any other
        ' value falls through and draws nothing.
        If TipoDiagrama = "Schmidt" Then
            With Dados.ListView1

                ' With nothing selected, every row is a candidate; selecting rows narrows the plot
                ' to those rows only.
                If .SelectedItems.Count = 0 Then
                    For i = 0 To .Items.Count - 1
                        ' A row is drawn only when its third column equals the second
                        ' ";"-separated field of Strings(1). The pen takes the fourth column's
                        ' ForeColor at width 4, and the label joins the first two columns with
                        ' "/", so "120" and "45" give "120/45".
                        If .Items(i).SubItems(2).Text = (Split(Strings(1), ";")(1)) Then
                            Call Desenhar(1, Diagrama.PictureBox1.Image, New Pen(.Items(i).SubItems(3).ForeColor, 4), Diagrama.PictureBox1, .Items(i).Text & "/" & .Items(i).SubItems(1).Text)
                        End If
                    Next
                Else
                    For i = 0 To .SelectedItems.Count - 1
                        ' Same filter, pen and label as above, applied to the selected rows only.
                        If .SelectedItems(i).SubItems(2).Text = (Split(Strings(1), ";")(1)) Then
                            Call Desenhar(1, Diagrama.PictureBox1.Image, New Pen(.SelectedItems(i).SubItems(3).ForeColor, 4), Diagrama.PictureBox1, .SelectedItems(i).Text & "/" & .SelectedItems(i).SubItems(1).Text)
                        End If
                    Next
                End If
            End With
        ElseIf TipoDiagrama = "Tangente" Then
            ' Same row selection as the Schmidt branch; only the Desenhar mode differs.
            With Dados.ListView1
                If .SelectedItems.Count = 0 Then
                    For i = 0 To .Items.Count - 1
                        If .Items(i).SubItems(2).Text = (Split(Strings(1), ";")(1)) Then
                            Call Desenhar(6, Diagrama.PictureBox1.Image, New Pen(.Items(i).SubItems(3).ForeColor, 4), Diagrama.PictureBox1, .Items(i).Text & "/" & .Items(i).SubItems(1).Text)
                        End If
                    Next
                Else
                    For i = 0 To .SelectedItems.Count - 1
                        If .SelectedItems(i).SubItems(2).Text = (Split(Strings(1), ";")(1)) Then
                            Call Desenhar(6, Diagrama.PictureBox1.Image, New Pen(.SelectedItems(i).SubItems(3).ForeColor, 4), Diagrama.PictureBox1, .SelectedItems(i).Text & "/" & .SelectedItems(i).SubItems(1).Text)
                        End If
                    Next
                End If
            End With

        End If
        Exit Sub

erro:
        tratarerro(Err)
    End Sub

    Private Sub tbCiclogramas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCiclogramas.Click
        ' The switch runs before On Error is set, so an error raised while redrawing the base is
        ' not routed to tratarerro by this handler. Switching draws a fresh Schmidt base, so
        ' anything plotted on the Tangente diagram is gone.
        If TipoDiagrama = "Tangente" Then
            trocarDiagrama("Schmidt")
        End If
        On Error GoTo erro
        ' Rows are chosen exactly as in tbLineacoes_Click: all rows when none are selected,
        ' otherwise only the selected ones.
        With Dados.ListView1
            If .SelectedItems.Count = 0 Then
                For i = 0 To .Items.Count - 1
                    ' This filter uses the first field of Strings(1), so it plots a different set
                    ' of rows from tbLineacoes_Click. It always uses mode 2 and a thinner 1.3 pen.
                    If .Items(i).SubItems(2).Text = (Split(Strings(1), ";")(0)) Then
                        Call Desenhar(2, Diagrama.PictureBox1.Image, New Pen(.Items(i).SubItems(3).ForeColor, 1.3), Diagrama.PictureBox1, .Items(i).Text & "/" & .Items(i).SubItems(1).Text)
                    End If
                Next
            Else
                For i = 0 To .SelectedItems.Count - 1
                    If .SelectedItems(i).SubItems(2).Text = (Split(Strings(1), ";")(0)) Then
                        Call Desenhar(2, Diagrama.PictureBox1.Image, New Pen(.SelectedItems(i).SubItems(3).ForeColor, 1.3), Diagrama.PictureBox1, .SelectedItems(i).Text & "/" & .SelectedItems(i).SubItems(1).Text)
                    End If
                Next
            End If
        End With
        Exit Sub
' Errors after the switch are reported, as in tbLineacoes_Click.
erro:
        tratarerro(Err)
    End Sub

    ''' <summary>
    ''' Draws the base diagram through Desenhar onto a new blank bitmap sized to PictureBox1, which
    ''' replaces whatever was plotted before. It then records the type in TipoDiagrama and keeps the
    ''' two menu checks opposite. A tipo other than the two known strings changes nothing.
    ''' </summary>
    Public Function trocarDiagrama(ByVal tipo As String)
        If tipo = "Schmidt" Then
            ' The base is drawn before TipoDiagrama is updated. The handlers only read
            ' TipoDiagrama after this call returns.
            Call Desenhar(3, New Bitmap(Diagrama.PictureBox1.Width, Diagrama.PictureBox1.Height), New Pen(Brushes.Black, 2), Diagrama.PictureBox1, "000/00")
            TipoDiagrama = "Schmidt"
            mnuSchmidt.Checked = True
            mnuTangente.Checked = False
        ElseIf tipo = "Tangente" Then
            Call Desenhar(4, New Bitmap(Diagrama.PictureBox1.Width, Diagrama.PictureBox1.Height), New Pen(Brushes.Black, 2), Diagrama.PictureBox1, "000/00")
            TipoDiagrama = "Tangente"
            mnuSchmidt.Checked = False
            mnuTangente.Checked = True
        End If
    End Function

    ''' <summary>
    ''' Unlike the azimuth and mergulho boxes, the colour box is cleared on every focus, even when
    ''' it holds a real choice. The LostFocus handler refills it if it is left empty.
    ''' </summary>
    Private Sub txtCor_Gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcor.GotFocus
        txtcor.ForeColor = Color.Black
        txtcor.Text = ""
    End Sub

    Private Sub txtTipo_Gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txttipo.GotFocus
        txttipo.ForeColor = Color.Black
        ' Focusing the type box always resets it to its first entry in black text.
        txttipo.SelectedIndex = 0
    End Sub

    Private Sub txtMergulho_Gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtmergulho.GotFocus
        ' Only the "--" placeholder is cleared, so a value already typed survives refocusing.
        ' MaxLength 2 then applies to what the user types.
        If txtmergulho.Text = "--" Then
            txtmergulho.ForeColor = Color.Black
            txtmergulho.Text = ""
            txtmergulho.MaxLength = 2
        End If
    End Sub

    Private Sub txtAzi_Gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtazi.GotFocus

        ' Same pattern as the mergulho box, with the "---" placeholder and a three-character
        ' limit.
        If txtazi.Text = "---" Then
            txtazi.ForeColor = Color.Black
            txtazi.Text = ""
            txtazi.MaxLength = 3
        End If

    End Sub
    Private Sub txtazi_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtazi.KeyDown
        ' Key handling is delegated to Dados.verificartxt, which the mergulho box also uses for
        ' every key except Enter.
        Call Dados.verificartxt(e)
    End Sub
    Private Sub txtAzi_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtazi.LostFocus
        ' Text that is empty or still the placeholder is shown again as a silver "---".
        If txtazi.Text = "" Or txtazi.Text = "---" Then
            txtazi.ForeColor = Color.Silver
            txtazi.MaxLength = 3
            txtazi.Text = "---"
        End If
    End Sub
    Private Sub txtMergulho_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtmergulho.KeyDown
        ' Enter submits the current inputs as a row and moves focus back to azimuth, ready for the
        ' next entry. Every other key goes to verificartxt.
        If e.KeyCode = Keys.Enter Then
            mnuInserir_Click(New Object(), New System.EventArgs(), "000", "00", "Preto", "Plano")
            txtazi.Focus()
        Else
            Call Dados.verificartxt(e)
        End If
    End Sub
    Private Sub txtMergulho_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtmergulho.LostFocus
        If txtmergulho.Text = "" Then
            txtmergulho.ForeColor = Color.Silver
            ' This sets MaxLength to 20 while the placeholder shows. GotFocus sets it back to 2
            ' before the user types.
            txtmergulho.MaxLength = 20
            txtmergulho.Text = "--"
        End If
    End Sub
    Private Sub txtTipo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txttipo.LostFocus
        ' An emptied type box goes back to silver text on its first entry.
        If txttipo.Text = "" Then
            txttipo.ForeColor = Color.Silver
            txttipo.SelectedIndex = 0
        End If
    End Sub

    Private Sub txtCor_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcor.LostFocus
        If txtcor.Text = "" Then
            txtcor.ForeColor = Color.Silver
            ' The placeholder is the first colour name in Strings(2). mnuInserir_Click maps that
            ' name to black, so an untouched colour box inserts black rows.
            txtcor.Text = Split(Strings(2), ";")(0)
        End If
    End Sub

    Public Sub mnuInserir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs, Optional ByVal Azi As String = "000", Optional ByVal Mer As String = "00", Optional ByVal cor As String = "Preto", Optional ByVal tipo As String = "Plano") Handles mnuinserir.Click
        ' corb is given black before On Error is set, so it holds a defined colour even if an
        ' error stops the branches below.
        corb = Color.Black
        On Error GoTo erro

        ' The colour names are fields 0 to 3 of Strings(2) and map to black, gray, red and sky
        ' blue. They apply only while Tag is empty; any non-empty Tag goes to the Else branch.
        ' Example: text equal to field 2 with an empty Tag gives red, while any text with Tag
        ' "#00FF00" gives that colour through FromHtml.
        If txtcor.Text = Split(Strings(2), ";")(0) And txtcor.Tag = "" Then
            corb = Color.Black
        ElseIf txtcor.Text = Split(Strings(2), ";")(1) And txtcor.Tag = "" Then
            corb = Color.Gray
        ElseIf txtcor.Text = Split(Strings(2), ";")(2) And txtcor.Tag = "" Then
            corb = Color.Red
        ElseIf txtcor.Text = Split(Strings(2), ";")(3) And txtcor.Tag = "" Then
            corb = Color.SkyBlue
        Else
            ' Tag is cleared once it has been read, so a chosen colour applies to this one
            ' insertion only.
            corb = ColorTranslator.FromHtml(txtcor.Tag)
            txtcor.Tag = ""
        End If
        ' Azimuth, mergulho and type are passed as the raw text box contents. "361", "91" and
        ' Nothing are fixed trailing arguments.
        Dados.Inserir(txtazi.Text, txtmergulho.Text, txttipo.Text, corb, "361", "91", Nothing)

        ' The inputs are reset only after Inserir returns. If Inserir raises an error, control
        ' jumps to erro and the typed values stay in the boxes.
        txtazi.Text = ""
        txtmergulho.Text = ""
        txttipo.SelectedIndex = 0
        txtcor.SelectedIndex = 0
        txtazi.Focus()

        Exit Sub
erro:
        tratarerro(Err)
    End Sub

    Private Sub mnudados_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnudados.Click
        ' Toggles the Dados form as an MDI child of this form. The menu check follows its
        ' visibility, and MdiParent is assigned each time it is shown.
        If Not Dados.Visible Then
            Dados.Visible = True
            Dados.MdiParent = Me
            mnudados.Checked = True
        Else
            If Dados.Visible Then
                Dados.Visible = False
                mnudados.Checked = False
            End If
        End If
    End Sub

    Private Sub SobreToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SobreToolStripMenuItem1.Click
        ' Show alone leaves a minimized window minimized, so the window is restored to make the
        ' menu bring it back into view.
        About.Show()
        If About.WindowState = FormWindowState.Minimized Then
            About.WindowState = FormWindowState.Normal
        End If
    End Sub

    Private Sub mnuConversor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuConversor.Click
        ' Same show-and-restore pattern as the About window.
        Conversor.Show()
        If Conversor.WindowState = FormWindowState.Minimized Then
            Conversor.WindowState = FormWindowState.Normal
        End If
    End Sub

    Private Sub tbInserir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbInserir.Click
        ' Same show-and-restore pattern, for the InserirDados window.
        InserirDados.Show()
        If InserirDados.WindowState = FormWindowState.Minimized Then
            InserirDados.WindowState = FormWindowState.Normal
        End If
    End Sub

    Private Sub mnuLimparRecentes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLimparRecentes.Click
        With mnuArquivosRecentes.DropDownItems
            ' Indexes 0 to 9 directly, so the dropdown must hold at least ten items. Text, Tag and
            ' colour are reset but ToolTipText is not. The placeholder Text alone stops the
            ' recent-entry handlers from opening the old path.
            For i = 0 To 9
                .Item(i).Text = "<" & Strings(6) & ">"
                .Item(i).Tag = ""
                .Item(i).Tag = ""
                .Item(i).ForeColor = Color.Gray
            Next
        End With
    End Sub

    Private Sub mnuRecente0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRecente0.Click
        ' An entry is live only when it has a path in ToolTipText and text other than the
        ' placeholder. Tag(0) and Tag(1) become the first and third arguments of abrirprojeto,
        ' with the path in between.
        If mnuRecente0.ToolTipText <> "" And mnuRecente0.Text <> "<" & Strings(6) & ">" Then
            If File.Exists(mnuRecente0.ToolTipText) Then
                abrirprojeto(mnuRecente0.Tag(0), mnuRecente0.ToolTipText, mnuRecente0.Tag(1))
            Else
                ' Strings(7) is a format string whose {0} receives the entry's display text. If
                ' the user answers No, the entry is left as it is and the prompt appears again on
                ' the next click.
                aux = MsgBox(String.Format(Strings(7), mnuRecente0.Text), MsgBoxStyle.YesNo)
                If aux = MsgBoxResult.Yes Then
                    With mnuRecente0
                        .Text = "<" & Strings(6) & ">"
                        ' The reset keeps Tag as a two-element array, so Tag(0) and Tag(1) still
                        ' index safely. Cleared ToolTipText and the placeholder text make later
                        ' clicks do nothing.
                        .Tag = New Object() {"/", False}
                        .ToolTipText = ""
                        .ForeColor = Color.Gray
                    End With
                End If

            End If
        End If
    End Sub

    Private Sub mnuRecente1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRecente1.Click
        ' Same logic as mnuRecente0_Click, for this slot.
        If MnuRecente1.ToolTipText <> "" And MnuRecente1.Text <> "<" & Strings(6) & ">" Then
            If File.Exists(MnuRecente1.ToolTipText) Then
                abrirprojeto(MnuRecente1.Tag(0), MnuRecente1.ToolTipText, MnuRecente1.Tag(1))
            Else
                aux = MsgBox(String.Format(Strings(7), MnuRecente1.Text), MsgBoxStyle.YesNo)
                If aux = MsgBoxResult.Yes Then
                    With MnuRecente1
                        .Text = "<" & Strings(6) & ">"
                        .Tag = New Object() {"/", False}
                        .ToolTipText = ""
                        .ForeColor = Color.Gray
                    End With
                End If
            End If
        End If
    End Sub


    Private Sub mnuRecente2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRecente2.Click
        ' Same open-or-forget logic as mnuRecente0_Click, for this slot.
        If MnuRecente2.ToolTipText <> "" And MnuRecente2.Text <> "<" & Strings(6) & ">" Then
            If File.Exists(MnuRecente2.ToolTipText) Then
                abrirprojeto(MnuRecente2.Tag(0), MnuRecente2.ToolTipText, MnuRecente2.Tag(1))
            Else
                aux = MsgBox(String.Format(Strings(7), MnuRecente2.Text), MsgBoxStyle.YesNo)
                If aux = MsgBoxResult.Yes Then
                    With MnuRecente2
                        .Text = "<" & Strings(6) & ">"
                        .Tag = New Object() {"/", False}
                        .ToolTipText = ""
                        .ForeColor = Color.Gray
                    End With
                End If
            End If
        End If
    End Sub

    Private Sub mnuRecente3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRecente3.Click
        ' Same logic as mnuRecente0_Click: open the file if it exists, otherwise offer to reset
        ' the slot.
        If MnuRecente3.ToolTipText <> "" And MnuRecente3.Text <> "<" & Strings(6) & ">" Then
            If File.Exists(MnuRecente3.ToolTipText) Then
                abrirprojeto(MnuRecente3.Tag(0), MnuRecente3.ToolTipText, MnuRecente3.Tag(1))
            Else
                aux = MsgBox(String.Format(Strings(7), MnuRecente3.Text), MsgBoxStyle.YesNo)
                If aux = MsgBoxResult.Yes Then
                    With MnuRecente3
                        .Text = "<" & Strings(6) & ">"
                        .Tag = New Object() {"/", False}
                        .ToolTipText = ""
                        .ForeColor = Color.Gray
                    End With
                End If
            End If
        End If
    End Sub

    Private Sub mnuRecente4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRecente4.Click
        ' Same logic as mnuRecente0_Click, for this slot.
        If MnuRecente4.ToolTipText <> "" And MnuRecente4.Text <> "<" & Strings(6) & ">" Then
            If File.Exists(MnuRecente4.ToolTipText) Then
                abrirprojeto(MnuRecente4.Tag(0), MnuRecente4.ToolTipText, MnuRecente4.Tag(1))
            Else
                aux = MsgBox(String.Format(Strings(7), MnuRecente4.Text), MsgBoxStyle.YesNo)
                If aux = MsgBoxResult.Yes Then
                    With MnuRecente4
                        .Text = "<" & Strings(6) & ">"
                        .Tag = New Object() {"/", False}
                        .ToolTipText = ""
                        .ForeColor = Color.Gray
                    End With
                End If
            End If
        End If
    End Sub

    Private Sub mnuRecente5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRecente5.Click
        ' Same logic as mnuRecente0_Click, for this slot.
        If MnuRecente5.ToolTipText <> "" And MnuRecente5.Text <> "<" & Strings(6) & ">" Then
            If File.Exists(MnuRecente5.ToolTipText) Then
                abrirprojeto(MnuRecente5.Tag(0), MnuRecente5.ToolTipText, MnuRecente5.Tag(1))
            Else
                aux = MsgBox(String.Format(Strings(7), MnuRecente5.Text), MsgBoxStyle.YesNo)
                If aux = MsgBoxResult.Yes Then
                    With MnuRecente5
                        .Text = "<" & Strings(6) & ">"
                        .Tag = New Object() {"/", False}
                        .ToolTipText = ""
                        .ForeColor = Color.Gray
                    End With
                End If
            End If
        End If
    End Sub

    Private Sub mnuRecente6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRecente6.Click
        ' Same logic as mnuRecente0_Click, for this slot.
        If MnuRecente6.ToolTipText <> "" And MnuRecente6.Text <> "<" & Strings(6) & ">" Then
            If File.Exists(MnuRecente6.ToolTipText) Then
                abrirprojeto(MnuRecente6.Tag(0), MnuRecente6.ToolTipText, MnuRecente6.Tag(1))
            Else
                aux = MsgBox(String.Format(Strings(7), MnuRecente6.Text), MsgBoxStyle.YesNo)
                If aux = MsgBoxResult.Yes Then
                    With MnuRecente6
                        .Text = "<" & Strings(6) & ">"
                        .Tag = New Object() {"/", False}
                        .ToolTipText = ""
                        .ForeColor = Color.Gray
                    End With
                End If
            End If
        End If
    End Sub

    Private Sub mnuRecente7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRecente7.Click
        ' Same logic as mnuRecente0_Click, for this slot.
        If MnuRecente7.ToolTipText <> "" And MnuRecente7.Text <> "<" & Strings(6) & ">" Then
            If File.Exists(MnuRecente7.ToolTipText) Then
                abrirprojeto(MnuRecente7.Tag(0), MnuRecente7.ToolTipText, MnuRecente7.Tag(1))
            Else
                aux = MsgBox(String.Format(Strings(7), MnuRecente7.Text), MsgBoxStyle.YesNo)
                If aux = MsgBoxResult.Yes Then
                    With MnuRecente7
                        .Text = "<" & Strings(6) & ">"
                        .Tag = New Object() {"/", False}
                        .ToolTipText = ""
                        .ForeColor = Color.Gray
                    End With
                End If
            End If
        End If
    End Sub

    Private Sub mnuRecente8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRecente8.Click
        ' Same logic as mnuRecente0_Click, for this slot. Its reset also leaves Tag as {"/",
        ' False}, unlike mnuLimparRecentes_Click, which sets Tag to an empty string.
        If MnuRecente8.ToolTipText <> "" And MnuRecente8.Text <> "<" & Strings(6) & ">" Then
            If File.Exists(MnuRecente8.ToolTipText) Then
                abrirprojeto(MnuRecente8.Tag(0), MnuRecente8.ToolTipText, MnuRecente8.Tag(1))
            Else
                aux = MsgBox(String.Format(Strings(7), MnuRecente8.Text), MsgBoxStyle.YesNo)
                If aux = MsgBoxResult.Yes Then
                    With MnuRecente8
                        .Text = "<" & Strings(6) & ">"
                        .Tag = New Object() {"/", False}
                        .ToolTipText = ""
                        .ForeColor = Color.Gray
                    End With
                End If
            End If
        End If
    End Sub

End Class
