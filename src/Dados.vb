''' <summary>
''' Keeps the table of measured planes in ListView1, one row per plane with azimuth, dip, type and
''' colour, plus line azimuth, line dip and a fault code when Geral.is_ArthAng is set. Rows come in
''' through Inserir, through Ctrl+V from an internal copy, or from the system clipboard text, and
''' they are changed through the edit boxes and the context menu. The edit boxes share a placeholder
''' rule: silver text is a hint built from a column title, cleared on focus and put back when the
''' box is left empty, and the edit code skips hint text. Double click or Enter sends selected rows
''' to Funcoes.Desenhar on Diagrama's picture, and menu items copy them as "azimuth/dip" rows into
''' the Conversor and Rotacao lists. When the user closes the form it only hides, so its rows stay
''' for the Geral menu item that toggles it.
''' </summary>
Public Class Dados
    ''' <summary>
    ''' Filled from outside before Load runs; entries 1, 2 and 3 are read as semicolon-separated
    ''' lists whose positions match the plane types, the colour list and the fault-type list.
    ''' </summary>
    Public strings() As String      'Idioma
    ''' <summary>
    ''' The square root of two, to 13 decimals.
    ''' </summary>
    Public Raiz2 As Decimal = 1.4142135623731D
    Public R As Integer

    Private Sub Dados_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A user close only hides the form and unchecks the menu entry, so the rows survive and
        ' the form can be shown again; other close reasons are not cancelled.
        If e.CloseReason = CloseReason.UserClosing Then
            Me.Visible = False
            Geral.mnudados.Checked = False
            e.Cancel = True
        Else
            Me.Close()
        End If
    End Sub
    Public corb As System.Drawing.Color
    Public Pi = Math.PI
    Public Ite, msg
    Public antes()
    Dim it As ListViewItem
    ''' <summary>
    ''' Load also runs Diagrama's load handler, so the diagram is set up whenever this form loads,
    ''' and it needs strings(0) to be filled first.
    ''' </summary>
    Public Sub Dados_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Geral.tooltip = New ToolTip
        ' The tooltip text in strings(0) marks line breaks with the token {newline}.
        Geral.tooltip.SetToolTip(PictureBox2, Replace(strings(0), "{newline}", vbNewLine))
        Call Diagrama.Diagrama_Load(sender, e)
        ' Each combo starts on its first entry, which is the default type, colour and fault type.
        txtCor2.SelectedIndex = 0
        txtTipo2.SelectedIndex = 0
        txtTipoLin2.SelectedIndex = 0
    End Sub
    Private Sub ConversorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Conversor.Show()
    End Sub
    ' Opening the list counts as focus too: under Mono a click on these boxes in the menu raises no GotFocus.
    Private Sub txtCor2_Gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCor2.GotFocus, txtCor2.DropDown
        Me.txtCor2.ForeColor = Color.Black
        Me.txtCor2.SelectedIndex = -1
    End Sub
    Private Sub txtTipo2_Gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTipo2.GotFocus, txtTipo2.DropDown
        Me.txtTipo2.ForeColor = Color.Black
        Me.txtTipo2.SelectedIndex = -1
    End Sub
    Private Sub txtTipo2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTipo2.LostFocus
        ' An empty type box gets back the first type name in black-on-silver hint form, which the
        ' edit code then ignores because of its colour.
        If Me.txtTipo2.Text = "" Then
            Me.txtTipo2.ForeColor = Color.Silver
            Me.txtTipo2.Text = Split(strings(1), ";")(0)
        End If
    End Sub
    ''' <summary>
    ''' Azimuth boxes allow 3 digits and dip boxes 2. The losing-focus handlers raise MaxLength to
    ''' 20 so that the longer hint text fits.
    ''' </summary>
    Private Sub txtMer2_Gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMer2.GotFocus
        Me.txtMer2.ForeColor = Color.Black
        Me.txtMer2.Text = ""
        Me.txtMer2.MaxLength = 2
    End Sub
    Private Sub txtAzi2_Gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAzi2.GotFocus
        Me.txtAzi2.ForeColor = Color.Black
        Me.txtAzi2.Text = ""
        Me.txtAzi2.MaxLength = 3
    End Sub
    Private Sub txtAzi2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAzi2.LostFocus
        If Me.txtAzi2.Text = "" Then
            Me.txtAzi2.ForeColor = Color.Silver
            txtAzi2.MaxLength = 20
            ' Restores the hint, for example "Azimuth = 000" if Azim shows "Azimuth".
            ' AlterarToolStripMenuItem_Click and Inserir both treat this exact text as "no value".
            Me.txtAzi2.Text = Me.Azim.Text + " = 000"

        End If
    End Sub
    Private Sub txtMer2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMer2.KeyDown
        Me.verificartxt(e)
    End Sub
    Private Sub txtMer2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMer2.LostFocus
        If Me.txtMer2.Text = "" Then
            Me.txtMer2.ForeColor = Color.Silver
            txtMer2.MaxLength = 20
            Me.txtMer2.Text = Me.Merg.Text + " = 00"
        End If
    End Sub
    Private Sub txtCor2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCor2.LostFocus
        If Me.txtCor2.Text = "" Then
            Me.txtCor2.ForeColor = Color.Silver
            Me.txtCor2.Text = Split(strings(2), ";")(0)
        End If
    End Sub
    Private Sub ExcluirDadoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcluirDadoToolStripMenuItem.Click
        ' Removes every selected row; the context menu entry and the Delete key do the same.
        For Each item As Object In Me.ListView1.SelectedItems
            Me.ListView1.Items.Remove(item)
        Next

    End Sub
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Each selected row is drawn by its type: the first type name in strings(1) draws in mode
        ' 0 with a 1-pixel pen, the second in mode 1 with a 2-pixel pen, both in the row's colour.
        ' A row with azimuth 045 and dip 30 is labelled "045/30". Rows of any other type are
        ' skipped.
        If Me.ListView1.SelectedItems.Count > 0 Then
            For Each it In Me.ListView1.SelectedItems
                If it.SubItems(2).Text = Split(strings(1), ";")(0) Then
                    Call Funcoes.Desenhar(0, Diagrama.PictureBox1.Image, New Pen((it.SubItems(3).ForeColor), 1), Diagrama.PictureBox1, it.Text + "/" + it.SubItems(1).Text)
                ElseIf it.SubItems(2).Text = Split(strings(1), ";")(1) Then
                    Call Funcoes.Desenhar(1, Diagrama.PictureBox1.Image, New Pen((it.SubItems(3).ForeColor), 2), Diagrama.PictureBox1, it.Text + "/" + it.SubItems(1).Text)
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' clipb holds references to the selected items, not copies. New items are made from them on
    ''' paste, because a ListViewItem already in a list cannot be added a second time (Mono's Clone
    ''' leaves the copy's columns with the original, so they show empty).
    ''' </summary>
    Dim clipb() As ListViewItem
    ''' <summary>
    ''' Number of valid entries in clipb; zero means nothing was copied, and Ctrl+V then falls back
    ''' to the system clipboard.
    ''' </summary>
    Dim count As Integer
    Private Sub ListView1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        If e.KeyCode = Keys.Delete Then
            For Each item As Object In Me.ListView1.SelectedItems
                Me.ListView1.Items.Remove(item)
            Next
        ElseIf (e.KeyCode = Keys.C) And (e.Control) Then
            ' Ctrl+C sizes clipb to the selection and stores the selected rows themselves.
            ReDim clipb(Me.ListView1.SelectedItems.Count - 1)
            count = 0
            For Each item As Object In Me.ListView1.SelectedItems
                clipb(count) = item
                count += 1
            Next
        ElseIf (e.Control) And (e.KeyCode = Keys.V) Then
            ' Each stored row becomes a new item from its column texts, and its colour is copied
            ' from column 3. The copy is then emptied, so one Ctrl+C serves one Ctrl+V.
            If count > 0 Then
                For i = 0 To count - 1
                    Dim copia As New ListViewItem(clipb(i).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text).ToArray())
                    copia.SubItems(3).ForeColor = clipb(i).SubItems(3).ForeColor
                    ListView1.Items.Add(copia)
                Next
                ReDim clipb(-1)
                count = 0
            Else
                ' With no internal copy, the clipboard text is handed to InserirDados.colar_dados
                ' to be parsed into rows.
                Call InserirDados.colar_dados(My.Computer.Clipboard.GetText)
            End If

        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter draws the selected rows exactly as a double click does.
            If Me.ListView1.SelectedItems.Count > 0 Then
                For Each it In Me.ListView1.SelectedItems
                    If it.SubItems(2).Text = Split(strings(1), ";")(0) Then
                        Call Funcoes.Desenhar(0, Diagrama.PictureBox1.Image, New Pen((it.SubItems(3).ForeColor), 1), Diagrama.PictureBox1, it.Text + "/" + it.SubItems(1).Text)
                    ElseIf it.SubItems(2).Text = Split(strings(1), ";")(1) Then
                        Call Funcoes.Desenhar(1, Diagrama.PictureBox1.Image, New Pen((it.SubItems(3).ForeColor), 2), Diagrama.PictureBox1, it.Text + "/" + it.SubItems(1).Text)
                    End If
                Next
            End If
        End If
    End Sub
    Private Sub ListView1_Mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' "Change values" is only enabled when at least one row is selected, and the menu
            ' opens where the mouse was released.
            If Me.ListView1.SelectedItems.Count = 0 Then
                Me.AlterarvaloresToolStripMenuItem.Enabled = False
            Else : Me.AlterarvaloresToolStripMenuItem.Enabled = True

            End If
            Me.ContextMenuStrip1.Show(Me.ListView1, e.X, e.Y)
        End If
    End Sub
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' Only the first selected row fills the edit boxes, each as "title = value".
        ' AlterarToolStripMenuItem_Click later compares against this same text to tell untouched
        ' fields apart.
        If Me.ListView1.SelectedItems.Count > 0 Then
            Me.txtAzi2.Text = Me.Azim.Text + " = " + Me.ListView1.SelectedItems(0).Text
            Me.txtMer2.Text = Me.Merg.Text + " = " + Me.ListView1.SelectedItems(0).SubItems(1).Text
            If Geral.is_ArthAng Then
                Me.txtAzilin2.Text = Me.Azim.Text + " = " + Me.ListView1.SelectedItems(0).SubItems(4).Text
                Me.txtMerlin2.Text = Me.Merg.Text + " = " + Me.ListView1.SelectedItems(0).SubItems(5).Text
                Me.txtTipo2.Text = ""
                Me.txtCor2.Text = ""
                If Me.ListView1.SelectedItems(0).SubItems(6).Text = "N" Then
                    Me.txtTipoLin2.SelectedIndex = 0
                End If
                If Me.ListView1.SelectedItems(0).SubItems(6).Text = "I" Then
                    Me.txtTipoLin2.SelectedIndex = 1
                End If
                If Me.ListView1.SelectedItems(0).SubItems(6).Text = "S" Then
                    Me.txtTipoLin2.SelectedIndex = 2
                End If
                If Me.ListView1.SelectedItems(0).SubItems(6).Text = "D" Then
                    Me.txtTipoLin2.SelectedIndex = 3
                End If
                If Me.ListView1.SelectedItems(0).SubItems(6).Text = "x" Then
                    Me.txtTipoLin2.SelectedIndex = 4
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Applies the edit fields to every selected item. Azimuth and dip are written only when they
    ''' differ from the first selected item's value, from the bare column title and from the
    ''' placeholder. So a field left showing the first item's value changes no item.
    ''' </summary>
    Private Sub AlterarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlterarToolStripMenuItem.Click
        For i = 0 To Me.ListView1.SelectedItems.Count - 1
            If (Me.txtAzi2.Text <> Me.Azim.Text + " = " + Me.ListView1.SelectedItems(0).Text) And (Me.txtAzi2.Text <> Me.Azim.Text) And (Me.txtAzi2.Text <> Me.Azim.Text + " = 000") Then
                Me.ListView1.SelectedItems(i).Text = Me.txtAzi2.Text
            End If
            If (Me.txtMer2.Text <> Me.Merg.Text + " = " + Me.ListView1.SelectedItems(0).SubItems(1).Text) And (Me.txtMer2.Text <> Me.Merg.Text) And (Me.txtMer2.Text <> Me.Merg.Text + " = 00") Then
                Me.ListView1.SelectedItems(i).SubItems(1).Text = Me.txtMer2.Text
            End If
            ' A silver box shows its placeholder, not a choice.
            If Me.txtTipo2.Text <> "" And Me.txtTipo2.ForeColor <> Color.Silver Then
                Me.ListView1.SelectedItems(i).SubItems(2).Text = Me.txtTipo2.Text
            End If
            ' This reverses the code mapping through strings(3) and stores the result in the
            ' shared Geral.TipoFalha before writing it to column 6, so strings(3) must list the
            ' fault types in the order N, I, S, D, x.
            If Geral.is_ArthAng AndAlso Me.txtTipoLin2.Text <> "" Then
                Dim aux = Me.txtTipoLin2.Text
                If aux = Split(strings(3), ";")(0) Then
                    Geral.TipoFalha = "N"
                ElseIf aux = Split(strings(3), ";")(1) Then
                    Geral.TipoFalha = "I"
                ElseIf aux = Split(strings(3), ";")(2) Then
                    Geral.TipoFalha = "S"
                ElseIf aux = Split(strings(3), ";")(3) Then
                    Geral.TipoFalha = "D"
                ElseIf aux = Split(strings(3), ";")(4) Then
                    Geral.TipoFalha = "x"
                ElseIf aux = "" Then
                    Geral.TipoFalha = "x"
                End If
                Me.ListView1.SelectedItems(i).SubItems(6).Text = Geral.TipoFalha
            End If
            ' A colour is applied when a real choice is shown or when a custom colour from the
            ' dialog waits in Tag. A Tag of Nothing compares equal to "" here.
            If (Me.txtCor2.Text <> "" And Me.txtCor2.ForeColor <> Color.Silver) Or (Me.txtCor2.Tag <> "") Then
                ' Black is set first, so an error in the lookups below jumps to defcor and writes
                ' black.
                Me.corb = Color.Black
                On Error GoTo defcor
                ' The four named colours from strings(2) map to black, gray, red and sky blue.
                ' Anything else is read from Tag, which holds an HTML colour written by
                ' txtCor2_SelectedIndexChanged, and Tag is cleared once it has been used.
                If (Me.txtCor2.Text = Split(strings(2), ";")(0)) And (Me.txtCor2.Tag = "") Then
                    Me.corb = Color.Black
                ElseIf (Me.txtCor2.Text = Split(strings(2), ";")(1)) And (Me.txtCor2.Tag = "") Then
                    Me.corb = Color.Gray
                ElseIf (Me.txtCor2.Text = Split(strings(2), ";")(2)) And (Me.txtCor2.Tag = "") Then
                    Me.corb = Color.Red
                ElseIf (Me.txtCor2.Text = Split(strings(2), ";")(3)) And (Me.txtCor2.Tag = "") Then
                    Me.corb = Color.SkyBlue
                Else
                    Me.corb = ColorTranslator.FromHtml(Me.txtCor2.Tag)
                    Me.txtCor2.Tag = ""
                End If
