''' <summary>
''' Builds a density map of orientation data on a circular net, with a matching colour legend.
''' Button5_Click clears the grid rede and passes each chosen plane or line from Dados.ListView1 to
''' CalcularPorcentagem, which adds that datum's share to every node within the angle RA and tracks
''' the maxima. It then splits the range between TextBox1 and TextBox2 into numintervalos classes,
''' blends their colours from coresq to cordir, draws the legend and plots the nonzero nodes on
''' Diagrama.PictureBox1. Strings must be filled before Load, because the tooltips, legend title,
''' type names and summary text come from it.
''' </summary>
Public Class ControleEst
    Private Declare Function GetTickCount Lib "kernel32" () As Long
    Public tempoini, tempofim
    Public Strings As String()
    Dim coresq As Color
    Dim cordir As Color
    Dim coord As String()
    Dim xc, yc As Single
    Public var As Object, item As ListViewItem
    Public rdn As Random

    Public pi As Double = 3.141592653589793
    Public Raiz2 As Double = Math.Sqrt(2)
    Public lbmer, lbAzi As Integer
    Public rmer As Single
    Public lbrum As Single
    Public X, Y As Single
    Public aux1 As Single
    Public xc2, yc2 As Single
    Public xa, ya As Single
    Public IntervalosCores() As Color
    Public Intervalos(,) As Double
    Public maiornumero As Double = 0
    Public maiornumero2 As Double = 0
    Public numeropontos As Integer = 0
    Public porcentagem As Double
    Public lbl As Label
    Public brush As Brush
    Public stringform As New StringFormat
    ''' <summary>
    ''' Counting radius in radians, about 0.1415 (2 · asin(0.0707)). A node gets a datum's share
    ''' only when its angle to the datum is no more than this.
    ''' </summary>
    Public RA As Double = 2 * Math.Asin((Math.Sqrt(0.02) / 2))
    Public w As Double
    ''' <summary>
    ''' One array per half-degree of azimuth, from 0 to 360. Each array holds 181 half-degree steps
    ''' out from the centre of the net. Column 0 is the plain percentage at the node, and column 1
    ''' is the same percentage weighted by closeness to each datum.
    ''' </summary>
    Public rede(720)(,) As Double
    Public minimovalor As Double
    Public maxlim, minlim As Double
    Public pontomaior As String
    Public parcial As Double = 0
    ''' <summary>
    ''' The result of ShowDialog is not checked. Only a change to the Color property updates coresq
    ''' and repaints the preview.
    ''' </summary>
    Private Sub btncoresq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncoresq.Click
        ColorDialog1.Color = coresq
        ColorDialog1.ShowDialog()
        On Error GoTo erro
        If ColorDialog1.Color = coresq Then Exit Sub
        If ColorDialog1.Color <> coresq Then
            coresq = ColorDialog1.Color
        End If
        defcor(coresq, cordir)
erro:
    End Sub
    ''' <summary>
    ''' Fills lblcor with a horizontal gradient from Cor1 on the left to Cor2 on the right. The same
    ''' two end colours are blended per class in Button5_Click, so the preview matches the legend.
    ''' </summary>
    Sub defcor(ByVal Cor1 As Color, ByVal Cor2 As Color)
        bmp = New Bitmap(lblcor.Width, lblcor.Height)
        gr = Graphics.FromImage(bmp)
        Dim rect As New Rectangle(0, 0, lblcor.Width, lblcor.Height)
        brush = New Drawing2D.LinearGradientBrush(New Point(0, (lblcor.Height / 2)), New Point(lblcor.Width, (lblcor.Height / 2)), Cor1, Cor2)
        gr.FillRectangle(brush, rect)
        lblcor.Image = bmp
    End Sub

    Private Sub btncordir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncordir.Click
        ColorDialog1.Color = cordir
        ColorDialog1.ShowDialog()
        On Error GoTo erro
        If ColorDialog1.Color = cordir Then Exit Sub
        If ColorDialog1.Color <> cordir Then
            cordir = ColorDialog1.Color
        End If
        defcor(coresq, cordir)
