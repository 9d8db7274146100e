''' <summary>
''' Builds a project with a drawn pole net and a contouring run, then drives the layout editor
''' through menu clicks and simulated mouse events. Every test starts with OpenLayout, which clicks
''' through Geral and ControleEst before opening LayoutDiagrama, so it must run inside Session.Run.
''' Box finds an editor object by its control name "objeto n b", and each such box holds one inner
''' control that is kept 6 pixels smaller in both directions. Inked reports whether a picture has
''' any dark pixel in an area, which is how drawn objects are told apart from blank space.
''' </summary>
Public Class LayoutTests

    ''' <summary>A project with a drawn net and a contouring run, and the layout editor open from Tools > Save diagram.</summary>
    Private Shared Sub OpenLayout()
        OpenProject("120/45/P/255,255,0,0", "030/20/L")
        Forms.Geral.tbPolos.PerformClick()
        Forms.Geral.tbEstatistica.PerformClick()
        Forms.ControleEst.Button5.PerformClick()
        Forms.Geral.mnuSalvarDiagrama.PerformClick()
        Assert.True(Forms.LayoutDiagrama.Visible)
    End Sub

    Private Shared Function Box(n As Integer) As Control
        ' The string indexer of a ControlCollection returns Nothing when no child has that name,
        ' which the delete test relies on.
        Return Forms.LayoutDiagrama.Controls("objeto " & n & " b")
    End Function

    Private Shared Function Inked(image As Image, area As Rectangle) As Boolean
        ' The cast needs the image to be a Bitmap. Any pixel with brightness under 0.5 counts as
        ' ink, and Right and Bottom are exclusive, so a 144 by 24 area checks exactly 144 columns
        ' and 24 rows.
        Dim b = CType(image, Bitmap)
        For x = area.Left To area.Right - 1
            For y = area.Top To area.Bottom - 1
                If b.GetPixel(x, y).GetBrightness() < 0.5 Then Return True
            Next
        Next
        Return False
    End Function

    <Fact>
    Public Sub FinishedLayoutComposesEveryObjectAndSavesAsPictureAndLayout()
        Dim png = IOPath.Combine(Work, "layout.png")
        Dim layoutFile = IOPath.Combine(Work, "saved.lay")
        Session.Run(
            Sub()
                OpenLayout()
                With Forms.LayoutDiagrama
                    .tsInserirDiagrama.PerformClick()
                    .tsLegendaContEst.PerformClick()
                    .tsTextoEmBranco.PerformClick()
                    .tsTextoArthAng.PerformClick()
                    .tsTextoContEst.PerformClick()
                    Assert.Equal(Forms.ControleEst.TextBox3.Text, Box(4).Controls(0).Text)
                    ' The {%ndados} field is replaced on finishing by the row count, which is 2
                    ' for this project's two rows, as the check after mnulaySalvar shows.
                    Box(2).Controls(0).Text = "{%ndados} rows"
                    Dim centred = CType(Box(2).Controls(0), RichTextBox)
                    centred.SelectAll()
                    centred.SelectionAlignment = HorizontalAlignment.Center
                    Dim places = {New Point(5, 5), New Point(400, 5), New Point(400, 200), New Point(5, 300), New Point(200, 300)}
                    Dim sizes = {New Size(200, 200), New Size(150, 150), New Size(150, 30), New Size(150, 150), New Size(150, 60)}
                    For n = 0 To 4
                        Box(n).Location = places(n)
                        Box(n).Size = sizes(n)
                        ' Each inner control is kept 6 smaller than its box; for example, 150 by
                        ' 30 gives 144 by 24, the heights checked after reloading.
                        Box(n).Controls(0).Size = sizes(n) - New Size(6, 6)
                    Next
                    .mnulaySalvar.PerformClick()
                    Assert.Equal("2 rows", Box(2).Controls(0).Text)
                    For n = 0 To 4
                        ' Each area is inset 3 pixels on every side; for example, object 2 is
                        ' checked from 403,203 over 144 by 24. Finishing also hides every box.
                        Assert.True(Inked(.PictureBox1.Image, New Rectangle(places(n) + New Size(3, 3), sizes(n) - New Size(6, 6))), "object " & n)
                        Assert.False(Box(n).Visible, "object " & n)
                    Next
                    ' The centred text leaves the left of its box blank.
                    Assert.False(Inked(.PictureBox1.Image, New Rectangle(places(2) + New Size(5, 5), New Size(30, 20))))
                    Expect(ChooseFile(png))
                    .tsSalvarImagem.PerformClick()
                    Using saved = Image.FromFile(png)
                        Assert.True(Inked(saved, New Rectangle(places(4) + New Size(3, 3), sizes(4) - New Size(6, 6))))
                    End Using
                    ' Returning to the editor must bring back the template text, the centred
                    ' alignment and the contouring text, so the edit made to the finished text is
                    ' not kept.
                    Box(4).Controls(0).Text = "changed"
                    .tsRetornareditor.PerformClick()
                    Assert.Equal("{%ndados} rows", Box(2).Controls(0).Text)
                    centred.SelectAll()
                    Assert.Equal(HorizontalAlignment.Center, centred.SelectionAlignment)
                    Assert.Equal(Forms.ControleEst.TextBox3.Text, Box(4).Controls(0).Text)
                    Expect(ChooseFile(layoutFile))
                    .tsSalvarLayout.PerformClick()
                    For n = 0 To 4
                        .Controls.Remove(Box(n))
                    Next
                    Expect(ChooseFile(layoutFile))
                    .tsCarregarLayout.PerformClick()
                    Dim tags = .Controls.Cast(Of Control)().Where(Function(c) c.Name.EndsWith(" b")).OrderBy(Function(c) c.Left + 1000 * c.Top).Select(Function(c) c.Tag & "@" & c.Left & "," & c.Top & " " & c.Controls(0).Height).ToArray()
                    ' Boxes are sorted by Left plus 1000 times Top: 5,5 gives 5005, 400,5 gives
                    ' 5400, 400,200 gives 200400, 5,300 gives 300005 and 200,300 gives 300200. The
                    ' heights are the saved sizes less 6.
                    Assert.Equal({"diagrama@5,5 194", "legenda_estat@400,5 144", "texto@400,200 24", "texto_arthang@5,300 144", "texto_contagem@200,300 54"}, tags)
                End With
            End Sub)
    End Sub

    <Fact>
    Public Sub LoadingADamagedLayoutSaysSo()
        Dim damaged = WorkFile("damaged.lay", "not a layout")
        Session.Run(
            Sub()
                OpenLayout()
                Expect(ChooseFile(damaged))
                Expect(Reply(DialogResult.OK))
                Forms.LayoutDiagrama.tsCarregarLayout.PerformClick()
                ' A file of plain text makes loading fail, and exactly one message is shown,
                ' answered with OK.
                Assert.Equal("The layout could not be loaded." & vbCrLf & "The file may be damaged.", Messages.Single())
            End Sub)
    End Sub

    <Fact>
    Public Sub MouseMovesByTheCornerResizesByTheEdgesAndCtrlKeepsTheProportion()
        Session.Run(
            Sub()
                OpenLayout()
                Forms.LayoutDiagrama.tsTextoEmBranco.PerformClick()
                Dim b = Box(0)
                b.Size = New Size(206, 106)
                Dim start = b.Location
                ' The pointer is near the top-left corner, so press, drag and release move the
                ' box; the asserted offset 24,14 equals the release position.
                Mouse(b, "OnMouseMove", 4, 4)
                Mouse(b, "OnMouseDown", 4, 4, MouseButtons.Left)
                Mouse(b, "OnMouseMove", 24, 14, MouseButtons.Left)
                Mouse(b, "OnMouseUp", 24, 14, MouseButtons.Left)
                Assert.Equal(start + New Size(24, 14), b.Location)
                ' At x 205 the pointer is on the right edge of the 206-wide box, so the drag
                ' resizes; releasing at 306 gives a width of 306 and an inner size of 300 by 100.
                Mouse(b, "OnMouseMove", 205, 50)
                Mouse(b, "OnMouseDown", 205, 50, MouseButtons.Left)
                Mouse(b, "OnMouseMove", 306, 50, MouseButtons.Left)
                Mouse(b, "OnMouseUp", 306, 50, MouseButtons.Left)
                Assert.Equal(New Size(306, 106), b.Size)
                Assert.Equal(New Size(300, 100), b.Controls(0).Size)
                Mouse(b, "OnMouseMove", 305, 50)
                ' The Control key is pressed through Xdotool, and the Finally releases it even if
                ' an event throws, so it is not left down.
                Xdotool("keydown Control_L")
                Try
                    Mouse(b, "OnMouseDown", 305, 50, MouseButtons.Left)
                    Mouse(b, "OnMouseMove", 156, 50, MouseButtons.Left)
                    Mouse(b, "OnMouseUp", 156, 50, MouseButtons.Left)
                Finally
                    Xdotool("keyup Control_L")
                End Try
                ' The inner 300 by 100 keeps its 3:1 proportion.
                Assert.Equal(New Size(156, 52), b.Size)
            End Sub)
    End Sub

    <Fact>
    Public Sub ObjectMenusChangeTheObjectUnderThePointer()
        Session.Run(
            Sub()
                OpenLayout()
                With Forms.LayoutDiagrama
                    .tsInserirDiagrama.PerformClick()
                    .tsLegendaContEst.PerformClick()
                    Dim legend = Box(1).Controls(0).BackgroundImage
                    Forms.ControleEst.numintervalos.Text = "5"
                    Forms.ControleEst.Button5.PerformClick()
                    ' After a new contouring run with 5 intervals, refreshing gives the legend a
                    ' new background image object.
                    .AtualizarImagemToolStripMenuItem.PerformClick()
                    Assert.NotSame(legend, Box(1).Controls(0).BackgroundImage)
                    .tsTextoEmBranco.PerformClick()
                    Dim text = CType(Box(2).Controls(0), RichTextBox)
                    .CentroToolStripMenuItem.PerformClick()
                    text.SelectAll()
                    Assert.Equal(HorizontalAlignment.Center, text.SelectionAlignment)
                    .SemBordaToolStripMenuItem.PerformClick()
                    Assert.Equal(BorderStyle.None, text.BorderStyle)
                    Expect(PickColour())
                    .CorDeFundoToolStripMenuItem.PerformClick()
                    Assert.NotEqual(Color.White.ToArgb(), text.BackColor.ToArgb())
                    Expect(PickColour())
                    .CorDaFonteToolStripMenuItem.PerformClick()
                    Assert.NotEqual(Color.Black.ToArgb(), text.ForeColor.ToArgb())
                    Expect(Press("OK"))
                    .FonteToolStripMenuItem.PerformClick()
                    ' Confirming the font dialog sets the text box height to the font size plus
                    ' 21.
                    Assert.Equal(CInt(text.Font.Size + 21), Box(2).Height)
                    ' Entering the diagram's inner control makes box 0 the object under the
                    ' pointer, so the next two menu items act on it rather than on the text box.
                    Mouse(Box(0).Controls(0), "OnMouseEnter", 0, 0)
                    .TrazerParaAFrenteToolStripMenuItem.PerformClick()
                    Assert.Equal(0, .Controls.GetChildIndex(Box(0)))
                    .ApagarToolStripMenuItem.PerformClick()
                    Assert.Null(Box(0))
                End With
            End Sub)
    End Sub

End Class
