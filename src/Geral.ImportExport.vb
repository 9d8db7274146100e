Imports System.IO

Partial Public Class Geral
    Inherits System.Windows.Forms.Form

#Region "Variaveis"
#End Region

    Structure Recente
        Public Text As String
        Public Tag As Object
        Public ToolTipText As String
        Public ForeColor As Color
    End Structure

#Region "Itens Consultados Recentemente"
    Private Sub mnuRecente9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuRecente9.Click
        ' A slot showing "<Strings(6)>" or with an empty tooltip is empty and does nothing. The
        ' tooltip holds the project path.
        If (MnuRecente9.ToolTipText <> "") And (MnuRecente9.Text <> "<" & Strings(6) & ">") Then
            If (System.IO.File.Exists(MnuRecente9.ToolTipText)) Then
                ' Tag(0) and Tag(1) are passed unchanged to abrirprojeto.
                abrirprojeto(MnuRecente9.Tag(0), MnuRecente9.ToolTipText, MnuRecente9.Tag(1))
            Else
                aux = MsgBox(String.Format(Strings(7), MnuRecente9.Text), MsgBoxStyle.YesNo)
                If aux = MsgBoxResult.Yes Then
                    'Com a opção sim, apagar o projeto Recente
                    With MnuRecente9
                        .Text = "<" & Strings(6) & ">"
                        ' This is the same Tag shape as a filled slot, so index 0 and 1 still
                        ' exist.
                        .Tag = New Object() {"/", False}
                        .ToolTipText = ""
                        .ForeColor = Color.Gray
                    End With

                End If
            End If
        End If
    End Sub
#End Region

#Region "Menu/Barra de Acesso Rápido Rotação"
    Private Sub RotacionarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RotacionarToolStripMenuItem.Click
        Rotacao.Show()
        ' Show does not restore a minimized window, so the state is reset here.
        If Rotacao.WindowState = FormWindowState.Minimized Then
            Rotacao.WindowState = FormWindowState.Normal
        End If
    End Sub
#End Region

    Private Sub txtcor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcor.SelectedIndexChanged
        ' Index 4 is the entry that opens the colour dialog. Tag gets the colour as HTML text, a
        ' known name such as "Red" or "#RRGGBB" for other colours.
        If txtcor.SelectedIndex = 4 Then
            'Abre a caixa de diálogo com as cores locais
            ColorDialog1.Color = Nothing
            ColorDialog1.ShowDialog()
            If ColorDialog1.Color <> Nothing Then
                txtcor.Tag = ColorTranslator.ToHtml(ColorDialog1.Color)
            End If
        End If
    End Sub

