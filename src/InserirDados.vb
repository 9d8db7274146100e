Public Class InserirDados

    Private a() As String
    Private cor As Color

    Public Strings() As String

    ''' <summary>
    ''' Closing by the user only hides the form, so the same instance, with its language and its
    ''' place in the main window, is kept for reuse.
    ''' </summary>
    Private Sub InserirDados_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            Me.Visible = False
            e.Cancel = True
        Else
            Me.Close()
        End If
    End Sub

    Public Sub InserirDados_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' carrega os dados de inserimento
        txtDados.Text = Strings(0).Replace("{newline}", vbNewLine)
        ' The form may first show at another size with no Resize event.
        InserirDados_Resize(sender, e)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Coloca os dados inseridos na shell e insere na matriz de forca
        Dim aplica As String
        ' Rows end with CR LF or, typed with Enter under Mono, LF alone.
        Dim comandos() As String = Split(Replace(txtDados.Text, vbCrLf, vbLf), vbLf)
        Dim per As String
        Dim cp() As String
        Dim r() As String
        Dim n As Integer
        Dim cor As Color
        Dim su As String
        ' flag para ver se existem comandos desconhecidos
        Dim err As Boolean = False
        For n = 0 To comandos.Count - 1 Step 1
            ' Runs of spaces are collapsed so they do not produce extra fields when the row is
            ' split.
            Do While InStr(comandos(n), "  ") > 0
                comandos(n) = Replace(comandos(n), "  ", " ")
            Loop
            comandos(n) = Replace(comandos(n), "   ", " ")
            ' Markers added to unreadable rows on an earlier click are stripped first, so the same
            ' rows can be corrected and inserted again.
            comandos(n) = Replace(comandos(n), Strings(1), "")
            comandos(n) = Replace(comandos(n), Strings(2), "")
            If Microsoft.VisualBasic.Left(comandos(n), 1) = "#" Or Len(comandos(n)) <= 1 Then Continue For
            ' The number of space-separated fields picks the row format: 1 is the value alone, 2
            ' adds the flag, 3 adds the colour, 5 adds the second value; any other count is marked
            ' as unreadable.
            cp = Split(comandos(n), " ")
            If cp.Count = 1 Then
                r = Conversor.conv(2, cp(0), 1)
                a = Split(r(0), "/")
                If r(1) = 0 Then
                    Dados.Inserir(a(0), a(1), "p", Color.Black, "361", "91", Nothing)
                Else
                    Dados.Inserir(a(0), a(1), "l", Color.Black, "361", "91", Nothing)
                End If
            ElseIf cp.Count = 2 Then
                If LCase(cp(1)) = "p" Then
                    aplica = Conversor.conv(2, cp(0), 0)(0)
                    a = Split(aplica, "/")
                    Dados.Inserir(a(0), a(1), "P", Color.Black, "361", "91", Nothing)
                ElseIf LCase(cp(1)) = "l" Then
                    aplica = Conversor.conv(2, cp(0), 1)(0)
                    a = Split(aplica, "/")
                    Dados.Inserir(a(0), a(1), "L", Color.Black, "361", "91", Nothing)
                Else
                    comandos(n) = Strings(1) & comandos(n)
                    err = True
                End If
            ElseIf cp.Count = 3 Then
                r = Conversor.conv(2, cp(0), 1)
                aplica = r(0)
                a = Split(aplica, "/")
                If LCase(cp(1)) = "p" Then
                    per = "P"
                ElseIf LCase(cp(1)) = "l" Then
                    per = "L"
                ElseIf LCase(cp(1)) = "-" Then
                    ' A "-" flag leaves the choice to the conversion result: 0 gives "P", anything
                    ' else "L".
                    If r(1) = 0 Then
                        per = "P"
                    Else
                        per = "L"
                    End If
                Else
                    comandos(n) = Strings(1) & comandos(n)
                    err = True
                    Continue For
                End If
                r = Split(cp(2), ",")
                ' The colour is written as "R,G,B", for example "255,0,0"; each part must be an
                ' integer from 0 to 255. Any other colour marks the row as unreadable.
                Try
                    cor = Color.FromArgb(r(0), r(1), r(2))
                Catch
                    comandos(n) = Strings(1) & comandos(n)
                    err = True
                    Continue For
                End Try
                Dados.Inserir(a(0), a(1), per, cor, "361", "91", Nothing)
            ElseIf cp.Count = 5 Then
                r = Conversor.conv(2, cp(0), 1)
                aplica = r(0)
                a = Split(aplica, "/")
                If LCase(cp(1)) = "p" Then
                    per = "P"
                ElseIf LCase(cp(1)) = "l" Then
                    per = "L"
                ElseIf LCase(cp(1)) = "-" Then
                    If r(1) = 0 Then
                        per = "P"
                    Else
                        per = "L"
                    End If
                Else
                    comandos(n) = Strings(1) & comandos(n)
                    err = True
                    Continue For
                End If
                r = Split(cp(2), ",")
                Try
                    cor = Color.FromArgb(r(0), r(1), r(2))
                Catch
                    comandos(n) = Strings(1) & comandos(n)
                    err = True
                    Continue For
                End Try
                r = Conversor.conv(2, cp(4), 1)
                aplica = r(0)
                r = Split(aplica, "/")
                Dados.Inserir(a(0), a(1), per, cor, r(0), r(1), su)
            Else
                comandos(n) = Strings(2) & comandos(n)
                err = True
            End If
        Next
        ' The text is written back with the markers included, so the user can see which rows were
        ' rejected.
        txtDados.Text = Join(comandos, vbNewLine)
        If err = True Then MsgBox(Strings(3).Replace("{newline}", vbNewLine), vbOKOnly)
    End Sub

    Public Function colar_dados(ByVal copyboard As String)
        ' copiar dados para inserir
        ' separa os dados
        a = Split(Replace(copyboard, vbCrLf, vbLf), vbLf)
        For linha As Integer = 0 To a.Length - 1
            ' Only the first tab becomes "/" and later tabs become spaces, so a pasted row
            ' "12<tab>5<tab>p" turns into "12/5 p", the layout the insert button parses.
            a(linha) = Replace(a(linha), Chr(9), "/", 1, 1)
            a(linha) = Replace(a(linha), Chr(9), " ")
        Next
        copyboard = String.Join(vbNewLine, a)
        ' coloca tabs e brs na caixa de dados
        ' Shown first: its first Load puts the instructions alone in the box.
        Me.Show()
        txtDados.Text = Strings(0).Replace("{newline}", vbNewLine) & vbNewLine & copyboard
    End Function

    Private Sub txtDados_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDados.KeyDown
        ' ao colar um texto com tab para separar as informaçoes, substitui o tab pela barra
        ' utilizado para copiar e colar do excel sem muito trabalho
        ' The text box would paste only after this event, so the paste is done here: in each pasted
        ' row the first tab becomes "/" and the others spaces.
        If e.Control = True And e.KeyCode = Keys.V Then
            txtDados.SelectedText = Replace(System.Text.RegularExpressions.Regex.Replace(Clipboard.GetText(), "(?m)^([^\t\n]*)\t", "$1/"), Chr(9), " ")
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub InserirDados_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' ajusta os componentes ao tamanho do form
        txtDados.Width = Me.Width - 18
        txtDados.Height = Me.Height - 77
        Button1.Left = Me.Width - 106
        Button1.Top = Me.Height - 70
    End Sub

End Class
