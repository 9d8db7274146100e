''' <summary>
''' Rotates measurements written as "azimuth/angle" about an axis the user enters, and lists the
''' rotated results. Button2 or Enter adds entries to ListView1 with a type index from ListBox2.
''' Button1 turns each entry into a 100-unit vector, passes it through a chain of rotation steps
''' held in the shared x/y/z fields, and writes the result to ListView2 with help from
''' calcularazimute. Type 0 entries, and a type 0 axis, are handled as their pole (azimuth + 180, 90
''' minus angle). The context menu sends the selected results to Dados.Inserir, and Strings must be
''' filled before the form loads.
''' </summary>
Public Class Rotacao
    Private a() As String
    Private dado As String
    Private coord() As String
    Private auxrum
    Private auxmer
    Private rumrum
    Private rummer
    Private aux2
    Private c()
    Private aux
    Private item As ListViewItem
    Private item2 As ListViewItem
    ''' <summary>
    ''' Needs at least three entries before Load. Entry 0 is the picture tooltip, entry 1 is the
    ''' ';'-separated type names for ListBox2 and ListBox3, and entry 2 is the ';'-separated sense
    ''' names for ListBox1.
    ''' </summary>
    Public Strings() As String
    Private atitude(1) As String
    Private eixo(1) As String
    Private atitude2(1) As String
    ''' <summary>
    ''' x, y and z hold the vector between rotation steps, and x2, y2 and z2 receive each step's
    ''' result before it is copied back, so a step never reads a coordinate it has already
    ''' overwritten.
    ''' </summary>
    Private x As Double
    Private x2 As Double
    Private y As Double
    Private y2 As Double
    Private z As Double
    Private z2 As Double
    ''' <summary>
    ''' Drawing origin, read only by testar.
    ''' </summary>
    Private x0 As Double
    Private y0 As Double
    Private angulo As Double
    Private auxangulo As Double
    Private gr As System.Drawing.Graphics
    Private bmp As Bitmap
    
    ''' <summary>
    ''' Closing by the user only hides the form, so the same instance, with its language and its
    ''' place in the main window, is kept for reuse.
    ''' </summary>
    Private Sub Rotacao_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            Me.Visible = False
            e.Cancel = True
        Else
            Me.Close()
        End If
    End Sub

    Public Sub Rotacao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Atribui os valores às listas (tipo de atitude - polo ou mergulho)
        ListBox2.Items.Clear()
        ' Both type lists are filled from the same Strings(1), so an index means the same type in
        ' ListBox2 and ListBox3.
        ListBox2.Items.AddRange(Strings(1).Split(CChar(";")))
        ListBox1.Items.Clear()
        ListBox1.Items.AddRange(Strings(2).Split(CChar(";")))
        ListBox3.Items.Clear()
        ListBox3.Items.AddRange(Strings(1).Split(CChar(";")))

        'Pré-seleciona as opções das listas
        ListBox1.SelectedIndex = 0
        ListBox2.SelectedIndex = 0
        ListBox3.SelectedIndex = 0

        Me.AcceptButton = Button2
        Me.MdiParent = Geral

        Geral.tooltip.SetToolTip(Me.PictureBox1, Strings(0))
    End Sub

    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        'Caso seja apertado a tecla Del, o item selecionado será apagado
        If e.KeyCode = Keys.Delete Then
            For Each items As ListViewItem In ListView1.SelectedItems
                items.Remove()
            Next
        End If
    End Sub

    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        ' "N00E/00NE" is the grey placeholder set in LostFocus, and it is cleared only while it is
        ' still the exact text.
        If TextBox1.Text = "N00E/00NE" Then
            TextBox1.Text = ""
            TextBox1.ForeColor = Color.Black
        End If
    End Sub
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Return Then
            Button2_Click(New Object, New System.EventArgs)
        End If
    End Sub
    Private Sub TextBox2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus
        ' "000" is the placeholder. If it is left untouched it still parses to 0 in Button1, so
        ' the rotation angle is zero.
        If TextBox2.Text = "000" Then
            TextBox2.ForeColor = Color.Black
            TextBox2.Text = ""
            TextBox2.MaxLength = 3
        End If
    End Sub

    Private Sub TextBox2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.LostFocus
        If TextBox2.Text = "" Then
            TextBox2.ForeColor = Color.Silver
            TextBox2.MaxLength = 3
            TextBox2.Text = "000"
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        ReDim atitude(1)
        ReDim eixo(1)
        ReDim atitude(2)

        'ESCOLHER O TIPO DE ATITUDE
        eixo = Split(Conversor.conv(2, TextBox3.Text, 1)(0), "/")
        ' A type 0 axis is turned into its pole. For example, 030/40 becomes 210/50, and 300/40
        ' gives 480, which wraps to 120.
        If ListBox3.SelectedIndex = 0 Then
            eixo(0) = CDbl(eixo(0)) + 180
            If CDbl(eixo(0)) >= 360 Then
                eixo(0) = CDbl(eixo(0)) - 360
            End If
            eixo(1) = 90 - CDbl(eixo(1))
        End If

        ListView2.Items.Clear()
        For Each atit As ListViewItem In ListView1.Items
            item2 = New ListViewItem
            ' Each entry is converted with its own stored type (Tag), and its type subitem decides
            ' the same pole switch as the axis.
            atitude = Split(Conversor.conv(2, atit.Text, atit.Tag)(0), "/")
            If CDbl(atit.SubItems.Item(1).Text) = 0 Then
                atitude(0) = CDbl(atitude(0)) + 180
                If atitude(0) >= 360 Then
                    atitude(0) = CDbl(atitude(0)) - 360
                End If
                atitude(1) = 90 - CDbl(atitude(1))
            End If

            ' Builds a radius-100 vector with z = 100·sin(angle) and the horizontal part at
            ' azimuth − 90° from +x. So azimuth 90 lies on +x, azimuth 0 lies on −y, and 090/00
            ' gives (100, 0, 0).
            x2 = 100 * Math.Sin((90 - atitude(1)) * Math.PI / 180) * Math.Cos(((atitude(0)) - 90) * Math.PI / 180)
            y2 = 100 * Math.Sin((90 - atitude(1)) * Math.PI / 180) * Math.Sin(((atitude(0)) - 90) * Math.PI / 180)
            z2 = 100 * Math.Cos((90 - atitude(1)) * Math.PI / 180)


            x = x2
            y = y2
            z = z2

            '------------ Rotação em torno de Z -----------------
            angulo = (90 - CDbl(eixo(0)))
            x2 = (x * Math.Cos(angulo * Math.PI / 180)) - (y * Math.Sin(angulo * Math.PI / 180))
            y2 = (x * Math.Sin(angulo * Math.PI / 180)) + (y * Math.Cos(angulo * Math.PI / 180))
            z2 = z

            x = x2
            y = y2

            '------------ Rotação em torno de Y -----------------
            angulo = (CDbl(eixo(1)) - 90)
            x2 = (z * Math.Sin(angulo * Math.PI / 180)) + (x * Math.Cos(angulo * Math.PI / 180))
            y2 = y
            z2 = (z * Math.Cos(angulo * Math.PI / 180)) - (x * Math.Sin(angulo * Math.PI / 180))

            x = x2
            z = z2

            ' Flipping the whole vector keeps z non-negative, so a line and its reverse give the
            ' same result.
            If z < 0 Then 'verifica a redundancia dos eixos

                x = -1 * x
                y = -1 * y
                z = -1 * z
            End If

            '------------ Rotação em torno de X -----------------
            angulo = (Convert.ToSingle(TextBox2.Text)) * Math.Pow(-1, ListBox1.SelectedIndex)
            x2 = (x * Math.Cos(angulo * Math.PI / 180)) - (y * Math.Sin(angulo * Math.PI / 180))
            y2 = (x * Math.Sin(angulo * Math.PI / 180)) + (y * Math.Cos(angulo * Math.PI / 180))
            z2 = z

            x = x2
            y = y2

            '------------ Rotação em torno de Y -----------------
            angulo = (90 - CDbl(eixo(1)))
            x2 = (z * Math.Sin(angulo * Math.PI / 180)) + (x * Math.Cos(angulo * Math.PI / 180))
            y2 = y
            z2 = (z * Math.Cos(angulo * Math.PI / 180)) - (x * Math.Sin(angulo * Math.PI / 180))

            x = x2
            z = z2

            If z < 0 Then 'verifica a redundancia dos eixos
                x = -1 * x
                y = -1 * y
                z = -1 * z
            End If

            '------------ Rotação em torno de Z -----------------
            angulo = (CDbl(eixo(0)) - 90)
            x2 = (x * Math.Cos(angulo * Math.PI / 180)) - (y * Math.Sin(angulo * Math.PI / 180))
            y2 = (x * Math.Sin(angulo * Math.PI / 180)) + (y * Math.Cos(angulo * Math.PI / 180))
            z2 = z

            x = x2
            y = y2

            ' When z is 0 the Double division gives infinity, Atan returns 90, and the angle comes
            ' out 0.
            atitude2(1) = 90 - (Math.Atan(Math.Sqrt((x ^ 2) + (y ^ 2)) / z) * 180 / Math.PI)
            ' Atan only returns −90 to 90, so calcularazimute restores the quadrant from the sign
            ' of x.
            atitude2(0) = (Math.Atan(y / x) * 180 / Math.PI)

            ' The result keeps the entry's type. Type 0 results are still poles at this point and
            ' are turned back only when added to the project.
            item2.Text = CInt(calcularazimute(x, y, atitude2(0))) & "/" & CInt(atitude2(1))
            item2.SubItems.Add(atit.SubItems.Item(1).Text)
            PictureBox2.Image = bmp

            ListView2.Items.Add(item2)

        Next
    End Sub

    ''' <summary>
    ''' Adds 90 when x ≥ 0 and 270 when x &lt; 0, which is the half-turn Atan loses plus the 90
    ''' offset from the vector setup, then wraps at 360. For example, x = −50, y = −50 gives Atan 45
    ''' and a result of 315, while x = 50, y = −50 gives −45 and a result of 45.
    ''' </summary>
    Public Function calcularazimute(ByVal x, ByVal y, ByVal azi)
        If x >= 0 Then
            If y <= 0 Then
                calcularazimute = azi + 90
            Else
                calcularazimute = azi + 90
            End If
        Else
            If y <= 0 Then
                If azi + 270 >= 360 Then
                    calcularazimute = (azi + 270) - 360
                ElseIf azi + 270 < 360 Then
                    calcularazimute = azi + 270
                End If
            Else
                calcularazimute = 270 + azi
            End If
        End If
        Return calcularazimute
    End Function

    ''' <summary>
    ''' Turns the fixed point (110, 0, 55) by 90° about Z, giving about (0, 110, 55), and marks it
    ''' on gr with a 5-pixel dot at x0 + x, y0 + y.
    ''' </summary>
    Public Sub testar()
        x = 110
        y = 0
        z = 55

        angulo = 0
        angulo = 90

        x2 = (x * Math.Cos(angulo * Math.PI / 180)) - (y * Math.Sin(angulo * Math.PI / 180))
        y2 = (x * Math.Sin(angulo * Math.PI / 180)) + (y * Math.Cos(angulo * Math.PI / 180))
        z2 = z

        x = x2
        y = y2

        gr.FillEllipse(Brushes.Aquamarine, CSng(x0 + x - 2), CSng(y0 + y - 2), 5, 5)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The typed text is stored as is. Conversion happens only when Button1 runs, using Tag as
        ' the type.
        item = New ListViewItem(TextBox1.Text)
        item.Tag = ListBox2.SelectedIndex
        If InStr(TextBox1.Text, "E") <> 0 Or InStr(TextBox1.Text, "W") <> 0 Then
            item.SubItems.Add(ListBox2.SelectedIndex)
        Else
            item.SubItems.Add(ListBox2.SelectedIndex)
        End If
        ListView1.Items.Add(item)

        ' Focus returns with the text selected, so the next attitude can be typed over it.
        TextBox1.Focus()
        TextBox1.SelectionStart = 0

        TextBox1.SelectionLength = TextBox1.Text.Length
    End Sub

    Private Sub AdicionarOsDadosAoProjetoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdicionarOsDadosAoProjetoToolStripMenuItem.Click
        ' The loop reuses the item field, and only the selected rows of ListView2 are sent.
        For Each item In ListView2.SelectedItems
            a = Split(item.Text, "/")
            ' A plane was rotated as its pole (type 0): the pole is turned back into the plane.
            If item.SubItems(1).Text = "0" Then
                ' For example, the pole 210/50 becomes the plane 030/40.
                a(0) = (CInt(a(0)) + 180) Mod 360
                a(1) = 90 - CInt(a(1))
            End If
            ' The type name passed on is taken from Geral.Strings(1) split at ';', indexed by the
            ' stored type.
            Dados.Inserir(a(0), a(1), Split(Geral.Strings(1), ";")(item.SubItems(1).Text), Color.Black)
        Next
    End Sub

    Private Sub TextBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.LostFocus
        ' The placeholder is restored only when the box is left empty.
        If TextBox1.Text = "" Then
            TextBox1.Text = "N00E/00NE"
            TextBox1.ForeColor = Color.Silver
        End If
    End Sub
End Class