#Region "Importar e Exportar Dados"
    Private Sub DadosDoStereonetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DadosDoStereonetToolStripMenuItem.Click
        ' The dialog is shared with project opening, so its name and filter are saved here and
        ' restored below. The name is set to "" so that a cancelled dialog skips the import.
        antes = New Object(1) {}
        antes(0) = Abrirdlg.FileName
        antes(1) = Abrirdlg.Filter
        Abrirdlg.FileName = ""
        Abrirdlg.Filter = Strings(25)
        Abrirdlg.ShowDialog()
        If Abrirdlg.FileName <> "" Then
            If Me.Text = "Ester 2.1" Then
                Dados.Visible = True
                Diagrama.Visible = True
                Dados.ListView1.Items.Clear()
                ' The imported file is in another format, so it is not kept as the save name: closing
                ' does not offer to write the project over it, and Save asks for a file.
                Salvardlg.FileName = ""

                'Extrair o nome do arquivo
                nome = Split(Abrirdlg.SafeFileName, ".")
                'Atribuir ao título da janela o nome do arquivo
                Me.Text = "Ester 2.1 - " & nome(0)
                'Redefinir transformação e dados
                Desenhar(3, New Bitmap(Diagrama.PictureBox1.Width, Diagrama.PictureBox1.Height), New Pen(Brushes.Black, 2), Diagrama.PictureBox1, "000/00")
                Diagrama.PictureBox1.Enabled = True
                ativarbotoes(True)

            End If
            importarstereonet(Abrirdlg.FileName)
        End If
        'Volta o arquivo aberto ao estado anterior
        Abrirdlg.FileName = antes(0)
        Abrirdlg.Filter = antes(1)
    End Sub

    Private Sub DadosDoRocscienceDipsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DadosDoRocsoftwareDipsToolStripMenuItem.Click
        antes = New Object(1) {}
        antes(0) = Abrirdlg.FileName
        antes(1) = Abrirdlg.Filter
        Abrirdlg.FileName = ""
        Abrirdlg.Filter = Strings(26)
        Abrirdlg.ShowDialog()
        If Abrirdlg.FileName <> "" Then
            If Me.Text = "Ester 2.1" Then
                Dados.Visible = True
                Diagrama.Visible = True
                'Recomendavel fechar todos os projetos abertos para abrir um novo.
                Dados.ListView1.Items.Clear()
                Salvardlg.FileName = ""

                'Extrair o nome do arquivo
                nome = Split(Abrirdlg.SafeFileName, ".")
                'Atribuir ao título da janela o nome do arquivo
                Me.Text = "Ester 2.1 - " & nome(0)
                'Redefinir transformação e dados
                Desenhar(3, New Bitmap(Diagrama.PictureBox1.Width, Diagrama.PictureBox1.Height), New Pen(Brushes.Black, 2), Diagrama.PictureBox1, "000/00")
                Diagrama.PictureBox1.Enabled = True
                ativarbotoes(True)

            End If
            importardips(Abrirdlg.FileName)
        End If
        'Volta o arquivo aberto ao estado anterior
        Abrirdlg.FileName = antes(0)
        Abrirdlg.Filter = antes(1)
    End Sub

    Private Sub DadosDoStereonetToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DadosDoStereonetToolStripMenuItem1.Click
        'Inicia um vetor para guardar os originais e redefine os atuais de acordo com a ação
        antes = New Object(1) {}
        ReDim b(0)
        antes(0) = Salvardlg.FileName
        antes(1) = Salvardlg.Filter
        Salvardlg.FileName = ""
        Salvardlg.Filter = Strings(25)
        Salvardlg.ShowDialog()
        If Salvardlg.FileName <> "" Then
            ' Only the last dot-separated piece is taken as the extension. "C:\dados\falhas.txt"
            ' gives b(0) = "txt" and aux = "C:\dados\falhas". A name with no dot leaves aux empty
            ' and the whole name in b(0).
            a = Split(Salvardlg.FileName, ".")

            b(0) = a(a.Length - 1)
            ReDim Preserve a(a.Length - 2)
            'Remonta o nome do arquivo
            aux = Join(a, ".")
            'Chama a função exportar
            exportarstereonet(aux, b(0))

        End If
        'Volta o arquivo aberto ao estado anterior
        Salvardlg.FileName = antes(0)
        Salvardlg.Filter = antes(1)
    End Sub

    Private Sub DadosDoRocscienceDipsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DadosDoRocsoftwareDipsToolStripMenuItem1.Click
        'Inicia um vetor para guardar os originais e redefine os atuais de acordo com a ação
        antes = New Object(1) {}
        ReDim b(0)
        antes(0) = Salvardlg.FileName
        antes(1) = Salvardlg.Filter
        Salvardlg.FileName = ""
        Salvardlg.Filter = Strings(26)
        Salvardlg.ShowDialog()
        If Salvardlg.FileName <> "" Then
            a = Split(Salvardlg.FileName, ".")

            b(0) = a(a.Length - 1)
            ReDim Preserve a(a.Length - 2)
            'Remonta o nome do arquivo
            aux = Join(a, ".")
            'Chama a função exportar
            exportardips(aux, b(0))

        End If
        'Volta o arquivo aberto ao estado anterior
        Salvardlg.FileName = antes(0)
        Salvardlg.Filter = antes(1)
    End Sub

    Private Sub MétDeArthaudEAngelierToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MétDeArthaudEAngelierToolStripMenuItem.Click
        ArthAng.Show()
        ' Show does not restore a minimized window, so the state is reset here.
        If ArthAng.WindowState = FormWindowState.Minimized Then
            ArthAng.WindowState = FormWindowState.Normal
        End If
    End Sub

    Private Sub ComoLineamentosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComoLineamentosToolStripMenuItem.Click
        Importar_dados("L", ",")
    End Sub

    Private Sub ComoPlanosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComoPlanosToolStripMenuItem.Click
        Importar_dados("P", ",")
    End Sub

    Private Sub ComoLineamentosToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComoLineamentosToolStripMenuItem1.Click
        Importar_dados("L", ";")
    End Sub

    Private Sub ComoPlanosToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComoPlanosToolStripMenuItem1.Click
        Importar_dados("P", ";")
    End Sub

    'Função Importar dados com um parâmetro opcional que vale falso caso não atribuído
    Public Sub Importar_dados(ByVal Tipo As String, ByVal Separador As String, Optional ByVal ArthAng As Boolean = False)
        ' A failure anywhere below jumps to Er, which closes file 1, restores the dialog and reports
        ' the error. That covers a line with too few fields and non-numeric text.
        On Error GoTo Er
        antes = New Object(1) {}
        antes(0) = Abrirdlg.Filter
        antes(1) = Abrirdlg.FileName
        Abrirdlg.Filter = Strings(27)
        ' The name is cleared first, so a cancelled dialog imports nothing; it is restored below.
        Abrirdlg.FileName = ""
        Abrirdlg.ShowDialog()
        If Abrirdlg.FileName = "" Then GoTo Fim
        FileOpen(1, Abrirdlg.FileName, OpenMode.Input)
        ' An unchanged title means no project is open, so the windows are set up once. Any later
        ' import appends to the current list instead of clearing it.
        If Me.Text = "Ester 2.1" Then
            Dados.Visible = True
            Diagrama.Visible = True
            ' Clearing the save name here means closing after a text import does not ask to save.
            Salvardlg.FileName = ""

            'Extrair o nome do arquivo
            nome = Split(Abrirdlg.SafeFileName, ".")
            Abrirdlg.FileName = ""
            'Atribuir ao título da janela o nome do arquivo
            Me.Text = "Ester 2.1 - " & nome(0)
            'Redefinir transformação e dados
            Desenhar(3, New Bitmap(Diagrama.PictureBox1.Width, Diagrama.PictureBox1.Height), New Pen(Brushes.Black, 2), Diagrama.PictureBox1, "000/00")
            Diagrama.PictureBox1.Enabled = True
            Dados.ListView1.Items.Clear()
            ativarbotoes(True)
        End If
        While Not EOF(1)
            Dim valores() As String = Split(LineInput(1), Separador)
            ' A six-character first field keeps only its 4th to 6th characters as the azimuth, so
            ' "abc045" gives 45. Fields of any other length must be plain numbers.
            If valores(0).Length = 6 Then
                Azimute = CInt(GetChar(valores(0), 4) & GetChar(valores(0), 5) & GetChar(valores(0), 6))
            Else
                Azimute = CInt(valores(0))
            End If
            Mergulho = CInt(valores(1))
            corb = Color.Black
            ' The mode comes from the form field is_ArthAng, not from the optional parameter. In
            ' that mode every line needs five fields, read in the same order that Exportar_dados
            ' writes them.
            If is_ArthAng = False Then
                ' Plain planes and lines get "361", "91" and Nothing in place of the three
                ' qualitative fields.
                Dados.Inserir(Azimute, Mergulho, Tipo, corb, "361", "91", Nothing)
            End If
            If is_ArthAng = True Then
                Dados.Inserir(Azimute, Mergulho, Tipo, corb, valores(2), valores(3), valores(4))
            End If
        End While
