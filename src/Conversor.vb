''' <summary>
''' Converts orientation text (strike and dip) between three notations: an azimuth after N such as
''' "N045/30SE", a quadrant form such as "N30E/20SE", and a bare "120/20" pair. Entries typed in
''' TextBox1 go into ListView1 with a type column. Button1 runs each row through conv toward the
''' notation picked in ListBox1 and fills ListView2. The menu item turns selected ListView2 results
''' into azimuth/dip pairs and adds them to Dados.ListView1. conv keeps its working values in class
''' fields that it resets at the start of every call, and Strings must be set before the form loads
''' because the list boxes, and so the indexes conv receives, are built from it.
''' </summary>
Public Class Conversor
    Dim resultado() As String           'array dos dados a converter da listview1 a enviar para converter
    ''' <summary>
    ''' Output text that conv builds. Like the other working fields below, it is shared between
    ''' calls and cleared at the start of each one.
    ''' </summary>
    Dim dado As String
    Dim coord() As String
    Dim auxrum, auxmer, rumrum, rummer, aux2 As Object
    Dim letras() As Object
    Dim aux As Object
    Dim item, item2 As ListViewItem
    ''' <summary>
    ''' Filled by the caller before the form loads; only elements 1 and 2 are read here.
    ''' </summary>
    Public Strings() As String

    'funcao de conversão
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' ListView2 is rebuilt on every press, so its rows stay in the same order as ListView1.
        ListView2.Items.Clear()
        For Each item As ListViewItem In ListView1.Items

            'coloco o resultado da funçao conv na listview2
            item2 = New ListViewItem
            With item.SubItems(1)
                ' The second column (a type index, or "--") goes in as tipoclar. Because that
                ' argument is ByRef and SubItem.Text is a writable property, VB copies any value
                ' conv assigns back into the column, which happens when the target is azimuth
                ' form.
                resultado = conv(ListBox1.SelectedIndex, item.Text, .Text)
            End With
            ' Element 0 is the converted text and element 1 the type flag, shown in the second
            ' column.
            item2.Text = resultado(0)
            item2.SubItems.Add(resultado(1))
            ListView2.Items.Add(item2)
        Next
    End Sub

    ''' <summary>
    ''' tiposaida is the target notation (0, 1 or 2). tipoclar only steers parsing of azimuth input,
    ''' telling whether the number is a strike (1) or a dip direction (0). conv first detects the
    ''' source notation, then reduces the input to a quadrant angle (auxrum), a strike quadrant
    ''' (rumrum), a dip (auxmer) and dip letters (rummer), and finally builds the target text from
    ''' them.
    ''' </summary>
    Public Function conv(ByVal tiposaida, ByVal atitude, Optional ByRef tipoclar = 1) As String()
        ' This local shadows the class field of the same name and holds the detected source
        ' notation.
        Dim aux As Integer
        ' Lowercasing makes the letter tests case-free; UCase is applied again on return.
        atitude = LCase(atitude)
        dado = ""
        auxmer = "" : auxrum = "" : rumrum = "" : rummer = ""
        ReDim coord(-1)
        ' Text starting with "n" must have at least four characters for GetChar. "n30e/..." has
        ' "e" at position 4, so it is quadrant form (1). "n045/..." has digits at positions 3 and
        ' 4, so it is form 0. Anything else is treated as azimuth form (2).
        If LCase(GetChar(atitude, 1)) = "n" Then
            ReDim letras(2)
            letras(0) = LCase(GetChar(atitude, 3))
            letras(1) = LCase(GetChar(atitude, 4))
            If letras(0) = "e" Or letras(0) = "w" Or letras(1) = "e" Or letras(1) = "w" Then
                aux = 1 'nne ou nse ou
            Else
                aux = 0 'nn/ss ou ne/nw ou ees/ww ou
            End If
        Else
            aux = 2
        End If
        ' When the source already matches the target, the text is returned uppercased, with
        ' tipoclar unchanged.
        If aux = tiposaida Then
            dado = UCase(atitude)
            Return {UCase(dado), tipoclar}
        End If
        'alterar atitudes
        If aux = 2 Then
            coord = Split(atitude, "/")


            ' A leading "n" is stripped and a leading "s" adds 180 through late-bound addition, so
            ' "s30" gives 210. A leading digit keeps the number as it is.
            If GetChar(coord(0), 1) = "n" Then
                auxrum = Replace(coord(0), "n", "")
            End If
            If GetChar(coord(0), 1) = "s" Then
                auxrum = Replace(coord(0), "s", "") + 180
            End If
            If GetChar(coord(0), 1) Like "#" Then
                auxrum = coord(0)
            End If
            If tipoclar = 0 Then
                ' With type 0 the dip direction becomes the strike (dip direction - 90, kept in
                ' 0..359) and is folded into a quadrant. 120 becomes 30 with ne/se, 210 becomes 120,
                ' then nw/sw with 60, and 045 becomes 315, then nw/ne with 45.
                auxrum = (auxrum + 270) Mod 360
                If auxrum >= 0 And auxrum < 90 Then
                    rumrum = "ne"
                    rummer = "se"
                End If
                If auxrum >= 90 And auxrum < 180 Then
                    rumrum = "nw"
                    rummer = "sw"
                    auxrum = 180 - auxrum
                End If
                If auxrum >= 180 And auxrum < 270 Then
                    rumrum = "ne"
                    rummer = "nw"
                    auxrum = auxrum - 180
                End If
                If auxrum >= 270 And auxrum < 360 Then
                    rumrum = "nw"
                    rummer = "ne"
                    auxrum = 360 - auxrum
                End If
            ElseIf tipoclar = 1 Then
                ' With type 1 the number is the strike itself. For example, 40 gives ne/ne, 120
                ' gives nw/se with 60, 200 gives ne/sw with 20, and 300 gives nw/nw with 60. Each
                ' reduction lands below the ranges tested later, so the sequential Ifs never match
                ' twice.
                auxrum = Math.Abs(Convert.ToSingle(auxrum))
                If auxrum >= 0 And auxrum < 90 Then
                    rumrum = "ne"
                    rummer = "ne"
                End If
                If auxrum >= 90 And auxrum < 180 Then
                    rumrum = "nw"
                    rummer = "se"
                    auxrum = 180 - auxrum
                End If
                If auxrum >= 180 And auxrum < 270 Then
                    rumrum = "ne"
                    rummer = "sw"
                    auxrum = auxrum - 180
                End If
                If auxrum >= 270 And auxrum < 360 Then
                    rumrum = "nw"
                    rummer = "nw"
                    auxrum = 360 - auxrum
                End If
            End If
            ' Subtracts one full turn when a value is left at 360 or more.
            If auxrum >= 360 Then
                auxrum = auxrum - 360
            End If
            ' The dip is the text after the slash, as typed.
            auxmer = coord(1)
        ElseIf aux = 0 Then
            aux2 = ""
            coord = Split(atitude, "/")
            ' Takes the last two characters of the dip part: "30se" gives "se", and a bare "30"
            ' gives "30", which the "##" tests below replace with a default set of letters for
            ' each quadrant.
            rummer = GetChar(coord(1), coord(1).Length - 1) + GetChar(coord(1), coord(1).Length)
            ' Removing "n" leaves the azimuth text, for example "045". The range tests that follow
            ' compare it as a number.
            auxrum = Replace(coord(0), "n", "")

            If auxrum >= 0 And auxrum < 90 Then
                rumrum = "ne"
                If rummer Like "##" Then
                    rummer = "ne"

                End If
                ' Converting to Single makes auxrum numeric for the arithmetic in the output step.
                auxrum = Math.Abs(Convert.ToSingle(auxrum))
            ElseIf auxrum >= 90 And auxrum < 180 Then
                rumrum = "nw"
                If rummer Like "##" Then
                    rummer = "se"

                End If
                ' An azimuth of 120 becomes the quadrant angle 60 on the nw side.
                auxrum = 180 - auxrum
            ElseIf auxrum >= 180 And auxrum < 270 Then
                rumrum = "ne"
                If rummer Like "##" Then
                    rummer = "sw"

                End If
                auxrum = auxrum - 180

            ElseIf auxrum >= 270 And auxrum < 360 Then
                rumrum = "nw"
                If rummer Like "##" Then
                    rummer = "nw"
                End If

                auxrum = 360 - auxrum
            End If
            ' The dip is the dip part less its letters, so "5se" gives "5".
            auxmer = Replace(coord(1), rummer, "")
        ElseIf aux = 1 Then
            aux2 = ""
            coord = Split(atitude, "/")
            ' Fixed character positions need exactly "n30e/20se": a two-digit angle and a
            ' two-digit dip, each followed by two letters. One-digit ones get their zero first.
            If coord(0).Length = 3 Then coord(0) = GetChar(coord(0), 1) & "0" & Mid(coord(0), 2)
            If coord(1).Length = 3 Then coord(1) = "0" & coord(1)
            ' For "n30e/20se" this gives rumrum "ne", rummer "se", auxrum "30" and auxmer "20".
            rumrum = GetChar(coord(0), 1) + GetChar(coord(0), 4)
            rummer = GetChar(coord(1), 3) + GetChar(coord(1), 4)
            auxrum = GetChar(coord(0), 2) + GetChar(coord(0), 3)
            auxmer = GetChar(coord(1), 1) + GetChar(coord(1), 2)
        End If
        'tranforma nova atitude
        'a colocar para formato 0
        If tiposaida = 0 Then
            If rumrum = "ne" Then
                If rummer = "ne" Then
                    dado = auxrum
                    rummer = ""
                End If
                If rummer = "se" Then
                    dado = auxrum
                End If
                If rummer = "sw" Then
                    dado = auxrum + 180
                    rummer = ""
                End If
                If rummer = "nw" Then
                    dado = auxrum
                End If

            ElseIf rumrum = "se" Then
                If rummer = "ne" Then
                    dado = 360 - auxrum
                End If
                If rummer = "se" Then
                    dado = 180 - auxrum
                    rummer = ""
                End If
                If rummer = "sw" Then
                    dado = 360 - auxrum
                End If
                If rummer = "nw" Then
                    dado = 360 - auxrum
                    rummer = ""
                End If
            ElseIf rumrum = "sw" Then
                If rummer = "ne" Then
                    dado = auxrum
                    rummer = ""
                End If
                If rummer = "se" Then
                    dado = auxrum
                End If
                If rummer = "sw" Then
                    dado = auxrum + 180
                    rummer = ""
                End If
                If rummer = "nw" Then
                    dado = auxrum
                End If
            ElseIf rumrum = "nw" Then
                If rummer = "ne" Then
                    dado = 360 - auxrum
                End If
                If rummer = "se" Then
                    dado = 180 - auxrum
                    rummer = ""
                End If
                If rummer = "sw" Then
                    dado = 360 - auxrum
                End If
                If rummer = "nw" Then
                    dado = 360 - auxrum
                    rummer = ""
                End If
            End If
            'arranjar formatar dados
            If dado.Length = 1 Then
                dado = "00" + dado
            End If
            If dado.Length = 2 Then
                dado = "0" + dado
            End If
            If Len(auxmer) = 1 Then
                auxmer = "0" & auxmer
            End If
            If dado >= 360 Then
                dado = dado - 360
            End If
            dado = "N" & dado & "/" & auxmer & rummer


            'a colocar para formato 1
        ElseIf tiposaida = 1 Then

            ' auxrum may hold a number, whose Len is its size in bytes, so its text is measured.
            If Len(CStr(auxrum)) = 1 Then
                auxrum = "0" & auxrum
            End If
            If Len(auxmer) = 1 Then
                auxmer = "0" & auxmer
            End If
            ' Quadrant text is built from the first letter, the angle, the second letter, and then
            ' the dip. For example, nw, 60, "30" and "sw" give "N60W/30SW" once uppercased.
            dado = GetChar(rumrum, 1) & auxrum & GetChar(rumrum, 2) & "/" & auxmer & rummer
            'a colocar para formato 2
        ElseIf tiposaida = 2 Then

            ' Target form 2 produces a single azimuth and records its kind in tipoclar: 1 when it
            ' is a strike and 0 when it is a dip direction. For example, ne/se with 30 gives 120
            ' with type 0. Fed back as "120/20" with type 0, that becomes (120+270) Mod 360 = 30
            ' with ne/se again.
            If rumrum = "ne" Then

                If rummer = "ne" Then
                    dado = auxrum
                    tipoclar = 1
                End If
                If rummer = "se" Then
                    dado = auxrum + 90
                    tipoclar = 0
                End If
                If rummer = "sw" Then
                    dado = auxrum + 180
                    tipoclar = 1
                End If
                If rummer = "nw" Then
                    dado = auxrum + 270
                    tipoclar = 0
                End If
            ElseIf rumrum = "se" Then

                If rummer = "ne" Then
                    dado = 180 - auxrum + 270
                    tipoclar = 0
                End If
                If rummer = "se" Then
                    dado = 180 - auxrum
                    tipoclar = 1
                End If
                If rummer = "sw" Then
                    dado = 180 - auxrum + 90
                    tipoclar = 0
                End If
                If rummer = "nw" Then
                    dado = 180 - auxrum + 180
                    tipoclar = 1
                End If
            ElseIf rumrum = "sw" Then

                If rummer = "ne" Then
                    dado = auxrum + 180 + 180
                    tipoclar = 1
                End If
                If rummer = "se" Then
                    dado = auxrum + 180 + 270
                    tipoclar = 0
                End If
                If rummer = "sw" Then
                    dado = auxrum + 180
                    tipoclar = 1
                End If
                If rummer = "nw" Then
                    dado = auxrum + 180 + 90
                    tipoclar = 0
                End If
            ElseIf rumrum = "nw" Then

                If rummer = "ne" Then
                    dado = 360 - auxrum + 90
                    tipoclar = 0
                End If
                If rummer = "se" Then
                    dado = 360 - auxrum + 180
                    tipoclar = 1
                End If
                If rummer = "sw" Then
                    dado = 360 - auxrum + 270
                    tipoclar = 0
                End If
                If rummer = "nw" Then
                    dado = 360 - auxrum
                    tipoclar = 1
                End If
            End If
            ' Values of 360 or more wrap back before the padding, so 405 gives "045".
            If dado >= 360 Then
                dado = dado - 360
            End If
            ' Padding comes after the wrap, so the result always has three digits.
            If dado.Length = 1 Then
                dado = "00" + dado
            End If
            If dado.Length = 2 Then
                dado = "0" + dado
            End If
            If Len(auxmer) = 1 Then
                auxmer = "0" & auxmer
            End If
            dado = dado & "/" & auxmer
        End If
        ' The type flag travels as text in element 1, next to the uppercased result.
        Return {UCase(dado), tipoclar}
    End Function


    ''' <summary>
    ''' Closing by the user only hides the form, so the same instance, with its language and its
    ''' place in the main window, is kept for reuse.
    ''' </summary>
    Private Sub Conversor_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            Me.Visible = False
            e.Cancel = True
        Else
            Me.Close()
        End If
    End Sub

    Public Sub Conversor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Strings must hold at least three elements before the form loads. Elements 1 and 2 are
        ' ";"-separated lists for the type and target-notation boxes, and their order defines the
        ' index values conv relies on. The lists are cleared first, as Load runs again when the form
        ' first shows.
        ListBox2.Items.Clear()
        ListBox1.Items.Clear()
        For Each X As String In Strings(1).Split(";")
            ListBox2.Items.Add(X)
        Next
        For Each X As String In Strings(2).Split(";")
            ListBox1.Items.Add(X)
        Next
        ' Selecting the first entries means SelectedIndex is never -1 when Button1 or Button2 read
        ' it.
        ListBox1.SelectedIndex = 0
        ListBox2.SelectedIndex = 0
        Me.AcceptButton = Button2
        ' The form opens as a child window inside Geral.
        Me.MdiParent = Geral
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        item = New ListViewItem(TextBox1.Text)
        item.Tag = ListBox2.SelectedIndex
        ' This test is case-sensitive, so only uppercase E or W marks quadrant input. That input
        ' carries its own letters, so it gets "--" instead of a type index.
        If InStr(TextBox1.Text, "E") <> 0 Or InStr(TextBox1.Text, "W") <> 0 Then
            item.SubItems.Add("--")
        Else
            item.SubItems.Add(ListBox2.SelectedIndex)
        End If
        ListView1.Items.Add(item)
        ' Selecting the whole text lets the next entry overwrite it directly.
        TextBox1.Focus()
        TextBox1.SelectionStart = 0
        TextBox1.SelectionLength = TextBox1.Text.Length
    End Sub


    Private Sub ListView1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        ' Delete removes every selected input row.
        If e.KeyCode = Keys.Delete Then
            For Each item As ListViewItem In ListView1.SelectedItems
                item.Remove()
            Next
        End If
    End Sub

    Private Sub AdicionarOsDadosAoProjetoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdicionarOsDadosAoProjetoToolStripMenuItem.Click
        For Each item In ListView2.SelectedItems
            item2 = New ListViewItem
            ReDim resultado(1)
            ' Rows starting with "N" are converted to azimuth form first. An "E" or "W" at
            ' position 4, as in "N30E/...", marks quadrant form; digits there, as in "N045/...",
            ' mark form 0. Other rows are already azimuth/dip pairs.
            If GetChar(item.Text, 1) = "N" Then
                ReDim letras(0)
                letras(0) = StrConv(GetChar(item.Text, 4), VbStrConv.Lowercase)
                If letras(0) = "e" Or letras(0) = "w" Then
                    resultado(0) = conv(2, item.Text, 1)(0)
                Else
                    resultado(0) = conv(2, item.Text, 0)(0)
                End If
            Else
                resultado(0) = item.Text
            End If
            ' The "azimuth/dip" text is split so that each part fills its own column.
            resultado = Split(resultado(0), "/")
            item2.Text = resultado(0)
            item2.SubItems.Add(resultado(1))
            ' The third column gets the first entry of Geral's ";"-separated list, and the fourth
            ' gets the fixed text "255, 0, 0, 0".
            item2.SubItems.Add(Split(Geral.Strings(1), ";")(0))
            item2.SubItems.Add("255, 0, 0, 0")
            Dados.ListView1.Items.Add(item2)
        Next
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter adds the typed entry in the same way as pressing Button2.
            Button2_Click(New System.Object, New System.EventArgs)
        End If
    End Sub
End Class
