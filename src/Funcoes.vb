Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Xml
Module Funcoes
    ''' <summary>
    ''' Offsets of the point being drawn from the centre (X0, Y0), recomputed for each point before
    ''' it is added to X0 and Y0.
    ''' </summary>
    Dim xc, yc As Double
    Dim coord() As String
    Dim X0, Y0 As Integer
    Public gr As Graphics
    Public bmp As Bitmap
    Public Path As Drawing2D.GraphicsPath
    ''' <summary>
    ''' Late-bound fields shared by the drawing, import and export methods. Rumo, RC, Theta and mer
    ''' carry intermediate values between steps of one drawing call. arq is the one reader or writer
    ''' that every file method opens into, so each method replaces whatever it held before.
    ''' </summary>
    Public RC, Rumo, rumot, Theta, mer, mer2, fc, tipo, arq As Object
    Dim item As ListViewItem
    ''' <summary>
    ''' Working lists filled by both export methods. Each export resets them to empty at its start,
    ''' so nothing carries over from a previous export.
    ''' </summary>
    Dim planosazi(), planosmer(), lineamentosazi(), lineamentosmer() As Integer
    Dim i As Integer
    ''' <summary>
    ''' Held as Object, so every expression that uses pi or Raiz2 is evaluated late-bound, which
    ''' also lets the string fields of coord mix with numbers.
    ''' </summary>
    Dim pi As Object = Math.PI
    Dim Raiz2 As Object = Math.Sqrt(2)
    ''' <summary>
    ''' 361 slots, one for each step of the 0 to 360 loop in Ciclograma.
    ''' </summary>
    Public Pontos(360) As PointF
    ''' <summary>
    ''' The two rim end points of the straight line that Ciclograma draws for a vertical plane.
    ''' </summary>
    Public pontosb(1) As PointF

#Region "Configurações"

    Dim lim As Integer = 0
    Dim linha As String = ""
    Dim partes(-1) As String
    ''' <summary>
    ''' Folder under the user's application data folder that holds Configs.con and the Languages
    ''' subfolder.
    ''' </summary>
    Dim dir As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Ester 2.1"
    Function AbrirConfigs()
        If File.Exists(dir & "\Configs.con") = False Then
            ' With no settings file the language falls back to en-US, and every recent slot is
            ' shown empty.
            idioma_change(New ToolStripMenuItem, New EventArgs, "en-US")
            For i = 0 To 9
                Geral.mnuArquivosRecentes.DropDownItems(i).Text = "<" & Geral.Strings(6) & ">"
                Geral.mnuArquivosRecentes.DropDownItems(i).ToolTipText = ""
                ' An empty slot's Tag keeps the same two-element shape as a loaded one, so code
                ' that reads Tag(0) and Tag(1) works on it too.
                Geral.mnuArquivosRecentes.DropDownItems(i).Tag = New Object() {"/", False}
            Next
            Exit Function
        End If
        ' Latin-1 is used here and in SalvarConfs, so accented names in recent paths read back
        ' unchanged.
        arq = New StreamReader(dir & "\Configs.con", System.Text.Encoding.GetEncoding("ISO-8859-1"))
        lim = 0
        While Not arq.EndOfStream
            linha = arq.ReadLine
            If Len(linha) < 2 Then
                MsgBox(Geral.Strings(29), MsgBoxStyle.Critical)
                ' The settings cannot be read: the program ends here, as verificar_idiomas does.
                End
            End If
            ' An empty language line leaves the current language as it is. Any other value checks
            ' the matching menu entry and loads that language.
            If lim = 0 Then
                If Not linha = "" Then
                    For Each itm As ToolStripMenuItem In Geral.tsIdioma.DropDownItems
                        If itm.Text = linha Then
                            itm.Checked = True
                        Else
                            itm.Checked = False
                        End If
                    Next
                    idioma_change(New ToolStripMenuItem, New EventArgs, linha)
                End If
            ElseIf lim = 1 Then
                partes = Split(linha, ";")
                ' The four parts are assigned to Integer properties through implicit conversion,
                ' so a non-numeric part throws.
                Geral.Width = partes(0)
                Geral.Height = partes(1)
                Geral.Top = partes(2)
                Geral.Left = partes(3)
                ' When the saved top and left are both -8, the window gets a 50,50 position with a
                ' 1024x768 size and is then maximized.
                If Geral.Top = -8 And Geral.Left = -8 Then
                    Geral.Top = 50
                    Geral.Left = 50
                    Geral.Width = 1024
                    Geral.Height = 768
                    Geral.WindowState = FormWindowState.Maximized
                End If
            ElseIf (lim >= 2) And (lim <= 11) Then
                ' Recent slot format is "name*tooltip*tag0*tag1". The empty slot "***0" splits
                ' into "", "", "", "0", so the slot gets the placeholder text, an empty tooltip
                ' and Tag {"", False}.
                partes = Split(linha, "*")
                If partes(0) <> "" Then
                    Geral.mnuArquivosRecentes.DropDownItems(lim - 2).Text = partes(0)
                    Geral.mnuArquivosRecentes.DropDownItems(lim - 2).ForeColor = Color.Black
                Else
                    Geral.mnuArquivosRecentes.DropDownItems(lim - 2).Text = "<" & Geral.Strings(6) & ">"
                End If
                Geral.mnuArquivosRecentes.DropDownItems(lim - 2).ToolTipText = partes(1)
                ' CBool accepts both "0" and the "True"/"False" text that SalvarConfs writes for
                ' Tag(1).
                Geral.mnuArquivosRecentes.DropDownItems(lim - 2).Tag = New Object() {partes(2), CBool(partes(3))}
            End If
            lim = lim + 1
        End While
        arq.Close()
    End Function

    ''' <summary>
    ''' Overwrites Configs.con in the order AbrirConfigs expects: language, window bounds, then
    ''' exactly ten recent-slot lines.
    ''' </summary>
    Function SalvarConfs()
        arq = New StreamWriter(dir & "\Configs.con", False, System.Text.Encoding.GetEncoding("ISO-8859-1"))
        arq.write(idioma & vbNewLine)
        arq.write(Geral.Width & ";" & Geral.Height & ";" & Geral.Top & ";" & Geral.Left & vbNewLine)
        For i = 0 To 9
            With Geral.mnuArquivosRecentes.DropDownItems(i)
                ' A slot whose text is still the placeholder is treated as empty, whatever its
                ' tooltip and tag hold.
                If Not .Text = "<" & Geral.Strings(6) & ">" Then
                    arq.write(.Text & "*" & .ToolTipText & "*" & .Tag(0) & "*" & .Tag(1) & vbNewLine)
                Else
                    ' Four fields with the last one "0", so AbrirConfigs can split it and CBool
                    ' gives False.
                    arq.write("***0" & vbNewLine)
                End If
            End With
        Next
        arq.Close()
    End Function

#End Region

#Region "Visualização"

    ''' <summary>
    ''' Draws the great circle of a plane given as "angle/inclination" onto the picture box image
    ''' and returns that image. Points are placed by the equal-area rule RC = R·√2·sin(45° − mer/2),
    ''' where mer is the apparent inclination at each step.
    ''' </summary>
    Function Ciclograma(ByVal atitude As String, ByVal bitmp As Bitmap, ByVal PB As PictureBox, ByVal penb As Pen, ByVal R As Single)
        coord = Split(atitude, "/")
        ' Centre of the net inside the image. The +1/+11 offsets here differ from the +0/+10 that
        ' Desenhar uses.
        X0 = (PB.Image.Width / 2) + 1
        Y0 = (PB.Image.Height / 2) + 11

        'Pictuebox receber Bitmap do clone para poder adicionar os graficos
        bitmp = PB.Image
        'Graphics receber o bitmap
        gr = System.Drawing.Graphics.FromImage(bitmp)
        gr.ResetClip()
        'Graphics path adiciona a imagem do circunculo de base
        Path = New Drawing2D.GraphicsPath
        ' The clip keeps drawing inside the net circle. The loop below also produces points
        ' outside the circle, and the clip hides them.
        Path.AddEllipse(Convert.ToInt32(X0 - Geral.R) + 1, Convert.ToInt32(Y0 - Geral.R), 2 * Geral.R - 2, 2 * Geral.R)
        gr.SetClip(Path)

        'Smooth
        gr.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        'Toda vez que adiciona um gráfico deve chamar novamente a função Graphics.FromImage e gravar a imagem no picturebox
        rumot = -1 * (coord(0) + 90)
        ' The walk starts at −(angle + 90) degrees. For angle 0 it starts at −90°, where sin is
        ' −1, which puts the first point on the left side of the rim.
        Rumo = rumot
        'Calcula o cento do ciclograma (comparar com putz!!(visualbasicrapido)
        If coord(1) = "90" Then
            ' For an inclination of exactly "90", a straight line is drawn through the centre
            ' between the rim points at Rumo and Rumo + 180°. For angle 0 these are (X0−R, Y0) and
            ' (X0+R, Y0).
            pontosb(0).X = (Geral.R * Math.Sin((Rumo * pi) / 180) + X0)
            pontosb(0).Y = (Geral.R * Math.Cos((Rumo * pi) / 180) + Y0)
            pontosb(1).X = (Geral.R * Math.Sin(((Rumo * pi) / 180) + pi) + X0)
            pontosb(1).Y = (Geral.R * Math.Cos(((Rumo * pi) / 180) + pi) + Y0)
            gr.DrawLine(penb, pontosb(1), pontosb(0))
        Else
            ' Rumo drops by one degree per step. At step i, rumot − Rumo = i°, so the apparent
            ' inclination is atan(tan(incl)·sin i).
            For i = 0 To 360
                ' Example with inclination 30: at i = 0 mer2 is 0; at i = 90 mer2 = tan 30° =
                ' 0.577, so mer = 30; at i = 270 mer is −30.
                mer2 = Math.Tan(((coord(1) / 180) * pi)) * Math.Sin(((rumot / 180) * pi) - ((Rumo / 180) * pi))
                mer = Math.Atan(mer2) * 180 / pi
                ' At i = 90, mer = 30 gives RC = R·1.414·sin 30° = 0.707R. At i = 0 or 180, RC = R
                ' (on the rim). At i = 270, RC = 1.414·sin 60° = 1.22R, outside the circle and
                ' clipped.
                RC = (R * Raiz2 * Math.Sin(((1 / 4) * (pi)) - (((mer / 180) * pi) / 2)))
                xc = RC * Math.Sin((Rumo / 180) * pi)
                yc = RC * Math.Cos((Rumo / 180) * pi)
                Pontos(i).X = X0 + xc
                Pontos(i).Y = Y0 + yc
                Rumo = Rumo - 1
            Next
            ' A single cardinal spline through all 361 points. Only the arc inside the clip region
            ' stays visible.
            gr.DrawCurve(penb, Pontos)
        End If
        Return bitmp
    End Function

    ''' <summary>
    ''' Draws one element onto bmp, selected by Opcao: 0 a cross, 1 a dot, 2 a great circle, 3 and 4
    ''' the two backgrounds, 5 and 6 a cross and a dot on the tangent net. The result is then put
    ''' into PB. atitude is "angle/inclination", split into coord.
    ''' </summary>
    Function Desenhar(ByVal Opcao As Integer, ByVal bmp As Bitmap, ByVal penb As Pen, ByVal PB As PictureBox, Optional ByVal atitude As String = "000/00")
        ' Each call makes a new Graphics on the bitmap, so earlier drawings on it stay and the new
        ' element goes on top.
        gr = System.Drawing.Graphics.FromImage(bmp)
        coord = Split(atitude, "/")
        X0 = (PB.Image.Width / 2)
        Y0 = (PB.Image.Height / 2) + 10

        'Smooth
        gr.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        ' Example for Opcao 0 with "090/30": RC = R·1.414·sin 15° = 0.366R and Theta = −90°, so xc
        ' = −0.366R. The cross is drawn to the left of the centre, on the side opposite the given
        ' angle.
        If Opcao = 0 Then
            'Desenha Polo do Plano
            RC = Geral.R * Raiz2 * Math.Sin(((coord(1) / 2) * pi) / 180)
            Rumo = coord(0)
            Theta = (((-1 * coord(0)) * pi) / 180)
            xc = RC * Math.Sin(Theta)
            yc = RC * Math.Cos(Theta)
            gr.DrawLine(penb, Convert.ToInt32(X0 + xc - 4), Convert.ToInt32(Y0 + yc), Convert.ToInt32(X0 + xc + 4), Convert.ToInt32(Y0 + yc))
            gr.DrawLine(penb, Convert.ToInt32(X0 + xc), Convert.ToInt32(Y0 + yc - 4), Convert.ToInt32(X0 + xc), Convert.ToInt32(Y0 + yc + 4))
        ElseIf Opcao = 1 Then
            'Desenha Polo do Contorno
            RC = Geral.R * Raiz2 * Math.Sin(((45 - (coord(1) / 2)) * pi) / 180)
            ' Adding 180° puts the dot on the same side as the angle. For "090/30", RC =
            ' R·1.414·sin 30° = 0.707R and sin(−270°) = 1, so the dot is 0.707R to the right.
            ' Inclination 0 puts it on the rim, and 90 at the centre.
            Theta = (((-1 * (coord(0) + 180)) / 180) * pi)
            xc = RC * Math.Sin(Theta)
            yc = RC * Math.Cos(Theta)
            gr.FillEllipse(penb.Brush, Convert.ToInt32(X0 + xc - 2), Convert.ToInt32(Y0 + yc - 2), 5, 5)
        ElseIf Opcao = 2 Then
            'Desenha Ciclograma
            bmp = Ciclograma(atitude, bmp, PB, penb, Geral.R)
        ElseIf Opcao = 3 Then
            ' Imagem dos dados 
            ' Desenha Fundo Branco
            gr.FillRectangle(Brushes.White, 0, 0, PB.Image.Width + 1, PB.Image.Height + 1)
            ' Options 3 and 4 first paint the whole image white, so they reset the picture before
            ' any points are drawn on it.
            gr.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
            ' Desenha Circulo da "Rosata"
            gr.DrawEllipse(penb, Convert.ToSingle(X0 - 0.5), Convert.ToSingle(Y0 - 0.5), 1, 1)
            gr.DrawEllipse(penb, Convert.ToSingle(X0 - Geral.R), Convert.ToSingle(Y0 - Geral.R), 2 * Geral.R, 2 * Geral.R)

            'Desenha marcação do angulo
            For i = 0 To 35
                ' 36 ticks, one every 10°, each running from the circle out to 5 pixels beyond it.
                gr.DrawLine(Pens.Black, Convert.ToSingle(X0 + (Geral.R * cos(((i * 10) * pi) / 180))), Convert.ToSingle(Y0 + (Geral.R * sin(((i * 10) * pi) / 180))), Convert.ToSingle(X0 + ((Geral.R + 5) * cos(((i * 10) * pi) / 180))), Convert.ToSingle(Y0 + ((Geral.R + 5) * sin(((i * 10) * pi) / 180))))
            Next

            'Desenha pontos Cardeais
            gr.DrawLine(New Pen(Brushes.Black, 2), Convert.ToInt32(X0), Convert.ToInt32(Y0 - Geral.R), Convert.ToInt32(X0), Convert.ToInt32(Y0 - Geral.R - 10))
            ' Label offsets are fixed pixel amounts for a 14-point Arial glyph, placed just beyond
            ' the 10-pixel cardinal ticks.
            gr.DrawString("N", New Font("Arial", 14), Brushes.DarkGray, X0 - 9.5, Y0 - Geral.R - 29)

            gr.DrawLine(New Pen(Brushes.Black, 2), Convert.ToInt32(X0), Convert.ToInt32(Y0 + Geral.R), Convert.ToInt32(X0), Convert.ToInt32(Y0 + Geral.R + 10))
            gr.DrawString("S", New Font("Arial", 14), Brushes.DarkGray, X0 - 9, Y0 + Geral.R + 10)

            gr.DrawLine(New Pen(Brushes.Black, 2), Convert.ToInt32(X0 + Geral.R), Convert.ToInt32(Y0), Convert.ToInt32(X0 + Geral.R + 10), Convert.ToInt32(Y0))
            gr.DrawString("W", New Font("Arial", 14), Brushes.DarkGray, X0 - Geral.R - 32, Y0 - 10)

            gr.DrawLine(New Pen(Brushes.Black, 2), Convert.ToInt32(X0 - Geral.R), Convert.ToInt32(Y0), Convert.ToInt32(X0 - Geral.R - 10), Convert.ToInt32(Y0))
            gr.DrawString("E", New Font("Arial", 14), Brushes.DarkGray, X0 + Geral.R + 10, Y0 - 10)

            ' Copies the picture from Dados.PictureBox1 into a 25x25 box in the top-left corner.
            gr.DrawImage(Dados.PictureBox1.Image, 10, 10, 25, 25)
            ' The title is centred on the width of Diagrama.PictureBox1, not on PB.
            gr.DrawString(Geral.Strings(8), New Font("Arial", 16), Brushes.Black, New RectangleF(Diagrama.PictureBox1.Width / 2 - 155, 1, 310, 25))
        ElseIf Opcao = 4 Then
            'Imagem da Rosácea
            gr.FillRectangle(Brushes.White, 0, 0, PB.Image.Width + 1, PB.Image.Height + 1)
            gr.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
            ' Desenha Circulo da Rosácea 
            gr.DrawEllipse(penb, Convert.ToSingle(X0 - 0.5), Convert.ToSingle(Y0 - 0.5), 1, 1)
            gr.DrawEllipse(penb, Convert.ToSingle(X0 - Geral.R), Convert.ToSingle(Y0 - Geral.R), 2 * Geral.R, 2 * Geral.R)

            ' Desenha Linhas do Circulo da "rosácea" 
            gr.DrawEllipse(penb, Convert.ToSingle(X0 - 0.5), Convert.ToSingle(Y0 - 0.5), 1, 1)
            Dim raiobaixo As Single
            ' Ring radius is R·tan(k)/tan(80°), which is the same scale options 5 and 6 use. For
            ' example k = 30 gives 0.577/5.671 = 0.102R, and k = 70 gives 2.747/5.671 = 0.484R.
            raiobaixo = Geral.R * Math.Tan(((10 * pi) / 180)) / Math.Tan(((80 * pi) / 180))
            gr.DrawEllipse(New Pen(penb.Color, 1), Convert.ToSingle(X0 - raiobaixo), Convert.ToSingle(Y0 - raiobaixo), 2 * raiobaixo, 2 * raiobaixo)
            raiobaixo = Geral.R * Math.Tan(((20 * pi) / 180)) / Math.Tan(((80 * pi) / 180))
            gr.DrawEllipse(New Pen(penb.Color, 1), Convert.ToSingle(X0 - raiobaixo), Convert.ToSingle(Y0 - raiobaixo), 2 * raiobaixo, 2 * raiobaixo)
            raiobaixo = Geral.R * Math.Tan(((30 * pi) / 180)) / Math.Tan(((80 * pi) / 180))
            gr.DrawEllipse(New Pen(penb.Color, 1), Convert.ToSingle(X0 - raiobaixo), Convert.ToSingle(Y0 - raiobaixo), 2 * raiobaixo, 2 * raiobaixo)
            ' A white box clears the ring line under the label, so the number stays readable.
            gr.FillRectangle(Brushes.White, X0 - 8, Y0 - raiobaixo - 6, 17, 13)
            gr.DrawString("30", New Font("Arial", 10), Brushes.DarkGray, X0 - 8, Y0 - raiobaixo - 6)
            raiobaixo = Geral.R * Math.Tan(((40 * pi) / 180)) / Math.Tan(((80 * pi) / 180))
            gr.DrawEllipse(New Pen(penb.Color, 1), Convert.ToSingle(X0 - raiobaixo), Convert.ToSingle(Y0 - raiobaixo), 2 * raiobaixo, 2 * raiobaixo)
            raiobaixo = Geral.R * Math.Tan(((50 * pi) / 180)) / Math.Tan(((80 * pi) / 180))
            gr.DrawEllipse(New Pen(penb.Color, 1), Convert.ToSingle(X0 - raiobaixo), Convert.ToSingle(Y0 - raiobaixo), 2 * raiobaixo, 2 * raiobaixo)
            gr.FillRectangle(Brushes.White, X0 - 8, Y0 - raiobaixo - 6, 17, 13)
            gr.DrawString("50", New Font("Arial", 10), Brushes.DarkGray, X0 - 8, Y0 - raiobaixo - 6)
            raiobaixo = Geral.R * Math.Tan(((60 * pi) / 180)) / Math.Tan(((80 * pi) / 180))
            gr.DrawEllipse(New Pen(penb.Color, 1), Convert.ToSingle(X0 - raiobaixo), Convert.ToSingle(Y0 - raiobaixo), 2 * raiobaixo, 2 * raiobaixo)
            raiobaixo = Geral.R * Math.Tan(((70 * pi) / 180)) / Math.Tan(((80 * pi) / 180))
            gr.DrawEllipse(New Pen(penb.Color, 1), Convert.ToSingle(X0 - raiobaixo), Convert.ToSingle(Y0 - raiobaixo), 2 * raiobaixo, 2 * raiobaixo)
            gr.FillRectangle(Brushes.White, X0 - 8, Y0 - raiobaixo - 6, 17, 13)
            gr.DrawString("70", New Font("Arial", 10), Brushes.DarkGray, X0 - 8, Y0 - raiobaixo - 6)

            ' Marca os pontos cardeais 
            gr.DrawLine(New Pen(Brushes.Black, 2), Convert.ToInt32(X0), Convert.ToInt32(Y0 - Geral.R), Convert.ToInt32(X0), Convert.ToInt32(Y0 - Geral.R - 10))
            gr.DrawString("0", New Font("Arial", 14), Brushes.DarkGray, X0 - 8, Y0 - Geral.R - 31)

            gr.DrawLine(New Pen(Brushes.Black, 2), Convert.ToInt32(X0), Convert.ToInt32(Y0 + Geral.R), Convert.ToInt32(X0), Convert.ToInt32(Y0 + Geral.R + 10))
            gr.DrawString("180", New Font("Arial", 14), Brushes.DarkGray, X0 - 19, Y0 + Geral.R + 10)

            gr.DrawLine(New Pen(Brushes.Black, 2), Convert.ToInt32(X0 + Geral.R), Convert.ToInt32(Y0), Convert.ToInt32(X0 + Geral.R + 10), Convert.ToInt32(Y0))
            gr.DrawString("270", New Font("Arial", 14), Brushes.DarkGray, X0 - Geral.R - 48, Y0 - 10)

            gr.DrawLine(New Pen(Brushes.Black, 2), Convert.ToInt32(X0 - Geral.R), Convert.ToInt32(Y0), Convert.ToInt32(X0 - Geral.R - 10), Convert.ToInt32(Y0))
            gr.DrawString("90", New Font("Arial", 14), Brushes.DarkGray, X0 + Geral.R + 10, Y0 - 10)

            gr.DrawImage(Dados.PictureBox1.Image, 10, 10, 25, 25)

            gr.DrawString("Diagrama Tangente", New Font("Arial", 16), Brushes.Black, New RectangleF(Diagrama.PictureBox1.Width / 2 - 109, 1, 225, 25))

        ElseIf Opcao = 5 And coord(1) <= 80 Then
            'Desenha Polo do Plano Rosacea
            RC = Geral.R * Math.Tan(((coord(1) * pi) / 180)) / (Math.Tan(((80 * pi) / 180)))
            ' Same tangent scale as the rings: "090/45" gives RC = R·1/5.671 = 0.176R, on the
            ' right side. The guard on coord(1) <= 80 leaves values above 80 undrawn, because they
            ' would fall beyond the circle.
            Theta = ((-1 * (coord(0) + 180) * pi) / 180)
            xc = RC * Math.Sin(Theta)
            yc = RC * Math.Cos(Theta)
            gr.DrawLine(penb, Convert.ToInt32(X0 + xc - 4), Convert.ToInt32(Y0 + yc), Convert.ToInt32(X0 + xc + 4), Convert.ToInt32(Y0 + yc))
            gr.DrawLine(penb, Convert.ToInt32(X0 + xc), Convert.ToInt32(Y0 + yc - 4), Convert.ToInt32(X0 + xc), Convert.ToInt32(Y0 + yc + 4))

        ElseIf Opcao = 6 And coord(1) <= 80 Then
            'Desenha Polo do Plano
            RC = Geral.R * Math.Tan(((coord(1) * pi) / 180)) / (Math.Tan(((80 * pi) / 180)))
            Theta = ((-1 * (coord(0) + 180) * pi) / 180)
            xc = RC * Math.Sin(Theta)
            yc = RC * Math.Cos(Theta)
            ' Same position as option 5, but marked with a 5-pixel filled dot in place of the
            ' cross.
            gr.FillEllipse(penb.Brush, Convert.ToInt32(X0 + xc - 2), Convert.ToInt32(Y0 + yc - 2), 5, 5)
        End If
        ' For option 2, bmp is the image returned by Ciclograma, which is PB.Image itself.
        PB.Image = bmp
        ' Returns the state of the Graphics object, not the bitmap.
        Return gr.Save
    End Function
    ''' <summary>
    ''' Untyped wrappers over Math, so callers can pass late-bound Object values.
    ''' </summary>
    Function acos(ByVal ang)
        Return Math.Acos(ang)
    End Function
    Function sin(ByVal ang)
        Return Math.Sin(ang)
    End Function
    Function cos(ByVal ang)
        Return Math.Cos(ang)
    End Function
