''' <summary>
''' Builds a rose diagram of directions. It counts rows from the Dados list into sectors of a chosen
''' width and draws each sector as a pie slice on the Diagrama picture box. Button5 makes a
''' translucent brush from the colour dialog and calls desenharroseta for either the selected rows
''' or all rows, but only when planes or lineations are checked. desenharroseta shares the type name
''' and the current direction with the Dados form through Dados.antes, and takes the net's centre
''' and radius from Geral. Strings must hold two tooltip texts and a ';'-separated pair of type
''' names before the form loads.
''' </summary>
Public Class Roseta
    Dim brush As Brush
    Dim R As Integer
    Dim angulo As Integer
    Dim bmp As Bitmap
    Dim Gr As Graphics
    Dim Path As Drawing2D.GraphicsPath
    Dim div As Single

    Public Strings As String()

    ''' <summary>
    ''' The dialog result is not checked; on Cancel the dialog keeps its previous colour, so the
    ''' label shows that colour.
    ''' </summary>
    Private Sub btncoresq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncoresq.Click
        ColorDialog1.ShowDialog()
        On Error Resume Next
        lblcor.BackColor = ColorDialog1.Color
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Disabled while drawing so a second click can't start another pass; nothing is drawn
        ' unless a type is checked and a selection mode is chosen.
        Button5.Enabled = False
        ' Alpha 180 of 255 keeps the petals partly see-through over the grid and over what is
        ' already on the diagram.
        brush = New SolidBrush(Color.FromArgb(180, ColorDialog1.Color))

        If planos.Checked Or lineamentos.Checked Then
            If itenssel.Checked Then
                desenharroseta("", brush)
            ElseIf itenstodos.Checked Then
                desenharroseta("todos", brush)
            End If
        End If

        Button5.Enabled = True
    End Sub

    Private Sub Roseta_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A close by the user only hides the form and cancels, so the instance and its settings
        ' stay for the next show; other close reasons are not cancelled.
        If e.CloseReason = CloseReason.UserClosing Then
            Me.Visible = False
            e.Cancel = True
        Else
            Me.Close()
        End If
    End Sub

    Public Sub Roseta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starting colour for the petal brush, used until the user picks another.
        ColorDialog1.Color = Color.SkyBlue
        Geral.tooltip = New ToolTip()
        ' Strings(0) and Strings(1) must be set before load; each literal "{newline}" marker
        ' becomes a line break.
        Geral.tooltip.SetToolTip(PictureBox1, Replace(Strings(0), "{newline}", vbCrLf))
        Geral.tooltip.SetToolTip(PictureBox2, Replace(Strings(1), "{newline}", vbCrLf))
    End Sub

    Public Sub desenharroseta(ByVal Opcao As String, ByVal brush As Brush)
        ' One counter per sector: a step of 10 gives 360/10 = 36 counters, indexed 0 to 35.
        Dim graus(Convert.ToInt32(360 / Convert.ToInt16(txtPasso.Text) - 1)) As Integer
        angulo = Convert.ToInt16(txtPasso.Text)

        ' antes(0) receives the name of the type being counted and antes(1) the direction of the
        ' current row, both read through the Dados form.
        Dados.antes = New Object(1) {}

        Dim i As Integer = 0

        ' Strings(2) holds the plane and lineation type names separated by ';'; only rows whose
        ' third column equals the chosen name are counted.
        If planos.Checked Then Dados.antes(0) = Split(Strings(2), ";")(0)
        If lineamentos.Checked Then Dados.antes(0) = Split(Strings(2), ";")(1)

        If Opcao = "todos" Then
            For it = 0 To Dados.ListView1.Items.Count - 1
                Dim item As ListViewItem = Dados.ListView1.Items(it)

                ' Rows whose second column is exactly "90" or "0" are left out of the sectors and
                ' of i.
                If item.SubItems.Item(1).Text = "90" Or item.SubItems.Item(1).Text = "0" Then
                    GoTo proximo
                Else
                    If planos.Checked Then
                        ' A plane's direction is turned by 180 degrees before binning; for example
                        ' 200 becomes 380, and the wrap below brings it to 20.
                        Dados.antes(1) = CInt(item.Text) + 180
                        If item.SubItems.Item(2).Text = Split(Strings(2), ";")(0) Then
                            ' i counts the rows that reach binning, and later sets the petal
                            ' scale.
                            i = i + 1
                        Else
                            GoTo proximo
                        End If
                    ElseIf lineamentos.Checked Then
                        Dados.antes(1) = CInt(item.Text)
                        If item.SubItems.Item(2).Text = Split(Strings(2), ";")(1) Then
                            i = i + 1
                        Else
                            GoTo proximo
                        End If
                    End If

                    If Dados.antes(1) >= 360 Then Dados.antes(1) = Dados.antes(1) - 360

                    ' Half rose: directions in (90,180) move up by 180 and those in [180,270) move
                    ' down by 180, so every value lands in [0,90) or [270,360); for example 185
                    ' becomes 5 and 120 becomes 300.
                    If roseta180.Checked Then
                        If Dados.antes(1) > 90 And Dados.antes(1) < 180 Then
                            Dados.antes(1) += 180
                        ElseIf Dados.antes(1) >= 180 And Dados.antes(1) < 270 Then
                            Dados.antes(1) -= 180
                        End If
                    End If

                    ' Sector ii covers [ii*angulo, ii*angulo+angulo); with a step of 10, a
                    ' direction of 20 falls in sector 2.
                    For ii = 0 To Convert.ToInt16(360 / angulo - 1)
                        If Dados.antes(1) >= ii * angulo And Dados.antes(1) < ii * angulo + angulo Then
                            graus(ii) += 1
                        End If
                    Next

                End If
proximo:
                item = Nothing
            Next

        Else
            ' The same rules as above, applied only to the rows selected in the Dados list.
            For Each itemx In Dados.ListView1.SelectedItems
                If itemx.SubItems.Item(1).Text = "90" Or itemx.SubItems.Item(1).Text = 0 Then
                    Continue For
                Else
                    If planos.Checked Then
                        Dados.antes(1) = CInt(itemx.Text) + 180
                        If itemx.SubItems.Item(2).Text = Split(Strings(2), ";")(0) Then
                            i = i + 1
                        Else
                            Continue For
                        End If
                    ElseIf lineamentos.Checked Then
                        Dados.antes(1) = CInt(itemx.Text)
                        If itemx.SubItems.Item(2).Text = Split(Strings(2), ";")(1) Then
                            i = i + 1
                        Else
                            Continue For
                        End If
                    End If

                    If Dados.antes(1) >= 360 Then Dados.antes(1) = Dados.antes(1) - 360

                    If roseta180.Checked Then
                        If Dados.antes(1) > 90 And Dados.antes(1) < 180 Then
                            Dados.antes(1) += 180
                        ElseIf Dados.antes(1) >= 180 And Dados.antes(1) < 270 Then
                            Dados.antes(1) -= 180
                        End If
                    End If

                    For ii = 0 To Convert.ToInt16(360 / angulo - 1)
                        If Dados.antes(1) >= ii * angulo And Dados.antes(1) < ii * angulo + angulo Then
                            graus(ii) += 1
                        End If
                    Next

                End If
            Next
        End If

        ' Pixels per counted item. With R=200, i=50 and a limit of 100, this gives 4, so a sector
        ' holding the limit percentage reaches the circle. With no counted item no petal is drawn.
        div = Geral.R / i * 100 / Convert.ToSingle(txtMaxIntervalo.Text)

        ' Runs Geral's tbApagar handler before the image is taken from Diagrama.
        Geral.tbApagar_Click(New Object, New EventArgs)

        ' Drawing goes straight onto the picture box bitmap; assigning it back at the end makes
        ' the box show the result.
        bmp = Diagrama.PictureBox1.Image
        Gr = Graphics.FromImage(bmp)
        Gr.ResetClip()
        Path = New Drawing2D.GraphicsPath()
        Path.AddEllipse(Geral.X0 - Geral.R + 1, Geral.Y0 - Geral.R + 1, 2 * Geral.R - 2, 2 * Geral.R - 2)
        ' Petals longer than the limit are cut at the circle of radius R, around the net's centre.
        Gr.SetClip(Path)
        Gr.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Gr.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias

        'Para desenhar o gráfico:
        For ii = 0 To Convert.ToInt16(txtMaxIntervalo.Text) - 1 Step Convert.ToInt16(txtIntervalos.Text)
            Gr.DrawEllipse(New Pen(Brushes.LightGray, 0.5), Convert.ToSingle(Geral.X0 - Geral.R / Convert.ToSingle(txtMaxIntervalo.Text) * ii), Convert.ToSingle(Geral.Y0 - Geral.R / Convert.ToSingle(txtMaxIntervalo.Text) * ii), Convert.ToSingle(2 * Geral.R / Convert.ToSingle(txtMaxIntervalo.Text) * ii), Convert.ToSingle(2 * Geral.R / Convert.ToSingle(txtMaxIntervalo.Text) * ii))
            ' Each label sits just above its circle's top point, a little left of the vertical
            ' through the centre.
            If ii <> 0 Then Gr.DrawString(ii & "%", New Font(FontFamily.GenericSerif, 8), Brushes.LightGray, New System.Drawing.PointF(Geral.X0 - 10, Geral.Y0 - Geral.R / Convert.ToInt16(txtMaxIntervalo.Text) * ii - 11))
        Next

        For ii = 0 To Convert.ToInt32(360 / angulo - 1)
            If Not graus(ii) = 0 Then
                ' Each petal is a pie of radius count*div. Angles start at -90 because GDI+
                ' measures them clockwise from the x axis, so sector 0 starts at the top and
                ' sectors run clockwise. For example, 5 rows with a div of 4 give a radius of 20
                ' pixels.
                Gr.FillPie(brush, New Rectangle(Geral.X0 - graus(ii) * div, Geral.Y0 - graus(ii) * div, 2 * graus(ii) * div, 2 * graus(ii) * div), Convert.ToSingle(ii * angulo - 90), Convert.ToSingle(angulo))
            End If
        Next

        Diagrama.PictureBox1.Image = bmp
    End Sub

    Private Sub txtMaxIntervalo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMaxIntervalo.GotFocus
        ' A silver "100" is the placeholder; focusing the box clears it so the user can type in
        ' black.
        If txtMaxIntervalo.Text = "100" And txtMaxIntervalo.ForeColor = Color.Silver Then
            txtMaxIntervalo.Text = ""
            txtMaxIntervalo.ForeColor = Color.Black
        End If
    End Sub

    Private Sub txtMaxIntervalo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMaxIntervalo.LostFocus
        ' Leaving the box empty restores the silver "100", and desenharroseta then reads that text
        ' as the limit.
        If txtMaxIntervalo.Text = "" And txtMaxIntervalo.ForeColor = Color.Black Then
            txtMaxIntervalo.Text = "100"
            txtMaxIntervalo.ForeColor = Color.Silver
        End If
    End Sub

    Private Sub txtIntervalos_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIntervalos.GotFocus
        ' Same placeholder scheme as the limit box, with a default grid gap of 10 percent.
        If txtIntervalos.Text = "10" And txtIntervalos.ForeColor = Color.Silver Then
            txtIntervalos.Text = ""
            txtIntervalos.ForeColor = Color.Black
        End If
    End Sub

    Private Sub txtIntervalos_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIntervalos.LostFocus
        If txtIntervalos.Text = "" And txtIntervalos.ForeColor = Color.Black Then
            txtIntervalos.Text = "10"
            txtIntervalos.ForeColor = Color.Silver
        End If
    End Sub

    Private Sub txtPasso_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPasso.LostFocus
        ' An empty step box falls back to a silver "10", which desenharroseta reads as 10-degree
        ' sectors.
        If txtPasso.Text = "" And txtPasso.ForeColor = Color.Black Then
            txtPasso.Text = "10"
            txtPasso.ForeColor = Color.Silver
        End If
    End Sub

    Private Sub txtPasso_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPasso.GotFocus
        ' Clears the silver default only, so a value the user typed is kept on refocus.
        If txtPasso.Text = "10" And txtPasso.ForeColor = Color.Silver Then
            txtPasso.Text = ""
            txtPasso.ForeColor = Color.Black
        End If
    End Sub
End Class