Fim:    Abrirdlg.Filter = antes(0)
        Abrirdlg.FileName = antes(1)
        ' File number 1 is fixed, so it must be closed on both exits or the next import cannot
        ' open it.
        FileClose(1)
        Exit Sub
Er:     FileClose(1)
        Abrirdlg.Filter = antes(0)
        Abrirdlg.FileName = antes(1)
        tratarerro(Err())
    End Sub

    'Isso funciona assim: Na exportação ela primeiro chama o diálogo no qual você escolhe o arquivo para salvar, depois escreve ligando o ponto ao separador pedido.
    Public Sub Exportar_dados(ByVal Separador As String, Optional ByVal is_ArthAng As Boolean = False)
        antes = New Object(0) {}
        Dados.Visible = True
        Diagrama.Visible = True
        antes(0) = Salvardlg.FileName
        ' The name is cleared first, so a cancelled dialog writes nothing.
        Salvardlg.FileName = ""
        Salvardlg.ShowDialog()
        If Salvardlg.FileName = "" Then
            Salvardlg.FileName = antes(0)
            Exit Sub
        End If

        ' The writer is created before the list is checked, so exporting an empty list still
        ' leaves an empty file, closed at Er.
        arq = New StreamWriter(Salvardlg.FileName)
        On Error GoTo Er
        If Dados.ListView1.Items.Count = 0 Then GoTo Er
        If is_ArthAng = False Then
            For i = 0 To Dados.ListView1.Items.Count - 1
                With Dados.ListView1.Items(i)
                    arq.Write(.Text & Separador & .SubItems(1).Text & vbCrLf)
                End With
            Next
        End If
        If is_ArthAng = True Then
            For i = 0 To Dados.ListView1.Items.Count - 1
                With Dados.ListView1.Items(i)
                    ' Columns 4 to 6 are the qualitative columns added by ativar_arthang, written
                    ' after azimuth (Text) and dip (SubItems(1)).
                    arq.Write(.Text & Separador & .SubItems(1).Text & Separador & .SubItems(4).Text & Separador & .SubItems(5).Text & Separador & .SubItems(6).Text & vbCrLf)
                End With
            Next
        End If