#End Region

#Region "Erro"

    ''' <summary>
    ''' Maps a VB runtime error to a message. Number 13 gets its own text, 75 shows nothing, and
    ''' every other error fills the number and description into a template.
    ''' </summary>
    Function tratarerro(ByVal err As ErrObject)
        If err.Number = 13 Then ' type mismatch
            MsgBox(Geral.Strings(31))
        ElseIf err.Number = 75 Then
            'está tentando abrir um arquivo que já está aberto, essa msgbox é para mim tão irritante que decidi por que ela fora.
        Else
            ' The template carries {newline}, {errornumber} and {errordescription} placeholders,
            ' which are replaced before display.
            MsgBox(Geral.Strings(30).Replace("{newline}", vbNewLine).Replace("{errornumber}", err.Number).Replace("{errordescription}", err.Description))
        End If
        Return Nothing
    End Function

#End Region

#Region "Importar e Exportar Estereonettes"

    ''' <summary>
    ''' Appends rows from a tab-separated text file to Dados.ListView1. The first line must be AD,
    ''' PT or TP, and it decides the column order and whether rows become planes or lineations. Any
    ''' runtime error closes the file and shows one message.
    ''' </summary>
    Sub importarstereonet(ByVal enderecoarquivo As String)
        On Error GoTo Err
        arq = New System.IO.StreamReader(enderecoarquivo)
        linha = arq.ReadLine
        If linha = "AD" Then
            Do While Not arq.EndOfStream
                partes = Split(arq.readline, Chr(9))
                ' AD rows hold strike, so 90 is added and the result wrapped. For example, 300
                ' becomes 390 and then 30.
                partes(0) = Val(partes(0)) + 90
                If partes(0) >= 360 Then
                    partes(0) = partes(0) - 360
                End If
                ' Val reads the leading number and gives 0 for text that does not start with one,
                ' so bad fields become zeros rather than errors.
                item = New ListViewItem(Val(partes(0)))
                item.SubItems.Add(Val(partes(1)))
                item.SubItems.Add(Split(Geral.Strings(1), ";")(0))
                ' Every imported row gets the same colour text in column 3, written as "A,R,G,B".
                item.SubItems.Add("255,0,0,0")
                Dados.ListView1.Items.Add(item)
            Loop
        ElseIf linha = "PT" Then
            Do While Not arq.EndOfStream
                partes = Split(arq.readline, Chr(9))
                ' PT rows are stored swapped: the second field becomes the list's first column.
                item = New ListViewItem(Val(partes(1)))
                item.SubItems.Add(Val(partes(0)))
                item.SubItems.Add(Split(Geral.Strings(1), ";")(1))
                item.SubItems.Add("255,0,0,0")
                Dados.ListView1.Items.Add(item)
            Loop
        ElseIf linha = "TP" Then
            Do While Not arq.EndOfStream
                partes = Split(arq.readline, Chr(9))
                ' TP rows keep their field order and are stored as lineations, the same as PT.
                item = New ListViewItem(Val(partes(0)))
                item.SubItems.Add(Val(partes(1)))
                item.SubItems.Add(Split(Geral.Strings(1), ";")(1))
                item.SubItems.Add("255,0,0,0")
                Dados.ListView1.Items.Add(item)
            Loop
        Else
            ' An unknown header adds nothing to the list.
            MsgBox(Geral.Strings(9))
            arq.close()
            Exit Sub
        End If
        MsgBox(Geral.Strings(10))
        arq.close()
        Exit Sub
' Reached from On Error. The reader may still be open here, so it is closed before the message.
Err:
        If arq IsNot Nothing Then arq.close()
        MsgBox(Geral.Strings(11))
    End Sub

    ''' <summary>
    ''' Writes the list in the format read by importarstereonet. Planes go out under an AD header
    ''' and lineations under a TP header. When both kinds exist, two files are made with " - Planos"
    ''' and " - Lineamentos" added to the name; otherwise the single file uses the name as given.
    ''' </summary>
    Sub exportarstereonet(ByVal pastaenomearquivo As String, ByVal formato As String)
        ReDim planosazi(-1), planosmer(-1), lineamentosazi(-1), lineamentosmer(-1)
        ' Rows are sorted by the type text in column 2, against the two ";"-separated labels in
        ' Geral.Strings(1). Rows matching neither label are left out.
        For Each item In Dados.ListView1.Items
            'Aqui ele vai pegar as "linhas" com definido na sub listview pra ver se é plano ou lineamento
            If item.SubItems.Item(2).Text = Split(Geral.Strings(1), ";")(0) Then 'plano
                ' The arrays grow by one slot per matching row, so they always hold exactly the
                ' rows collected so far.
                ReDim Preserve planosazi(planosazi.Length)
                planosazi(planosazi.Length - 1) = item.Text
                ReDim Preserve planosmer(planosmer.Length)
                planosmer(planosmer.Length - 1) = item.SubItems.Item(1).Text
            End If
            If item.SubItems.Item(2).Text = Split(Geral.Strings(1), ";")(1) Then 'lineamento
                ReDim Preserve lineamentosazi(lineamentosazi.Length)
                lineamentosazi(lineamentosazi.Length - 1) = item.Text
                ReDim Preserve lineamentosmer(lineamentosmer.Length)
                lineamentosmer(lineamentosmer.Length - 1) = item.SubItems.Item(1).Text
            End If
        Next

        'Aqui é para exportar
        If planosazi.Length > 0 Then
            ' The file name depends on whether the other kind also has rows.
            If lineamentosazi.Length = 0 Then
                arq = New StreamWriter(pastaenomearquivo & "." & formato)
            End If
            If lineamentosazi.Length > 0 Then
                arq = New StreamWriter(pastaenomearquivo & " - Planos" & "." & formato)
            End If
            arq.writeline("AD")
            For i = 0 To planosazi.Length - 1
                ' The AD import reads the strike (dip direction - 90) and adds 90.
                arq.writeline((planosazi(i) + 270) Mod 360 & vbTab & planosmer(i))
            Next
            arq.close()
        End If
        If lineamentosazi.Length > 0 Then
            If planosazi.Length = 0 Then
                arq = New StreamWriter(pastaenomearquivo & "." & formato)
            End If
            If planosazi.Length > 0 Then
                arq = New StreamWriter(pastaenomearquivo & " - Lineamentos" & "." & formato)
            End If
            arq.writeline("TP")
            For i = 0 To lineamentosazi.Length - 1
                ' ".0" is appended so each value is written as a decimal.
                arq.writeline(lineamentosazi(i) & ".0" & vbTab & lineamentosmer(i) & ".0")
            Next
            arq.close()
        End If
        MsgBox(Geral.Strings(12))
    End Sub

