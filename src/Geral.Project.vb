' Loads measurement files into the Dados table and draws the diagram for them. The same code keeps
' a recent-files menu of up to ten entries and handles New, Save, Save As, Close, Exit and
' plotting poles. abrirprojeto splits each line on a separator into azimuth, dip and optional type
' and colour fields, or into the Arthaud & Angelier fields. It passes each row to Dados.Inserir,
' then draws a blank net and records the file in the recent menu. The dialogs' FileName values act
' as shared state: Abrirdlg.FileName decides whether Save writes in place or asks for a name, and
' a non-empty Salvardlg.FileName makes Close and Exit ask to save. The is_ArthAng field is set on
' open and cleared by New and Close; it picks how lines are read and which columns ativar_arthang
' shows, and it is stored with each recent entry.
Imports System.IO
Imports System.Security.cryptography
Imports VB = Microsoft.VisualBasic

Partial Public Class Geral
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens a file through the dialog in Arthaud &amp; Angelier mode, splitting fields on "/".
    ''' </summary>
    Private Sub mnuAbrirArthAng_Click(sender As Object, e As EventArgs) Handles mnuAbrirArthAng.Click
        abrirprojeto("/", , True)
    End Sub

    ''' <summary>
    ''' Reads a file into Dados. With endcompleto empty it asks for the file through Abrirdlg;
    ''' otherwise it opens that path directly and adds no recent entry. No value is ever assigned,
    ''' so every path returns 0.
    ''' </summary>
    Function abrirprojeto(ByVal Separador As String, Optional ByVal endcompleto As String = "", Optional ByVal is_ArthAng As Boolean = False) As Integer
        On Error GoTo erro
        Dim i As Integer
        If endcompleto = "" Then
            ' A cancelled dialog reads nothing and leaves the table as it was.
            If Abrirdlg.ShowDialog() <> DialogResult.OK Then Exit Function
            Dados.ListView1.Items.Clear()
            Dados.ListView1.Enabled = False
            Salvardlg.FileName = Abrirdlg.FileName
            ' aux becomes the file name with its last dot part dropped and the other parts joined
            ' without dots: "dados.v2.txt" gives "dadosv2", and "dados" with no dot stays "dados".
            ' aux serves as the window title and the recent entry's name.
            nome = Split(Abrirdlg.SafeFileName, ".")
            aux = ""
            If nome.Length >= 2 Then
                For i = 0 To nome.Length() - 2
                    aux = aux & nome(i)
                Next
            Else : aux = nome(0)
            End If
        Else
            ' A path given by the caller goes into both dialogs, so a later Save writes back to
            ' it, and SafeFileName then yields the name without its folders.
            Abrirdlg.FileName = endcompleto
            Salvardlg.FileName = endcompleto
            nome = Split(Abrirdlg.SafeFileName, ".")
            aux = ""
            If nome.Length >= 2 Then
                For i = 0 To nome.Length() - 2
                    aux = aux & nome(i)
                Next
            Else : aux = nome(0)
            End If
        End If
        ' Once a file is chosen, the mode and its columns follow it: the menu's, or the one its
        ' recent slot was kept in.
        Me.is_ArthAng = is_ArthAng
        ativar_arthang(is_ArthAng)
        If Abrirdlg.FileName = "" Then Exit Function
        ' The first line is read on its own as a check: fewer than two fields means the separator
        ' does not fit the file. An empty file passes this check and loads no rows.
        arq = New StreamReader(Abrirdlg.FileName, True)
        If Not arq.EndofStream Then
            Linha = Split(arq.ReadLine(), Separador)
            If Linha.Length < 2 Then
                MsgBox(Strings(31))
                arq.Close()
                ' Salvardlg.FileName is cleared first because mnuFechar_Click asks to save only
                ' when that name is set; this way the close runs without a prompt.
                Salvardlg.FileName = ""
                mnuFechar_Click(New System.Object, New System.EventArgs())
                Exit Function
            End If
        End If
        arq.Close()
        ToolStripProgressBar1.Style = ProgressBarStyle.Marquee
        Dados.ListView1.Items.Clear()
        ' The file is opened again so the loop starts from the first line, which is loaded like
        ' every other line.
        arq = New StreamReader(Abrirdlg.FileName, True)
        Do While Not arq.EndofStream
            Linha = Split(arq.ReadLine(), Separador)
            ' A six-character first field keeps only its last three characters, since GetChar
            ' counts from 1: "000045" becomes "045". A field of any other length is used as it
            ' stands.
            If Linha(0).Length = 6 Then
                Azimute = GetChar(Linha(0), 4) & GetChar(Linha(0), 5) & GetChar(Linha(0), 6)
            Else : Azimute = Linha(0)
            End If
            Mergulho = Linha(1)
            If Not is_ArthAng Then
                ' In plain mode the field count picks type and colour. Two fields give the second
                ' default type from Strings(1) and black. Three fields take the third field
                ' upper-cased. Four fields also read a colour. Five or more fall back to the
                ' default type and black.
                If Linha.Length = 2 Then
                    Tipo = Split(Strings(1), ";")(1)
                    corb = Color.Black
                ElseIf Linha.Length = 3 Then
                    Tipo = UCase(Linha(2))
                    corb = Color.Black
                ElseIf Linha.Length = 4 Then
                    Tipo = UCase(Linha(2))
                    If Tipo = Nothing Then Tipo = Split(Strings(1), ";")(1)
                    ' An empty colour field gives black. Otherwise it must hold four
                    ' comma-separated numbers in alpha, red, green, blue order, so "255,255,0,0"
                    ' is opaque red. Fewer parts, or values that are not numbers from 0 to 255,
                    ' raise an error that is caught at erro.
                    If Linha(3) = Nothing Then
                        corb = Color.Black
                    Else
                        a = Split(Linha(3), ",")
                        corb = Color.FromArgb(a(0), a(1), a(2), a(3))
                    End If
                Else
                    Tipo = Split(Strings(1), ";")(1)
                    corb = Color.Black
                End If
                Dados.Inserir(Azimute, Mergulho, Tipo, corb, "361", "91", Nothing)
            Else
                ' A&A rows take the first default type from Strings(1), the type tbPolos plots.
                ' Linha(2) to Linha(4) go straight to Inserir, so each line needs at least five
                ' fields; a shorter line raises an index error that is handled at erro. A sixth
                ' field, when present, holds the colour.
                Tipo = Split(Strings(1), ";")(0)
                If Linha.Length > 5 Then
                    If Linha(5) = Nothing Then
                        corb = Color.Black
                    Else
                        a = Split(Linha(5), ",")
                        corb = Color.FromArgb(a(0), a(1), a(2), a(3))
                    End If
                Else
                    corb = Color.Black
                End If
                Dados.Inserir(Azimute, Mergulho, Tipo, corb, Linha(2), Linha(3), Linha(4))
            End If
        Loop
        If is_ArthAng Then
            ArthAng.Show()
            If ArthAng.WindowState = FormWindowState.Minimized Then
                ArthAng.WindowState = FormWindowState.Normal
            End If
        End If
        Dados.Text = Strings(3) & " - n°: " & Dados.ListView1.Items.Count
        Dados.Visible = True
        Diagrama.Visible = True
        ' The blank net matches the current TipoDiagrama: code 3 for "Schmidt" and code 4 for any
        ' other value.
        If TipoDiagrama = "Schmidt" Then
            Desenhar(3, New Bitmap(Diagrama.PictureBox1.Width, Diagrama.PictureBox1.Height), New Pen(Brushes.Black, 2), Diagrama.PictureBox1, "000/00")
        Else : Desenhar(4, New Bitmap(Diagrama.PictureBox1.Width, Diagrama.PictureBox1.Height), New Pen(Brushes.Black, 2), Diagrama.PictureBox1, "000/00")
        End If
        Diagrama.PictureBox1.Enabled = True
        arq.Close()
        If is_ArthAng Then
            Me.Text = "Ester 2.1 - " & aux & " - Arthaud & Angelier"
        Else : Me.Text = "Ester 2.1 - " & aux
        End If
        ' Only files chosen in the dialog join the recent list; reopening a file from that list
        ' leaves the list as it was.
        If Abrirdlg.FileName <> "" And endcompleto = "" Then
            AdicionarRecente(aux, Abrirdlg.FileName, Separador)
        End If
        ativarbotoes(True)
        FileClose(1)
        ' A file read with a separator other than "/" keeps no file name. Save then goes to Save
        ' As, and Close and Exit do not ask to save it.
        If Separador <> "/" Then
            Salvardlg.FileName = ""
            Abrirdlg.FileName = ""
        End If
        Dados.ListView1.Enabled = True
        ToolStripProgressBar1.Style = ProgressBarStyle.Continuous
        Exit Function