erro:
    End Sub


    ''' <summary>
    ''' Closing by the user only hides the form, so the grid, colours and limits survive until the
    ''' form is shown again.
    ''' </summary>
    Private Sub ControleEst_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            Me.Visible = False
            e.Cancel = True
        Else
            Me.Close()
        End If
    End Sub
    Public Sub ControleEst_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Putting PictureBox3 inside PictureBox4 lets the scroll bar move the legend by changing
        ' its Top.
        PictureBox3.Parent = PictureBox4
        PictureBox3.Top = 0
        PictureBox3.Left = 0
        coresq = Color.White
        cordir = Color.Black
        defcor(coresq, cordir)
        Geral.tooltip = New ToolTip()
        ' Strings(0) and Strings(1) use the "{newline}" marker for line breaks.
        Geral.tooltip.SetToolTip(PictureBox1, Replace(Strings(0), "{newline}", vbNewLine))
        Geral.tooltip.SetToolTip(PictureBox2, Replace(Strings(1), "{newline}", vbNewLine))
    End Sub
    ''' <summary>
    ''' "10" in silver acts as the default class count. Focus clears it for typing, and an empty or
    ''' zero entry restores it on leaving.
    ''' </summary>
    Private Sub numintervalos_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numintervalos.GotFocus
        If numintervalos.Text = "10" Then
            numintervalos.Text = ""
            numintervalos.ForeColor = Color.Black
        End If
    End Sub
    Private Sub numintervalos_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numintervalos.LostFocus
        If numintervalos.Text = "" OrElse Convert.ToInt16(numintervalos.Text) = 0 Then
            numintervalos.Text = "10"
            numintervalos.ForeColor = Color.Silver
        End If
    End Sub
    ''' <summary>
    ''' Draws the colour swatch for legend row x. Rows are 17 px apart (15 px box plus 2 px gap), so
    ''' row 1 sits at y = 23 and row 2 at y = 40.
    ''' </summary>
    Public Sub criarlista(ByVal x As Integer, ByVal max As Integer, ByVal colorx As Color)
        bmp = Nothing
        bmp = PictureBox3.Image
        gr = Graphics.FromImage(bmp)
        gr.SmoothingMode = Drawing2D.SmoothingMode.HighQuality

        gr.DrawRectangle(Pens.Black, 76, 21 + 15 * (x - 1) + 2 * x, 44, 15)
        gr.FillRectangle(New SolidBrush(colorx), 76, 20 + 15 * (x - 1) + 2 * x + 1, 44, 15)

        PictureBox3.Image = bmp
    End Sub
    ''' <summary>
    ''' Writes the label for row x, which is Intervalos(x, 0), the upper edge of the class coloured
    ''' IntervalosCores(x − 1).
    ''' </summary>
    Public Sub criarlista2(ByVal x As Integer, ByVal max As Integer, ByVal colorx As Color)
        bmp = Nothing
        bmp = PictureBox3.Image
        gr = Graphics.FromImage(bmp)
        gr.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        gr.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
        stringform.Alignment = StringAlignment.Center
        gr.DrawString(Math.Round(Intervalos(x, 0), 2) & "%", New System.Drawing.Font("Calibri", 10), Brushes.Black, New Rectangle(5, 20 + 15 * (x - 1) + 2 * x, 48, 15), stringform)
        PictureBox3.Image = bmp
    End Sub

    Private Sub VScrollBar1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VScrollBar1.Scroll
        PictureBox3.Top = -VScrollBar1.Value
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Button5.Enabled = False
        ' Every node is set back to zero, so each run counts only the current data.
        For i As Integer = 0 To 720
            ReDim rede(i)(180, 1)
            For j As Integer = 0 To 180
                rede(i)(j, 0) = 0
                rede(i)(j, 1) = 0
            Next
        Next
        ' Two more rows than there are classes: the boundary loop fills rows 0 to n + 1, and the
        ' plotting loop reads the row above each class.
        ReDim Intervalos(Convert.ToInt32(numintervalos.Text) + 1, 1)
        ReDim IntervalosCores(Convert.ToInt32(numintervalos.Text) + 1)
        maiornumero = 0
        maiornumero2 = 0

        VScrollBar1.Value = 0
        ' The text is compared as a number. Past 12 classes the legend grows by 17 px per extra
        ' row, less 6.
        If numintervalos.Text > 12 Then
            PictureBox3.Height = PictureBox3.Height + (numintervalos.Text - 12) * 17 - 6
        End If
        criarlegenda()
        bmp = Nothing
        If itensTodos.Checked = True Then
            Geral.ToolStripProgressBar1.Maximum = Dados.ListView1.Items.Count
            Geral.ToolStripProgressBar1.Value = 0
            For y As Integer = 0 To Dados.ListView1.Items.Count - 1
                With Dados.ListView1.Items
                    If planos.Checked = True Then
                        ' The third column must match the first or second entry of Strings(4) to
                        ' count as a plane or a line. Other rows are skipped but still count
                        ' toward the divisor passed on.
                        If .Item(y).SubItems(2).Text = Split(Strings(4), ";")(0) Then
                            CalcularPorcentagem(0, .Item(y).Text, .Item(y).SubItems(1).Text, Dados.ListView1.Items.Count)
                        End If
                    End If
                    If lineamentos.Checked = True Then
                        If .Item(y).SubItems(2).Text = Split(Strings(4), ";")(1) Then
                            CalcularPorcentagem(1, .Item(y).Text, .Item(y).SubItems(1).Text, Dados.ListView1.Items.Count)
                        End If
                    End If
                End With
                Geral.ToolStripProgressBar1.Value += 1
            Next
        ElseIf itenssel.Checked = True Then
            Geral.ToolStripProgressBar1.Maximum = Dados.ListView1.SelectedItems.Count
            Geral.ToolStripProgressBar1.Value = 0
            For Each item As ListViewItem In Dados.ListView1.SelectedItems
                With item
                    If planos.Checked = True Then
                        If .SubItems(2).Text = Split(Strings(4), ";")(0) Then
                            CalcularPorcentagem(0, .Text, .SubItems(1).Text, Dados.ListView1.SelectedItems.Count)
                        End If
                    End If
                    If lineamentos.Checked = True Then
                        If .SubItems(2).Text = Split(Strings(4), ";")(1) Then
                            CalcularPorcentagem(1, .Text, .SubItems(1).Text, Dados.ListView1.SelectedItems.Count)
                        End If
                    End If
                End With
                Geral.ToolStripProgressBar1.Value += 1
            Next
        End If
        ' With 10 classes and a maximum of 5, this gives 0.5.
        porcentagem = Convert.ToDouble(maiornumero) / Convert.ToInt32(numintervalos.Text)
        ' Placeholder limits become real values: 0.01 for the minimum, and the largest plain
        ' percentage for the maximum.
        If TextBox1.Text = "-" Then TextBox1.Text = 0.01
        If TextBox2.Text = "-" Then TextBox2.Text = Math.Round(maiornumero, 2)
        TextBox1.Enabled = True
        TextBox2.Enabled = True
        If TextBox2.Text = "-" Then
            maxlim = maiornumero
        End If
        If TextBox2.Text <> "-" Then
            maxlim = TextBox2.Text
        End If

        ' Equal steps from the minimum to maxlim. Example: 0.01 to 5 with n = 10 gives a step of
        ' 0.499, so row 3 is 1.507. Column 1 is the same scale multiplied by maiornumero2 /
        ' maiornumero, which puts it in the weighted grid's units used for plotting.
        For d As Integer = 0 To Convert.ToInt32(numintervalos.Text) + 1
            Intervalos(d, 0) = CDbl(TextBox1.Text) + d * (Convert.ToDouble(maxlim - TextBox1.Text)) / (Convert.ToInt32(numintervalos.Text))
            Intervalos(d, 1) = ((CDbl(TextBox1.Text) * maiornumero2 / maiornumero) + d * (Convert.ToDouble(maxlim * maiornumero2 / maiornumero - (TextBox1.Text * maiornumero2 / maiornumero))) / (Convert.ToInt32(numintervalos.Text)))
        Next
        For k As Integer = 0 To Convert.ToInt32(numintervalos.Text) - 1
            ' Linear blend from coresq (k = 0) to cordir (k = n − 1). Example: white to black with
            ' n = 10 gives a channel value at k = 3 of 255 − 255 · 3/9 = 170. A single interval
            ' takes coresq.
            IntervalosCores(k) = Color.FromArgb(255, coresq.R + (cordir.R * k / Math.Max(1, Convert.ToInt32(numintervalos.Text - 1))) - (coresq.R * k / Math.Max(1, Convert.ToInt32(numintervalos.Text - 1))), coresq.G + (cordir.G * k / Math.Max(1, Convert.ToInt32(numintervalos.Text - 1))) - (coresq.G * k / Math.Max(1, Convert.ToInt32(numintervalos.Text - 1))), coresq.B + (cordir.B * k / Math.Max(1, Convert.ToInt32(numintervalos.Text - 1))) - (coresq.B * k / Math.Max(1, Convert.ToInt32(numintervalos.Text - 1))))
            ' Typed limits that begin with a digit replace the computed bounds of the last and
            ' first classes.
            If Convert.ToInt32(numintervalos.Text) - 1 = k Then
                If TextBox2.Text.Substring(0, 1) Like "#" Then
                    Intervalos(k, 0) = Convert.ToDouble(TextBox2.Text)
                End If
            End If
            If k = 0 Then
                If TextBox1.Text.Substring(0, 1) Like "#" Then
                    Intervalos(0, 0) = Convert.ToDouble(TextBox1.Text)
                End If
            End If
            criarlista(k + 1, Convert.ToInt32(numintervalos.Text) + 1, IntervalosCores(k))
            criarlista2(k + 1, Convert.ToInt32(numintervalos.Text) + 1, IntervalosCores(k))

        Next
        If TextBox1.Text.Substring(0, 1) Like "#" Then
            minimovalor = Convert.ToDouble(TextBox1.Text)
        End If
        If Not TextBox1.Text.Substring(0, 1) Like "#" Then
            minimovalor = 0
        End If
        bmp = Diagrama.PictureBox1.Image
        gr = Graphics.FromImage(bmp)
        gr.SmoothingMode = Drawing2D.SmoothingMode.HighQuality

        gr.ResetClip()
        path = New Drawing2D.GraphicsPath()
        ' Clips the drawing to the circle of the net centred on Geral.x0, Geral.y0, so dots near
        ' the rim do not spill outside.
        path.AddEllipse(((Convert.ToInt32(Geral.x0 - Geral.R) + 1)), (Convert.ToInt32(Geral.y0 - Geral.R)), (2 * Geral.R - 2), (2 * Geral.R))
        gr.SetClip(path)

        For i As Single = 0 To 720
            For j As Single = 0 To 180
                ' Only nodes that at least one datum reached are drawn. Their weighted value picks
                ' the class whose range (lower, upper] contains it, and values at or below the
                ' first boundary are not drawn.
                If rede(i)(j, 0) <> 0 Then
                    If rede(i)(j, 0) = 0 Then brush = New SolidBrush(Color.FromArgb(255, 240, 240, 240))
                    For cont As Integer = 0 To Convert.ToInt32(numintervalos.Text)
                        If rede(i)(j, 1) > Intervalos(cont, 1) And rede(i)(j, 1) <= Intervalos(cont + 1, 1) Then
                            ' The radius is linear in the angle from the centre: j = 180 (90°)
                            ' reaches R − 1. The azimuth i / 2 is turned by −90°. For example, i =
                            ' 0 gives θ = −90°, which puts the dot straight below the centre,
                            ' since screen Y grows downward.
                            X = (-1 * ((j * (Geral.R - 1) / 180) * Math.Cos((((i / 2) - 90) * pi / 180)))) + Geral.x0 - 1
                            Y = (-1 * ((j * (Geral.R - 1) / 180) * Math.Sin((((i / 2) - 90) * pi / 180)))) + Geral.y0 - 1
                            gr.FillEllipse(New SolidBrush(IntervalosCores(cont)), X, Y, 2 - (0.9 * (j / 90) * cos(((j * pi / 180)))), 2 - (0.9 * (j / 90) * cos(((j * pi / 180)))))
                        End If
                    Next
                End If
            Next

        Next
        ' The scroll range matches the height added to PictureBox3 above.
        If numintervalos.Text > 12 Then
            VScrollBar1.Enabled = True
            VScrollBar1.Maximum = (numintervalos.Text - 12) * 17 - 6
        End If

        ' 100 / the number of items counted from is the percentage one datum adds to each node it
        ' reaches.
        TextBox3.Text = String.Format(Replace(Strings(2), "{newline}", vbNewLine), Math.Round(100 / If(itenssel.Checked, Dados.ListView1.SelectedItems.Count, Dados.ListView1.Items.Count), 2), Math.Round(maiornumero, 2))
        Diagrama.PictureBox1.Image = bmp
        Button5.Enabled = True
        Geral.ToolStripProgressBar1.Value = 0

    End Sub
    ''' <summary>
    ''' Replaces the legend image with a blank white bitmap that has a border and the title
    ''' Strings(3). The swatches and labels are then drawn onto it row by row.
    ''' </summary>
    Public Function criarlegenda()
        PictureBox3.Image = New Bitmap(PictureBox3.Width, PictureBox3.Height)
        bmp = PictureBox3.Image
        gr = Graphics.FromImage(bmp)
        gr.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
        gr.FillRectangle(Brushes.White, 0, 0, bmp.Width, bmp.Height)
        gr.DrawRectangle(Pens.Black, 0, 0, bmp.Width - 1, bmp.Height - 1)
        gr.DrawString(Strings(3), New System.Drawing.Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (PictureBox3.Width / 2) - 32, 1)
        PictureBox3.Image = bmp
        Return Nothing
    End Function
    Public Function CalcularPorcentagem(ByVal tipo As Integer, ByVal rumo As Integer, ByVal mergulho As Integer, ByVal numpontos As Integer)
        If tipo = 0 Then
        ElseIf tipo = 1 Then
            rumo += 180
            mergulho = 90 - mergulho
        End If
        For i As Double = 0 To 360 Step 0.5
            For i2 As Double = 0 To 90 Step 0.5
                ' Spherical law of cosines: the angle between the node and the datum, with both
                ' angles measured from the centre of the net. Rounding can push the argument just
                ' past 1, so it is kept at 1 and the node on the datum counts.
                w = Math.Acos(Math.Min(1, Math.Sin(i2 * pi / 180) * Math.Sin(mergulho * pi / 180) * Math.Cos((i - rumo) * pi / 180) + Math.Cos(i2 * pi / 180) * Math.Cos(mergulho * pi / 180)))

                If w <= RA Then
                    ' Node indices are twice the angles, so azimuth 12.5 and angle 40 land in
                    ' rede(25)(80, ·).
                    rede(i * 2)(i2 * 2, 0) += (100 / numpontos)
                    If rede(i * 2)(i2 * 2, 0) >= maiornumero Then
                        maiornumero = rede(i * 2)(i2 * 2, 0)
                        ' pontomaior is set by whichever of the two maxima was last reached or
                        ' equalled, so it follows the last update.
                        pontomaior = Math.Round(i) & "/" & Math.Round(i2)

                    End If
                    ' Weight falls linearly from the full share at the datum to zero at RA. For
                    ' example, with 50 data, a node at RA / 2 gets 2 · 0.5 = 1.
                    rede(i * 2)(i2 * 2, 1) += (100 / numpontos) * ((RA - w) / RA)
                    If rede(i * 2)(i2 * 2, 1) >= maiornumero2 Then
                        maiornumero2 = rede(i * 2)(i2 * 2, 1)
                        pontomaior = Math.Round(i) & "/" & Math.Round(i2)
                    End If
                End If
            Next
        Next
    End Function

    ''' <summary>
    ''' "-" is the placeholder for an unset maximum, and it is cleared for typing.
    ''' </summary>
    Private Sub TextBox2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        If TextBox2.Text = "-" Then TextBox2.Text = ""
        TextBox2.ForeColor = Color.Black
    End Sub

    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        If TextBox1.Text = "-" Then TextBox1.Text = ""
        TextBox1.ForeColor = Color.Black
    End Sub


    ''' <summary>
    ''' An empty or placeholder maximum falls back to the largest plain percentage of the last run,
    ''' shown in silver.
    ''' </summary>
    Private Sub TextBox2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        If TextBox2.Text = "" Or TextBox2.Text = "-" Then
            TextBox2.Text = maiornumero
            TextBox2.ForeColor = Color.Silver
        End If
    End Sub

    ''' <summary>
    ''' An empty or placeholder minimum falls back to 0.01, shown in silver.
    ''' </summary>
    Private Sub TextBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        If TextBox1.Text = "" Or TextBox1.Text = "-" Then
            TextBox1.Text = 0.01
            TextBox1.ForeColor = Color.Silver
        End If
    End Sub
    Public Sub criar_mapa_contorno()

    End Sub

End Class