#End Region

#Region "Importar e Exportar dips"

    ''' <summary>
    ''' Scans a text file for a line whose first ";" field, with spaces removed, is "ID". It skips
    ''' the line after it, then reads fixed-width rows until a blank line and adds each row as a
    ''' lineation. Errors close the reader and show Strings(13).
    ''' </summary>
    Sub importardips(ByVal enderecoarquivo As String)
        On Error GoTo err2
        arq = New System.IO.StreamReader(enderecoarquivo)
        Do While Not arq.EndOfStream
            linha = Replace(arq.readline, " ", "")
            partes = Split(linha, ";")
            If partes(0) = "ID" Then
                linha = arq.readline  'Linha em branco
                Do
                    ' Example row "    1              30             120": 14 spaces become ";"
                    ' first, then 13, then 3-space runs are dropped. The result is " 1;30;120".
                    ' The 14-space run must be replaced before the 13-space one, or one space
                    ' would be left behind.
                    linha = Replace(arq.readline, "              ", ";")
                    linha = Replace(linha, "             ", ";")
                    linha = Replace(linha, "   ", "")
                    ' A blank line ends the data block.
                    If linha = "" Then Exit Do
                    partes = Split(linha, ";")
                    ' The second field goes to the first column, and the third field goes to
                    ' column 1.
                    item = New ListViewItem(Val(partes(1)))
                    item.SubItems.Add(Val(partes(2)))
                    item.SubItems.Add(Split(Geral.Strings(1), ";")(1))
                    item.SubItems.Add("255,0,0,0")
                    Dados.ListView1.Items.Add(item)
                Loop
            End If
        Loop
        ' On success, control falls through the err label, so the reader is closed once and the
        ' sub exits before err2.
        MsgBox(Geral.Strings(10))
err:
        arq.close()
        Exit Sub
err2:
        If arq IsNot Nothing Then arq.close()
        MsgBox(Geral.Strings(13))
    End Sub

    ''' <summary>
    ''' Writes planes and lineations as fixed-width text files, using the same file-naming rule as
    ''' exportarstereonet. Each file has a header block, a column-title line, numbered rows and a
    ''' "-1" end marker. importardips reads these rows back.
    ''' </summary>
    Sub exportardips(ByVal pastaenomearquivo As String, ByVal formato As String)
        ReDim planosazi(-1), planosmer(-1), lineamentosazi(-1), lineamentosmer(-1)
        For Each item In Dados.ListView1.Items
            'Aqui ele vai pegar as "linhas" com definido na sub listview pra ver se é plano ou lineamento
            If item.SubItems.Item(2).Text = Split(Geral.Strings(1), ";")(0) Then 'plano
                ReDim Preserve planosazi(planosazi.Length)
                planosazi(planosazi.Length - 1) = item.Text
                ReDim Preserve planosmer(planosmer.Length)
                planosmer(planosmer.Length - 1) = item.SubItems.Item(1).Text
            End If
            If item.SubItems.Item(2).Text = Split(Geral.Strings(1), ";")(1) Then 'lineamento
                ReDim Preserve lineamentosazi(lineamentosazi.Length)
                lineamentosazi(lineamentosazi.Length - 1) = item.Text
                ReDim Preserve lineamentosmer(lineamentosmer.Length)
                lineamentosmer(lineamentosmer.Length - 1) = item.SubItems.Item(1).Text
            End If
        Next

        'Aqui é para exportar
        If planosazi.Length > 0 Then
            If lineamentosazi.Length = 0 Then
                arq = New StreamWriter(pastaenomearquivo & "." & formato)
            End If
            If lineamentosazi.Length > 0 Then
                arq = New StreamWriter(pastaenomearquivo & " - Planos" & "." & formato)
            End If
            'Título
            arq.writeline("* This file is generated by Dips for Windows.")
            arq.writeline("* The following 2 lines are the Title of this file.")
            arq.writeline("Arquivo gerado pelo Ester 2.1")
            arq.writeline("Projeto: " & Geral.nome(0) & " - Planos")
            arq.writeline("")
            arq.writeline("Number of Traverses: 0")
            arq.writeline("")
            arq.writeline("* Global Orientation is: ")
            arq.writeline("DIP/DIPDIRECTION")
            arq.writeline("")
            arq.writeline("0.000000 (Declination)")
            arq.writeline("")
            arq.writeline("NO QUANTITY")
            arq.writeline("")
            arq.writeline("Number of extra columns are: 0")
            arq.writeline("")
            ' Plane rows put column 1 first and the first column second, matching the order of
            ' this title line.
            arq.writeline("   ID;            Dip;  Dip Direction;")
            arq.writeline("")
            ' i numbers only the rows written to this file, starting at 1.
            i = 0
            ' The maximum is the whole list, while only rows of this kind advance the bar, so it
            ' stops short when both kinds exist.
            Geral.ToolStripProgressBar1.Maximum = Dados.ListView1.Items.Count
            Geral.ToolStripProgressBar1.Value = 0
            For Each item In Dados.ListView1.Items
                If item.SubItems.Item(2).Text <> Split(Geral.Strings(1), ";")(0) Then Continue For
                Geral.ToolStripProgressBar1.Value += 1
                i += 1
                ' Right-aligns the row number in five characters. For example, 7 is written as
                ' four spaces then 7, and 123 as two spaces then 123.
                If i < 10 Then
                    arq.write("    " & i)
                ElseIf i < 100 Then
                    arq.write("   " & i)
                ElseIf i < 1000 Then
                    arq.write("  " & i)
                ElseIf i < 10000 Then
                    arq.write(" " & i)
                ElseIf i < 100000 Then
                    arq.write(i & "")
                End If
                ' Each value fills a 16-character field, so "30" gets 14 leading spaces and "120"
                ' gets 13. These are the runs importardips turns into ";".
                If item.SubItems(1).Text.Length = 1 Then
                    arq.write("               " & item.SubItems(1).Text)
                End If
                If item.SubItems(1).Text.Length = 2 Then
                    arq.write("              " & item.SubItems(1).Text)
                End If
                If item.Text.Length = 1 Then
                    arq.write("               " & item.Text)
                End If
                If item.Text.Length = 2 Then
                    arq.write("              " & item.Text)
                End If
                If item.Text.Length = 3 Then
                    arq.write("             " & item.Text)
                End If
                arq.write(vbNewLine)
            Next
            arq.writeline("* End Of File!")
            arq.writeline("-1")
            arq.close()
        End If
        If lineamentosazi.Length > 0 Then
            If planosazi.Length = 0 Then
                arq = New StreamWriter(pastaenomearquivo & "." & formato)
            End If
            If planosazi.Length > 0 Then
                arq = New StreamWriter(pastaenomearquivo & " - Lineamentos" & "." & formato)
            End If
            'Titulo
            arq.writeline("* This file is generated by Dips for Windows.")
            arq.writeline("* The following 2 lines are the Title of this file.")
            arq.writeline("Arquivo gerado pelo Ester 2.1")
            arq.writeline("Projeto: " & Geral.nome(0) & " - Lineamentos")
            arq.writeline("")
            arq.writeline("Number of Traverses: 0")
            arq.writeline("")
            arq.writeline("* Global Orientation is: ")
            arq.writeline("TREND/PLUNGE")
            arq.writeline("")
            arq.writeline("0.000000 (Declination)")
            arq.writeline("")
            arq.writeline("NO QUANTITY")
            arq.writeline("")
            arq.writeline("Number of extra columns are: 0")
            arq.writeline("")
            ' Lineation rows reverse the plane order: the first column comes first, then column 1.
            arq.writeline("   ID;          Trend;         Plunge;")
            arq.writeline("")
            i = 0
            Geral.ToolStripProgressBar1.Maximum = Dados.ListView1.Items.Count
            Geral.ToolStripProgressBar1.Value = 0
            For Each item In Dados.ListView1.Items
                If item.SubItems.Item(2).Text <> Split(Geral.Strings(1), ";")(1) Then Continue For
                Geral.ToolStripProgressBar1.Value += 1
                i += 1
                If i < 10 Then
                    arq.write("    " & i)
                ElseIf i < 100 Then
                    arq.write("   " & i)
                ElseIf i < 1000 Then
                    arq.write("  " & i)
                ElseIf i < 10000 Then
                    arq.write(" " & i)
                ElseIf i < 100000 Then
                    arq.write(i & "")
                End If
                ' Values of length 1 to 3 are padded; other lengths write nothing for that field.
                If item.Text.Length = 1 Then
                    arq.write("               " & item.Text)
                End If
                If item.Text.Length = 2 Then
                    arq.write("              " & item.Text)
                End If
                If item.Text.Length = 3 Then
                    arq.write("             " & item.Text)
                End If
                If item.SubItems(1).Text.Length = 1 Then
                    arq.write("               " & item.SubItems(1).Text)
                End If
                If item.SubItems(1).Text.Length = 2 Then
                    arq.write("              " & item.SubItems(1).Text)
                End If
                arq.write(vbNewLine)
            Next
            ' Only the lineation file has a blank line before the end marker.
            arq.writeline("")
            arq.writeline("* End Of File!")
            arq.writeline("-1")
        End If
        MsgBox(Geral.Strings(12))
        ' Closes whichever writer was opened last, after the message has been shown.
        arq.close()
    End Sub