' On any read or conversion error the reader is closed, the table stays disabled and the error
' goes to tratarerro.
erro:   FileClose(1)
        If arq IsNot Nothing Then arq.Close()
        If Separador <> "/" Then
            Salvardlg.FileName = ""
            Abrirdlg.FileName = ""
        End If
        Dados.ListView1.Enabled = False
        ToolStripProgressBar1.Style = ProgressBarStyle.Continuous
        tratarerro(Err())
    End Function

    ''' <summary>
    ''' Puts a name at the top of the recent menu, moves the first nine entries down one place and
    ''' drops the tenth. Entries are compared by display text only, so a second file of the same
    ''' name in another folder is not added, and the existing entry keeps its old path and tag. On
    ''' Error Resume Next skips any entry a shorter menu lacks.
    ''' </summary>
    Public Function AdicionarRecente(ByVal nomearquivo As String, ByVal enderecoarquivo As String, Optional ByVal Separador As String = "/")
        On Error Resume Next
        Dim aux As ToolStripItemCollection
        Dim i As Integer
        aux = mnuArquivosRecentes.DropDownItems
        ' All ten entries are copied into Recentes first, so the shift below reads the old values
        ' rather than ones it has just overwritten.
        For i = 0 To 9
            If aux.Item(i).Text = nomearquivo Then Exit Function
            Recentes(i).Text = aux.Item(i).Text
            Recentes(i).Tag = aux.Item(i).Tag
            Recentes(i).ToolTipText = aux.Item(i).ToolTipText
            Recentes(i).ForeColor = aux.Item(i).ForeColor
        Next
        For i = 1 To 9
            aux.Item(i).Text = Recentes(i - 1).Text
            aux.Item(i).Tag = Recentes(i - 1).Tag
            aux.Item(i).ToolTipText = Recentes(i - 1).ToolTipText
            aux.Item(i).ForeColor = Recentes(i - 1).ForeColor
        Next
        aux.Item(0).Text = nomearquivo
        aux.Item(0).ToolTipText = enderecoarquivo
        ' The tag stores the separator and the A&A mode, so reopening from the menu reads lines the same way.
        aux.Item(0).Tag = New Object() {Separador, is_ArthAng}
        aux.Item(0).ForeColor = Color.Black
    End Function

    ''' <summary>
    ''' Saves under the name in Salvardlg and points Abrirdlg at it, so a later Save writes there
    ''' without asking. It then renames the matching recent entry and the window title.
    ''' </summary>
    Private Sub mnuSalvarcomo_Click(sender As Object, e As EventArgs) Handles mnuSalvarcomo.Click
        On Error GoTo erro
        Salvardlg.ShowDialog()
        If Salvardlg.FileName <> "" Then
            SalvarArquivo(Salvardlg.FileName, is_ArthAng)
            Abrirdlg.FileName = Salvardlg.FileName
            ' The title uses the text before the first dot: "novo.txt" gives "novo".
            a = Split(Salvardlg.FileName, System.IO.Path.DirectorySeparatorChar)
            b = Split(a(a.Length - 1), ".")
            Me.Text = "Ester 2.1 - " & b(0)
            ' The recent entry is found by the old nome(0). It is retagged with "/" and the
            ' current mode, so reopening it reads the saved file that way.
            If nome(0) IsNot Nothing Then
                For Each i In mnuArquivosRecentes.DropDownItems
                    If i.Text = nome(0) Then
                        i.Text = b(0)
                        i.Tag = New Object() {"/", is_ArthAng}
                        i.ToolTipText = Salvardlg.FileName
                        Exit For
                    End If
                Next
            End If
            ' nome is rebuilt from the new name for the next Save As. b(1) needs the chosen name
            ' to contain a dot; otherwise the index error goes to tratarerro.
            ReDim nome(1)
            nome(0) = b(0)
            nome(1) = b(1)
        End If
        Exit Sub