Er:
        arq.Close()
        ' An empty list comes here with no error; a failed write is reported.
        If Err.Number <> 0 Then tratarerro(Err())
        Salvardlg.FileName = antes(0)

    End Sub

    Private Sub ComoPlanoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComoPlanoToolStripMenuItem.Click
        Importar_dados("P", " ")
    End Sub

    Private Sub ComoLineamentosToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComoLineamentosToolStripMenuItem2.Click
        Importar_dados("L", " ")
    End Sub

    Private Sub ComoPlanosToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComoPlanosToolStripMenuItem2.Click
        Importar_dados("P", vbTab)
    End Sub

    Private Sub ComoLineamentosToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComoLineamentosToolStripMenuItem3.Click
        Importar_dados("L", vbTab)
    End Sub

    Private Sub DadosSeparadosPorVírgulaToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DadosSeparadosPorVírgulaToolStripMenuItem.Click
        Importar_dados("P", ",", True)
        ' After the import, the Arthaud-Angelier window is opened on the loaded data.
        MétDeArthaudEAngelierToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub DadosSeparadosPorPontoEVírgulaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DadosSeparadosPorPontoEVírgulaToolStripMenuItem.Click
        Importar_dados("P", ";", True)
        MétDeArthaudEAngelierToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub DadosSeparadosPorTabToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DadosSeparadosPorTabToolStripMenuItem.Click
        Importar_dados("P", vbTab, True)
        MétDeArthaudEAngelierToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub DadosSeparadosPorEspaçoÚnicoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DadosSeparadosPorEspaçoÚnicoToolStripMenuItem.Click
        Importar_dados("P", " ", True)
        MétDeArthaudEAngelierToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub DadosEstiloAzimuteMergulhoToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DadosEstiloAzimuteMergulhoToolStripMenuItem1.Click
        Exportar_dados(" ")
    End Sub

    Private Sub DadosEstiloAzimuteTabMergulhoToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DadosEstiloAzimuteTabMergulhoToolStripMenuItem1.Click
        Exportar_dados(vbTab)
    End Sub

    Private Sub mnuSchmidt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSchmidt.Click
        trocarDiagrama("Schmidt")
    End Sub

    Private Sub mnuTangente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTangente.Click
        trocarDiagrama("Tangente")
    End Sub

    Private Sub NovoArthaudEAngelierToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NovoArthaudEAngelierToolStripMenuItem.Click
        ativarbotoes(True)
        Dados.Visible = True
        mnudados.Checked = True
        Diagrama.Visible = True
        mnuDiagrama.Checked = True

        Desenhar(3, New Bitmap(Diagrama.PictureBox1.Width, Diagrama.PictureBox1.Height), New Pen(Brushes.Black, 2), Diagrama.PictureBox1, "000/00")
        Diagrama.PictureBox1.Enabled = True
        Dados.ListView1.Items.Clear()
        Dados.Text = Strings(3)

        ' With this title the imports no longer take the "Ester 2.1" branch, so their data is
        ' added to the new Arthaud-Angelier list.
        Me.Text = Strings(4) & " - " & "Arthaud & Angelier"
        Abrirdlg.FileName = ""
        Salvardlg.FileName = ""

        is_ArthAng = True
        ativar_arthang(is_ArthAng)
        MétDeArthaudEAngelierToolStripMenuItem.Enabled = True
    End Sub

    Function ativar_arthang(ByVal opcao As Boolean)
        'Ativar ou não dos dados qualitativos
        If opcao = True Then
            ' Strings(28) holds the three column headers separated by ";". A table that has them
            ' already keeps them.
            If Dados.ListView1.Columns.Count < 7 Then
                Dados.ListView1.Columns.Add(Strings(28).Split(";")(0))
                Dados.ListView1.Columns.Add(Strings(28).Split(";")(1))
                Dados.ListView1.Columns.Add(Strings(28).Split(";")(2))
            End If
        Else
            ' Remove the three columns added above.
            Try
                ' The columns are removed from the highest index down, so no index shifts before
                ' it is removed. The Try ignores the case where the columns were never added.
                Dados.ListView1.Columns.RemoveAt(6)
                Dados.ListView1.Columns.RemoveAt(5)
                Dados.ListView1.Columns.RemoveAt(4)
            Catch
            End Try
        End If
        ToolStripLabel5.Visible = opcao
        ToolStripLabel6.Visible = opcao
        ToolStripLabel7.Visible = opcao
        txtazilin.Visible = opcao
        txtmerlin.Visible = opcao
        txttipolin.Visible = opcao
        ToolStripSeparator15.Visible = opcao
        ToolStripSeparator16.Visible = opcao
        ToolStripSeparator21.Visible = opcao

        'Aplicar isso
        Dados.ToolStripSeparator2.Visible = opcao
        Dados.txtAzilin2.Visible = opcao
        Dados.txtMerlin2.Visible = opcao
        Dados.txtTipoLin2.Visible = opcao
    End Function

    Private Sub DadosSeparadosPorVírgulaToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DadosSeparadosPorVírgulaToolStripMenuItem1.Click
        Exportar_dados(",", True)
    End Sub

    Private Sub DadosSeparadosPorPontoEVírgulaToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DadosSeparadosPorPontoEVírgulaToolStripMenuItem1.Click
        Exportar_dados(";", True)
    End Sub

    Private Sub DadosSeparadosPorTabToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DadosSeparadosPorTabToolStripMenuItem1.Click
        Exportar_dados(vbTab, True)
    End Sub

    Private Sub DadosSeparadosPorEspaçoÚnicoToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DadosSeparadosPorEspaçoÚnicoToolStripMenuItem1.Click
        Exportar_dados(" ", True)
    End Sub