defcor:
                ' The colour is stored as text "A,R,G,B" (red gives "255,255,0,0") and also as the
                ' cell's ForeColor. The drawing and paste code read the ForeColor, not the text.
                Me.ListView1.SelectedItems(i).SubItems(3).Text = Me.corb.A & "," & Me.corb.R & "," & Me.corb.G & "," & Me.corb.B
                Me.ListView1.SelectedItems(i).SubItems(3).ForeColor = Me.corb
            End If
        Next

        ' After applying, every edit box goes back to its silver hint, so a second click changes
        ' nothing until new values are typed.
        Me.txtAzi2.Text = Me.Azim.Text + " = 000"
        Me.txtAzi2.ForeColor = Color.Silver
        Me.txtMer2.Text = Me.Merg.Text + " = 00"
        Me.txtMer2.ForeColor = Color.Silver
        Me.txtTipo2.SelectedIndex = -1
        Me.txtTipo2.ForeColor = Color.Silver
        Me.txtCor2.SelectedIndex = -1
        Me.txtCor2.ForeColor = Color.Silver
        If Geral.is_ArthAng Then
            Me.txtAzilin2.Text = Me.ListView1.Columns(4).Text + " = 000"
            Me.txtAzilin2.ForeColor = Color.Silver
            Me.txtMerlin2.Text = Me.ListView1.Columns(5).Text + " = 00"
            Me.txtMerlin2.ForeColor = Color.Silver
            Me.txtTipoLin2.Text = ""
            Me.txtTipoLin2.ForeColor = Color.Silver
        End If

    End Sub
    ''' <summary>
    ''' Adds one row. The line azimuth and line dip default to 361 and 91, values outside the 0–360
    ''' and 0–90 ranges, which become "---" and "--" in the extra columns. These defaults are three
    ''' and two characters long, so the zero padding leaves them as they are.
    ''' </summary>
    Public Function Inserir(ByVal Azimute As String, ByVal Mergulho As String, ByVal Tipo As String, ByVal Cor As System.Drawing.Color, Optional ByVal AziLin As String = "361", Optional ByVal MerLin As String = "91", Optional ByVal tipofalha As String = Nothing)
        Me.it = New ListViewItem
        ' Pads the azimuth to three digits and the dip to two: "7" becomes "007", "45" becomes
        ' "045", and a dip of "5" becomes "05".
        If Len(Azimute) = 1 Then
            Azimute = "00" + Azimute
        ElseIf Len(Azimute) = 2 Then
            Azimute = "0" + Azimute
        End If
        If Len(AziLin) = 1 Then
            AziLin = "00" + AziLin
        ElseIf Len(AziLin) = 2 Then
            AziLin = "0" + AziLin
        End If
        If Len(Mergulho) = 1 Then
            Mergulho = "0" + Mergulho
        End If
        If Len(MerLin) = 1 Then
            MerLin = "0" + MerLin
        End If
        ' In VB, Nothing equals "", so a missing fault type becomes "x" as well.
        If tipofalha = "" Then
            tipofalha = "x"
        End If
        ' An argument that, once lowercased, equals an edit box's hint text is turned back into
        ' the zero value, so hint text passed in from the boxes is not stored as an azimuth or
        ' dip.
        If StrConv(Azimute, VbStrConv.Lowercase) = Me.Azim.Text + " = 000" Then
            Azimute = "000"
        End If
        If StrConv(Mergulho, VbStrConv.Lowercase) = Me.Merg.Text + " = 00" Then
            Mergulho = "00"
        End If
        If Geral.is_ArthAng Then
            If StrConv(AziLin, VbStrConv.Lowercase) = Me.ListView1.Columns(4).Text + " = ---" Then
                AziLin = "---"
            End If
            If StrConv(MerLin, VbStrConv.Lowercase) = Me.ListView1.Columns(5).Text + " = --" Then
                MerLin = "--"
            End If
        End If
        ' A one-letter type is expanded: "P" or "p" gives the first type name in strings(1), and
        ' any other single letter gives the second. Longer text is kept as given.
        If Len(Tipo) = 1 Then
            If UCase(Tipo) = "P" Then
                Tipo = Split(strings(1), ";")(0)
            Else : Tipo = Split(strings(1), ";")(1)
            End If
        End If
        With it
            .Text = Azimute
            .SubItems.Add(Mergulho)
            .SubItems.Add(Tipo)
            .SubItems.Add(Cor.A & "," & Cor.R & "," & Cor.G & "," & Cor.B)
            .SubItems(3).ForeColor = Cor
            ' The three extra columns exist only when Geral.is_ArthAng is set, and
            ' SelectedIndexChanged and the edit code read columns 4 to 6 under the same flag.
            If Geral.is_ArthAng Then
                ' Compared as text, so the "---" and "--" placeholders pass through as they are.
                If AziLin <> "361" Then
                    .SubItems.Add(AziLin)
                Else
                    .SubItems.Add("---")
                End If
                If MerLin <> "91" Then
                    .SubItems.Add(MerLin)
                Else
                    .SubItems.Add("--")
                End If
                If tipofalha IsNot Nothing Then
                    .SubItems.Add(tipofalha)
                Else
                    .SubItems.Add("x")
                End If
            End If
        End With
        Me.ListView1.Items.Add(Me.it)
        Return vbEmpty
    End Function

    Private Sub Dados_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Keeps the list 41 pixels shorter than the form and puts PictureBox2 17 pixels above the
        ' list's bottom edge; a form 400 pixels high gives a list of 359 and a top of 342.
        Me.ListView1.Height = Me.Height - 41
        Me.PictureBox2.Top = Me.ListView1.Height - 17
    End Sub
    Private Sub Dados_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
    End Sub
    Private Sub txtAzi_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Me.verificartxt(e)
    End Sub
    Private Sub txtAzi2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAzi2.KeyDown
        Me.verificartxt(e)
    End Sub
    Function verificartxt(ByVal e As System.Windows.Forms.KeyEventArgs)
        If (e.KeyCode <> Keys.D0) And (e.KeyCode <> Keys.NumPad0) And (e.KeyCode <> Keys.D1) And (e.KeyCode <> Keys.NumPad1) And (e.KeyCode <> Keys.D2) And (e.KeyCode <> Keys.NumPad2) And (e.KeyCode <> Keys.D3) And (e.KeyCode <> Keys.NumPad3) And (e.KeyCode <> Keys.D4) And (e.KeyCode <> Keys.NumPad4) And _
            (e.KeyCode <> Keys.D5) And (e.KeyCode <> Keys.NumPad5) And (e.KeyCode <> Keys.D6) And (e.KeyCode <> Keys.NumPad6) And (e.KeyCode <> Keys.D7) And (e.KeyCode <> Keys.NumPad7) And (e.KeyCode <> Keys.D8) And (e.KeyCode <> Keys.NumPad8) And (e.KeyCode <> Keys.D9) And (e.KeyCode <> Keys.NumPad9) And (e.KeyCode <> Keys.Back) And (e.KeyCode <> Keys.Delete) And (e.KeyCode <> Keys.Tab) And (e.KeyCode <> Keys.Escape) Then
        End If
        Return Nothing

    End Function

    Private Sub ConverterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConverterToolStripMenuItem.Click
        ' Each selected row goes to the converter as "azimuth/dip", with "0" for the first type or
        ' "1" for the second in its next column. Rows of other types get no second column.
        Conversor.Show()
        For Each it1 As ListViewItem In Me.ListView1.SelectedItems
            auxitem = New ListViewItem(it1.Text + "/" + it1.SubItems(1).Text)
            If it1.SubItems(2).Text = Split(strings(1), ";")(0) Then
                auxitem.SubItems.Add("0")
            End If
            If it1.SubItems(2).Text = Split(strings(1), ";")(1) Then
                auxitem.SubItems.Add("1")
            End If
            Conversor.ListView1.Items.Add(auxitem)
        Next
    End Sub
    Private Sub txtCor2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCor2.SelectedIndexChanged
        ' Index 4 of the colour list, as in the tool bar's, opens the colour dialog. The dialog colour
        ' is first reset to the empty Color, so a cancel or no choice leaves Tag untouched.
        If Me.txtCor2.SelectedIndex = 4 Then
            Geral.ColorDialog1.Color = New System.Drawing.Color()
            Geral.ColorDialog1.ShowDialog()
            If Geral.ColorDialog1.Color <> New System.Drawing.Color Then
                txtCor2.Tag = ColorTranslator.ToHtml(Geral.ColorDialog1.Color)
            End If
        End If
    End Sub
    Dim auxitem As ListViewItem
    Private Sub RotacionarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RotacionarToolStripMenuItem.Click
        ' Same row format as the converter, but added to Rotacao's list without showing that form.
        For Each it1 As ListViewItem In Me.ListView1.SelectedItems
            auxitem = New ListViewItem(it1.Text + "/" + it1.SubItems(1).Text)
            If it1.SubItems(2).Text = Split(strings(1), ";")(0) Then
                auxitem.SubItems.Add("0")
            End If
            If it1.SubItems(2).Text = Split(strings(1), ";")(1) Then
                auxitem.SubItems.Add("1")
            End If
            Rotacao.ListView1.Items.Add(auxitem)
        Next
    End Sub
    ''' <summary>
    ''' Same hint handling as the azimuth and dip boxes, with "---" and "--" as the empty values
    ''' that Inserir recognises for line azimuth and line dip.
    ''' </summary>
    Private Sub txtAzilin2_Gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAzilin2.GotFocus
        With Me.txtAzilin2
            .ForeColor = Color.Black
            .Text = ""
            .MaxLength = 3
        End With
    End Sub
    Private Sub txtAzilin2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAzilin2.LostFocus
        With Me.txtAzilin2
            If .Text = "" Then
                .ForeColor = Color.Silver
                .MaxLength = 20
                .Text = Me.ListView1.Columns(4).Text + " = ---"
            End If
        End With
    End Sub
    Private Sub txtmerlin2_Gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMerlin2.GotFocus
        With Me.txtMerlin2
            .ForeColor = Color.Black
            .Text = ""
            .MaxLength = 2
        End With
    End Sub
    Private Sub txtmerlin2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMerlin2.LostFocus
        With Me.txtMerlin2
            If .Text = "" Then
                .ForeColor = Color.Silver
                .MaxLength = 20
                .Text = Me.ListView1.Columns(5).Text + " = --"
            End If
        End With
    End Sub
    ''' <summary>
    ''' The fault-type box keeps no hint text: it only turns silver when left empty, and
    ''' AlterarToolStripMenuItem_Click skips it while its text is empty.
    ''' </summary>
    Private Sub txtTipolin2_Gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTipoLin2.GotFocus
        Me.txtTipoLin2.ForeColor = Color.Black
        Me.txtTipoLin2.Text = ""
    End Sub
    Private Sub txtTipolin2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTipoLin2.LostFocus
        If Me.txtTipoLin2.Text = "" Then
            Me.txtTipoLin2.ForeColor = Color.Silver
        End If
    End Sub

End Class