#End Region

#Region "Saving data"

    ''' <summary>
    ''' Writes every list row as one "/"-separated line and then records the file among the recent
    ''' files. Planes are marked P and lineations L, followed by the colour as A,R,G,B. For example,
    ''' a red plane at 120/45 becomes "120/45/P/255,255,0,0".
    ''' </summary>
    Function SalvarArquivo(ByVal NomeArquivo As String, ByVal arthang As Boolean)
        arq = New StreamWriter(NomeArquivo, False)
        If Not Dados.ListView1.Items.Count = 0 Then
            ' The maximum is count − 1, so the value i set inside the loop never goes past it.
            Geral.ToolStripProgressBar1.Maximum = Dados.ListView1.Items.Count - 1
            For i = 0 To Dados.ListView1.Items.Count - 1
                Dim itm As ListViewItem = Dados.ListView1.Items(i)
                ' The type letter comes from the row's label. tipo is a module field, so its value
                ' lasts between rows.
                If itm.SubItems(2).Text = Split(Geral.Strings(1), ";")(0) Then tipo = "P"
                If itm.SubItems(2).Text = Split(Geral.Strings(1), ";")(1) Then tipo = "L"
                If Geral.is_ArthAng = False Then
                    arq.Write(itm.Text & "/" & itm.SubItems(1).Text & "/" & tipo & "/" & itm.SubItems(3).ForeColor.A & "," & itm.SubItems(3).ForeColor.R & "," & itm.SubItems(3).ForeColor.G & "," & itm.SubItems(3).ForeColor.B & vbNewLine)
                Else
                    ' An A&A line is azimuth/dip/lineation azimuth/lineation dip/sense/colour, as abrirprojeto reads it.
                    arq.Write(itm.Text & "/" & itm.SubItems(1).Text & "/" & itm.SubItems(4).Text & "/" & itm.SubItems(5).Text & "/" & itm.SubItems(6).Text & "/" & itm.SubItems(3).ForeColor.A & "," & itm.SubItems(3).ForeColor.R & "," & itm.SubItems(3).ForeColor.G & "," & itm.SubItems(3).ForeColor.B & vbNewLine)
                End If
                ' Progress is set after each row is written, and reset to 0 once all rows are
                ' done.
                Geral.ToolStripProgressBar1.Value = i
            Next
            Geral.ToolStripProgressBar1.Value = 0
        End If
        arq.close()
        'Registrar Arquivos Recentes
        With Geral
            ' The recent entry name is the file name up to its first ".". For example,
            ' "proj.v1.est" gives "proj".
            .a = Split(NomeArquivo, System.IO.Path.DirectorySeparatorChar)
            .a = Split(.a(.a.Length - 1), ".")
            .AdicionarRecente(.a(0), NomeArquivo, "/")
        End With
        ' Callers get vbEmpty, not a status.
        Return vbEmpty
    End Function
#End Region

#Region "AES Encrypt, Decrypt - Funçoes de encriptaçao de senha"

    'Create AES Encrypt and decrypt passwords
    Function AES_Encriptar(input As String, pass As String) As String
        ' Encrypts a UTF-16 string with RijndaelManaged in ECB mode, using a 32-byte key built
        ' from the MD5 of the password. It returns Base64 text, or "" if anything throws.
        Dim AES As New System.Security.Cryptography.RijndaelManaged
        Dim Hash_AES As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim encrypted As String = ""
        Try
            Dim hash(31) As Byte
            ' MD5 gives 16 bytes. The password is taken as UTF-16 bytes, because
            ' ASCIIEncoding.Unicode is the UTF-16 encoding.
            Dim temp As Byte() = Hash_AES.ComputeHash(ASCIIEncoding.Unicode.GetBytes(pass))
            Array.Copy(temp, 0, hash, 0, 16)
            ' The second copy starts at index 15, so indexes 15–30 hold the digest again and index
            ' 31 stays 0. AES_Desencriptar builds the key the same way, so both sides must keep
            ' this layout.
            Array.Copy(temp, 0, hash, 15, 16)
            AES.Key = hash
            AES.Mode = Security.Cryptography.CipherMode.ECB
            Dim DESEncrypter As System.Security.Cryptography.ICryptoTransform = AES.CreateEncryptor
            Dim Buffer As Byte() = System.Text.ASCIIEncoding.Unicode.GetBytes(input)
            ' A 32-byte key selects AES-256. The default PKCS7 padding brings the UTF-16 bytes up
            ' to a multiple of 16 before encryption.
            encrypted = Convert.ToBase64String(DESEncrypter.TransformFinalBlock(Buffer, 0, Buffer.Length))
            Return encrypted
        Catch ex As Exception
        End Try
        ' Reached only after an exception, so "" also stands for failure.
        Return ""
    End Function

    Function AES_Desencriptar(input As String, pass As String) As String
        Dim AES As New System.Security.Cryptography.RijndaelManaged
        Dim Hash_AES As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim decrypted As String = ""
        Try
            Dim hash(31) As Byte
            Dim temp As Byte() = Hash_AES.ComputeHash(ASCIIEncoding.Unicode.GetBytes(pass))
            Array.Copy(temp, 0, hash, 0, 16)
            Array.Copy(temp, 0, hash, 15, 16)
            AES.Key = hash
            AES.Mode = Security.Cryptography.CipherMode.ECB
            Dim DESDecrypter As System.Security.Cryptography.ICryptoTransform = AES.CreateDecryptor
            ' Invalid Base64 or a padding mismatch from the wrong password throws, and the result
            ' is then "".
            Dim Buffer As Byte() = Convert.FromBase64String(input)
            decrypted = System.Text.ASCIIEncoding.Unicode.GetString(DESDecrypter.TransformFinalBlock(Buffer, 0, Buffer.Length))
            Return decrypted
        Catch ex As Exception
        End Try
        Return ""
    End Function


#End Region

    Dim Stringsaux() As String
    Dim xmldoc As XmlDocument
    Dim nodereader As XmlNodeReader
    Dim nodelist As XmlNodeList
    Dim node As XmlNode
    Dim formularios() As Form
    ''' <summary>
    ''' Applies one language file to one form. Each &lt;text&gt; node under the form's name is read
    ''' through its attributes by position. The first attribute chooses the target: "strings" for
    ''' the form's string table, "title" for the caption, or a control name. The collected strings
    ''' replace the form's Strings array.
    ''' </summary>
    Sub carregar_idioma(ByVal idioma_file As XmlDocument, ByVal formulario As Object)
        Stringsaux = New String() {}
        nodelist = idioma_file.SelectNodes("/root/Ester/" & formulario.Name & "/text")
        For Each node As XmlNode In nodelist
            Dim nodeatt As XmlAttributeCollection
            nodeatt = node.Attributes
            Try
                ' For "strings" nodes, the second attribute is the index and the third is the
                ' text. The array grows by one per node, so indexes must run 0, 1, 2… in file
                ' order. A higher index throws and is shown by the MsgBox below.
                If LCase(nodeatt.Item(0).Value) = "strings" Then
                    ReDim Preserve Stringsaux(Stringsaux.Length)
                    Stringsaux(nodeatt.Item(1).Value) = nodeatt.Item(2).Value.Replace("{newline}", vbNewLine)
                ElseIf LCase(nodeatt.Item(0).Value) = "title" Then
                    formulario.Text = nodeatt.Item(1).Value
                Else
                    ' GetControlByName returns Nothing for an unknown name, so setting Text throws
                    ' and the error is shown; later nodes are still applied.
                    GetControlByName(nodeatt.Item(0).Value, formulario).Text = nodeatt.Item(1).Value
                End If
            Catch ex As Exception
                MsgBox("Error: " & ex.Message)
            End Try
        Next

        ' Late-bound assignment, so every form passed in must expose a Strings member.
        formulario.Strings = Stringsaux
    End Sub
    Dim aux() As String
    Dim dditem As ToolStripMenuItem
    Dim idioma As String
    Dim forms() As Form
    ''' <summary>
    ''' Loads a language file and applies it to all eleven forms, then reruns each form's Load
    ''' handler. It serves as the menu click handler, where the name comes from sender.text, and it
    ''' is also called from AbrirConfigs with an explicit sidioma.
    ''' </summary>
    Private Sub idioma_change(ByVal sender As Object, ByVal e As System.EventArgs, Optional ByVal sidioma As String = "")
        ' Eleven slots, indexes 0 to 10, one per form listed below.
        ReDim forms(10)
        forms(0) = About
        forms(1) = ArthAng
        forms(2) = ControleEst
        forms(3) = Conversor
        forms(4) = Dados
        forms(5) = Diagrama
        forms(6) = Geral
        forms(7) = InserirDados
        forms(8) = LayoutDiagrama
        forms(9) = Roseta
        forms(10) = Rotacao
        'Lets load it.
        If sender.checked = False Then
            ' Runs only when the sender is unchecked. A click on the language already checked does
            ' nothing, while the new ToolStripMenuItem passed from AbrirConfigs is always
            ' unchecked.
            Try
                xmldoc = New XmlDocument
                ' With no resolver, the XML load does not fetch external resources such as DTDs.
                xmldoc.XmlResolver = Nothing
                ' idioma is set only after the file loads, so a failed load keeps the previous
                ' language for SalvarConfs.
                If sidioma = "" Then
                    xmldoc.Load(dir & "\Languages\strings_" & sender.text & ".xml")
                    idioma = sender.text
                Else
                    xmldoc.Load(dir & "\Languages\strings_" & sidioma & ".xml")
                    idioma = sidioma
                End If
                'Set XMLDOC global, so that it'll reload the language when we add or delete a window, without need to choose the language again.
            Catch ex As Exception
                MsgBox("Error while reading the language file." & vbNewLine & "Details: " & ex.Message)
                Exit Sub
            End Try
            'Loop each control in the form and set it's text
            Dim itm As ToolStripMenuItem
            ' Check marks are set by matching the menu text to the language name, so only the
            ' loaded language stays checked.
            For Each itm In Geral.tsIdioma.DropDownItems
                If itm.Text = idioma Then
                    itm.Checked = True
                Else
                    itm.Checked = False
                End If
            Next
            ' Under Mono a focused box of the entry tool bar shrinks to nothing when its tool bar
            ' is re-texted, so the tool bar itself takes the focus while the texts change.
            Geral.ToolStrip2.Focus()
            ' Strings must be replaced before the steps below, which read Geral.Strings(6) and run
            ' the Load handlers.
            For Each frm As Form In forms
                carregar_idioma(xmldoc, frm)
            Next
            ' Empty recent slots (no path) take the new language's text, so they stay empty.
            For i = 0 To 9
                If Geral.mnuArquivosRecentes.DropDownItems(i).ToolTipText = "" Then Geral.mnuArquivosRecentes.DropDownItems(i).Text = "<" & Geral.Strings(6) & ">"
            Next
            ' Each Load handler runs again so texts built in code take the new language.
            About.About_Load(New Object, New EventArgs)
            ArthAng.ArthAng_Load(New Object, New EventArgs)
            ControleEst.ControleEst_Load(New Object, New EventArgs)
            Conversor.Conversor_Load(New Object, New EventArgs)
            Dados.Dados_Load(New Object, New EventArgs)
            Diagrama.Diagrama_Load(New Object, New EventArgs)
            Geral.Geral_Load(New Object, New EventArgs)
            InserirDados.InserirDados_Load(New Object, New EventArgs)
            LayoutDiagrama.LayoutDiagrama_Load(New Object, New EventArgs)
            Roseta.Roseta_Load(New Object, New EventArgs)
            Rotacao.Rotacao_Load(New Object, New EventArgs)
        End If
    End Sub
    ''' <summary>
    ''' Finds a control on a form by reflection, as an instance field named with a leading
    ''' underscore plus Name, ignoring case. Returns Nothing when there is no such field.
    ''' </summary>
    Function GetControlByName(ByVal Name As String, ByVal CurrentForm As Form) As Object
        Dim tmpField As System.Reflection.FieldInfo
        tmpField = CurrentForm.GetType().GetField("_" & Name, System.Reflection.BindingFlags.Public Or _
           System.Reflection.BindingFlags.NonPublic Or _
           System.Reflection.BindingFlags.Instance Or _
           System.Reflection.BindingFlags.IgnoreCase)
        If tmpField Is Nothing Then
            Return Nothing
        End If
        Return tmpField.GetValue(CurrentForm)
    End Function
    ''' <summary>
    ''' Rebuilds the language menu from the files in the Languages folder. It takes each name from
    ''' the part of the file name after "_" and before the first ".". For example,
    ''' "strings_pt-BR.xml" gives "pt-BR". With no files, it shows an error and ends the program.
    ''' </summary>
    Sub verificar_idiomas()
        Geral.tsIdioma.DropDownItems.Clear()
        With Geral.tsIdioma.DropDownItems
            If (Directory.Exists(dir & "\Languages") = True) Then
                For Each f As String In Directory.GetFiles(dir & "\Languages")
                    ' The path is split on "\", so only the last path segment is used.
                    aux = Split(f, "\")
                    aux = Split(aux(aux.Length - 1), ".")
                    aux = Split(aux(0), "_")
                    ' Taking aux(1) needs an "_" in the file name; without one, aux(1) is out of
                    ' range.
                    dditem = New ToolStripMenuItem(aux(1))
                    dditem.Tag = f
                    dditem.Checked = False
                    ' The click handler gets no sidioma, so idioma_change loads "strings_" plus
                    ' the item text plus ".xml" from the same folder.
                    AddHandler dditem.Click, AddressOf idioma_change
                    .Add(dditem)
                Next
            End If
        End With
        ' At least one language entry is required for the program to continue.
        If Geral.tsIdioma.DropDownItems.Count = 0 Then
            MsgBox("An error occurred when we tried to red the language files.{newline}Please check if there is at least one language file in the following folder: {directory}\Languages.{newline}Ester 2.1 will be closed.".Replace("{newline}", vbNewLine).Replace("{directory}", dir), MsgBoxStyle.Critical)
            End
        End If
    End Sub

End Module