#End Region

    'Isso é feito para evitar uma caixa de texto dupla, e para que o usuário a coloque o valor em primeiro lugar.
#Region "Caixas de Textos"
    Private Sub txtAzilin_Gotfocus(sender As Object, e As EventArgs) Handles txtazilin.GotFocus
        With txtazilin
            .ForeColor = Color.Black
            ' Every focus clears the box, including a value typed earlier. The length is limited
            ' to the 3 digits of an azimuth.
            .Text = ""
            .MaxLength = 3
        End With
    End Sub

    Private Sub txtAzilin_LostFocus(sender As Object, e As EventArgs) Handles txtazilin.LostFocus
        With txtazilin
            If .Text = "" Then
                .ForeColor = Color.Silver
                ' MaxLength is raised before the placeholder is put back, and the grey colour
                ' marks it as not a value.
                .MaxLength = 20
                .Text = "---"
            End If
        End With
    End Sub

    Private Sub txtmerlin_Gotfocus(sender As Object, e As EventArgs) Handles txtmerlin.GotFocus
        With txtmerlin
            .ForeColor = Color.Black
            ' Every focus clears the box. The length is limited to the 2 digits of a dip.
            .Text = ""
            .MaxLength = 2
        End With
    End Sub

    Private Sub txtmerlin_LostFocus(sender As Object, e As EventArgs) Handles txtmerlin.LostFocus
        With txtmerlin
            If .Text = "" Then
                .ForeColor = Color.Silver
                .MaxLength = 20
                .Text = "--"
            End If
        End With
    End Sub

    Private Sub txtTipolin_Gotfocus(sender As Object, e As EventArgs) Handles txttipolin.GotFocus
        With txttipolin
            .ForeColor = Color.Black
            .Text = ""
        End With
    End Sub

    Private Sub txtTipolin_LostFocus(sender As Object, e As EventArgs) Handles txttipolin.LostFocus
        With txttipolin
            If .Text = "" Then
                .ForeColor = Color.Silver
            End If
        End With
    End Sub
#End Region

    Private Sub Geral_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If Salvardlg.FileName <> "" Then
            'Enquando não foi salvo o projeto, o programa vai perguntar.
            'Depois de salvo, "filename" é gravado e o arquivo é salvo diretamente
            'Escolher entre Salvar? Não salvar? Cancelar o fechamento?
            msg = MsgBox(Strings(24), MsgBoxStyle.YesNoCancel, "Ester  2.1")
            'Caso a resposta seja SIM ou não, feche o projeto.
            If msg = MsgBoxResult.Yes Or msg = MsgBoxResult.No Then
                If msg = MsgBoxResult.Yes Then SalvarArquivo(Salvardlg.FileName, is_ArthAng)
                ' The save name is cleared, so any further Closing for
                ' this form goes through the branch without a prompt.
                Salvardlg.FileName = ""
                ' Closing the main window ends the program. Application.Exit here made Mono raise
                ' this event again without end.
            Else
                'Se o usuário cancelar o fechamento, cancelar o evento fechar.
                e.Cancel = True
            End If
        Else
            'Caso já tenha sido salvo, ou nada tenha sido mexido, fechar normalmente.
        End If
    End Sub

End Class