erro:   tratarerro(Err())
    End Sub

    ''' <summary>
    ''' Starts an empty project in plain mode and draws the Schmidt blank net (code 3) whatever
    ''' TipoDiagrama holds. It also disables MétDeArthaudEAngelierToolStripMenuItem.
    ''' </summary>
    Private Sub mnuNovo_Click(sender As Object, e As EventArgs) Handles mnuNovo.Click
        ativarbotoes(True)
        Dados.Visible = True
        mnudados.Checked = True
        Diagrama.Visible = True
        mnuDiagrama.Checked = True
        Desenhar(3, New Bitmap(Diagrama.PictureBox1.Width, Diagrama.PictureBox1.Height), New Pen(Brushes.Black, 2), Diagrama.PictureBox1, "000/00")
        Diagrama.PictureBox1.Enabled = True
        Dados.ListView1.Items.Clear()
        Dados.Text = Strings(3)
        Me.Text = Strings(4)
        ' A new project has no file yet: Save asks for one.
        Abrirdlg.FileName = ""
        Salvardlg.FileName = ""
        is_ArthAng = False
        ativar_arthang(is_ArthAng)
        MétDeArthaudEAngelierToolStripMenuItem.Enabled = False
    End Sub

    Private Sub mnuSair_Click(sender As Object, e As EventArgs) Handles mnuSair.Click
        'Verificar o arquivo foi salvo, se não perguntar se quer salvar
        If Salvardlg.FileName <> "" Then
            msg = MsgBox(Strings(24), MsgBoxStyle.YesNoCancel, "Ester  2.1")
            If msg = MsgBoxResult.Yes Or msg = MsgBoxResult.No Then
                If msg = MsgBoxResult.Yes Then SalvarArquivo(Salvardlg.FileName, is_ArthAng)
                Salvardlg.FileName = ""
                End
            End If
            Exit Sub
        End If
        End
    End Sub

    Private Sub mnuFechar_Click(sender As Object, e As EventArgs) Handles mnuFechar.Click
        ' Cancel keeps everything open. Otherwise every child window is hidden, the table is
        ' emptied and the toolbar buttons are disabled.
        If Salvardlg.FileName <> "" Then
            msg = MsgBox(Strings(24), MsgBoxStyle.YesNoCancel, "Ester  2.1")
            If msg = MsgBoxResult.Yes Or msg = MsgBoxResult.No Then
                If msg = MsgBoxResult.Yes Then SalvarArquivo(Salvardlg.FileName, is_ArthAng)
                Salvardlg.FileName = ""
            ElseIf msg = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If
        Abrirdlg.FileName = Nothing
        Dados.Visible = False
        mnudados.Checked = False
        Diagrama.Visible = False
        mnuDiagrama.Checked = False
        Roseta.Visible = False
        ControleEst.Visible = False
        Conversor.Visible = False
        InserirDados.Visible = False
        ArthAng.Visible = False
        ativarbotoes(False)
        Dados.ListView1.Items.Clear()
        ' Closing leaves plain mode and its four columns.
        is_ArthAng = False
        ativar_arthang(is_ArthAng)
        Me.Text = "Ester 2.1"
    End Sub

    Private Sub mnuSalvar_Click(sender As Object, e As EventArgs) Handles mnuSalvar.Click
        ' Abrirdlg.FileName is set by Open and Save As, and cleared by New, Close and non-"/"
        ' imports. When it is empty, Save falls back to Save As.
        If Abrirdlg.FileName <> "" Then
            SalvarArquivo(Abrirdlg.FileName, is_ArthAng)
        Else : mnuSalvarcomo_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Handles both the layout-edit and save-diagram menus: each shows LayoutDiagrama and restores
    ''' it if minimized.
    ''' </summary>
    Private Sub mnuSalvarDiagrama_Click(sender As Object, e As EventArgs) Handles mnuEditarLayout.Click, mnuSalvarDiagrama.Click
        LayoutDiagrama.Show()
        If LayoutDiagrama.WindowState = FormWindowState.Minimized Then
            LayoutDiagrama.WindowState = FormWindowState.Normal
        End If
    End Sub

    Private Sub mnufrminserir_Click(sender As Object, e As EventArgs) Handles mnufrminserir.Click
        InserirDados.Show()
        If InserirDados.WindowState = FormWindowState.Minimized Then
            InserirDados.WindowState = FormWindowState.Normal
        End If
    End Sub

    Private Sub mnuazimerv2_Click(sender As Object, e As EventArgs) Handles mnuazimerv2.Click
        ' Exports the table with a comma as separator; the ";" item below differs only in the
        ' separator.
        Exportar_dados(",", False)
    End Sub

    Private Sub mnuazimerpv2_Click(sender As Object, e As EventArgs) Handles mnuazimerpv2.Click
        Exportar_dados(";", False)
    End Sub

    Private Sub tbRoseta_Click(sender As Object, e As EventArgs) Handles tbRoseta.Click
        ' The diagram is switched to Schmidt before Roseta is shown, and the statistics button
        ' below does the same before ControleEst.
        trocarDiagrama("Schmidt")
        Roseta.Visible = True
        If Roseta.WindowState = FormWindowState.Minimized Then
            Roseta.WindowState = FormWindowState.Normal
        End If
    End Sub

    Private Sub tbEstatistica_Click(sender As Object, e As EventArgs) Handles tbEstatistica.Click
        trocarDiagrama("Schmidt")
        ControleEst.Visible = True
    End Sub

    Public Sub tbApagar_Click(sender As Object, e As EventArgs) Handles tbApagar.Click
        ' Redraws a blank net for the current diagram type. A TipoDiagrama other than the two
        ' named draws nothing but still enables the picture box.
        If TipoDiagrama = "Schmidt" Then
            Desenhar(3, New Bitmap(Diagrama.PictureBox1.Width, Diagrama.PictureBox1.Height), New Pen(Brushes.Black, 2), Diagrama.PictureBox1, "000/00")
        ElseIf TipoDiagrama = "Tangente" Then
            Desenhar(4, New Bitmap(Diagrama.PictureBox1.Width, Diagrama.PictureBox1.Height), New Pen(Brushes.Black, 2), Diagrama.PictureBox1, "000/00")
        End If
        Diagrama.PictureBox1.Enabled = True
    End Sub

    Private Sub tbSalvar_Click(sender As Object, e As EventArgs) Handles tbSalvar.Click
        mnuSalvar_Click(sender, e)
    End Sub

    Private Sub tbNovo_Click(sender As Object, e As EventArgs) Handles tbNovo.Click
        mnuNovo_Click(sender, e)
    End Sub

    Private Sub tbAbrir_Click(sender As Object, e As EventArgs) Handles tbAbrir.Click
        mnuAbrir_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Plots rows whose type column equals the first default type from Strings(1), the type A&amp;A
    ''' rows are loaded with. It plots every such row when nothing is selected and only the selected
    ''' ones otherwise. Schmidt uses drawing code 0 and Tangente code 5; any other TipoDiagrama
    ''' plots nothing.
    ''' </summary>
    Private Sub tbPolos_Click(sender As Object, e As EventArgs) Handles tbPolos.Click
        On Error GoTo erro
        If TipoDiagrama = "Schmidt" Then
            With Dados.ListView1
                If .SelectedItems.Count = 0 Then
                    For j = 0 To .Items.Count - 1
                        If .Items(j).SubItems(2).Text = Split(Strings(1), ";")(0) Then
                            ' Each point goes onto the current image rather than a new bitmap. It
                            ' is drawn in the colour of the row's subitem 3 and labelled with the
                            ' row's first two columns joined by "/", such as "045/30".
                            Desenhar(0, Diagrama.PictureBox1.Image, New Pen(.Items(j).SubItems(3).ForeColor, 2), Diagrama.PictureBox1, .Items(j).Text & "/" & .Items(j).SubItems(1).Text)
                        End If
                    Next
                Else
                    For j = 0 To .SelectedItems.Count - 1
                        If .SelectedItems(j).SubItems(2).Text = Split(Strings(1), ";")(0) Then
                            Desenhar(0, Diagrama.PictureBox1.Image, New Pen(.SelectedItems(j).SubItems(3).ForeColor, 2), Diagrama.PictureBox1, .SelectedItems(j).Text & "/" & .SelectedItems(j).SubItems(1).Text)
                        End If
                    Next
                End If
            End With
        ElseIf TipoDiagrama = "Tangente" Then
            With Dados.ListView1
                If .SelectedItems.Count = 0 Then
                    For j = 0 To .Items.Count - 1
                        If .Items(j).SubItems(2).Text = Split(Strings(1), ";")(0) Then
                            Desenhar(5, Diagrama.PictureBox1.Image, New Pen(.Items(j).SubItems(3).ForeColor, 2), Diagrama.PictureBox1, .Items(j).Text & "/" & .Items(j).SubItems(1).Text)
                        End If
                    Next
                Else
                    For j = 0 To .SelectedItems.Count - 1
                        If .SelectedItems(j).SubItems(2).Text = Split(Strings(1), ";")(0) Then
                            Desenhar(5, Diagrama.PictureBox1.Image, New Pen(.SelectedItems(j).SubItems(3).ForeColor, 2), Diagrama.PictureBox1, .SelectedItems(j).Text & "/" & .SelectedItems(j).SubItems(1).Text)
                        End If
                    Next
                End If
            End With
        End If
        Exit Sub
erro:    tratarerro(Err())
    End Sub

End Class
