Imports System.Text.RegularExpressions

''' <summary>
''' Each test runs its steps inside Session.Run and drives the forms through their buttons, menus
''' and raised events. Results are read back from the net's picture, the report boxes or the table
''' rows.
''' </summary>
Public Class AnalysisTests

    <Fact>
    Public Sub NetDrawsPolesLineationsGreatCirclesAndReadsThePointer()
        Session.Run(
            Sub()
                ' Rows are azimuth/dip/type, with an optional ARGB colour. As the asserts below
                ' expect, 255,255,0,0 is drawn red and 255,0,0,255 blue.
                OpenProject("090/60/P/255,255,0,0", "200/30/L/255,0,0,255")
                With Forms.Geral
                    .tbPolos.PerformClick()
                    .tbLineacoes.PerformClick()
                    ' The pole of the plane 090/60 lies opposite its dip direction, at 90 − 60
                    ' degrees, so 270/30 is where the red point should be.
                    Assert.True(NetShows(NetPoint(270, 30), Color.Red))
                    Assert.True(NetShows(NetPoint(200, 30), Color.Blue))
                    .tbApagar.PerformClick()
                    ' Clearing the net must remove what was drawn, and the missing red pole checks
                    ' that.
                    Assert.False(NetShows(NetPoint(270, 30), Color.Red))
                    .tbCiclogramas.PerformClick()
                    ' The great circle of 090/60 passes through its own dip line, 090/60, and
                    ' through its strike line, 180/00, so both points must be red.
                    Assert.True(NetShows(NetPoint(90, 60), Color.Red))
                    Assert.True(NetShows(NetPoint(180, 0), Color.Red))
                    Dim p = NetPoint(45, 60)
                    ' The pointer is placed on the net point of 045/60, and the diagram's title is
                    ' expected to report that same azimuth and dip.
                    Raise(Forms.Diagrama, "Picturebox1_MouseMove", New MouseEventArgs(MouseButtons.None, 0, p.X, p.Y, 0))
                    Assert.Equal("Net - azimuth 45, dip 60", Forms.Diagrama.Text)
                    .mnuTangente.PerformClick()
                    Assert.True(.mnuTangente.Checked)
                    .tbPolos.PerformClick()
                    ' The tangent net puts the plane's dip at R·tan(dip)/tan(80) from the centre.
                    Dim net = Forms.Diagrama.PictureBox1.Image
                    ' R is 200 from startup and the dip is 60, so the offset is 200 × 1.732 /
                    ' 5.671, about 61 pixels right of the centre.
                    Assert.True(NetShows(New Point(CInt(net.Width / 2 + 200 * Math.Tan(Math.PI / 3) / Math.Tan(80 * Math.PI / 180)), net.Height \ 2 + 10), Color.Red))
                End With
            End Sub)
    End Sub

    ''' <summary>Draws the rose of every lineation on 360 degrees, with the petals' limit in percent.</summary>
    Private Shared Sub DrawLineationRose(Optional limit As String = Nothing)
        With Forms.Roseta
            .planos.Checked = False
            .lineamentos.Checked = True
            .itenstodos.Checked = True
            .roseta360.Checked = True
            ' When no limit is passed, the box keeps the value the form already has.
            If limit IsNot Nothing Then .txtMaxIntervalo.Text = limit
            .Button5.PerformClick()
        End With
    End Sub

    ''' <summary>The point of the net at distance pixels from its centre towards azimuth.</summary>
    Private Shared Function RosePoint(azimuth As Double, distance As Double) As Point
        ' The vertical direction, plunge 90, plots at the net's centre, so it serves as the rose's
        ' origin.
        Dim centre = NetPoint(0, 90)
        ' Azimuth runs clockwise from north and screen y grows downward, hence the sine on x and
        ' the minus cosine on y. For example, azimuth 90 at distance 100 gives a point 100 pixels
        ' right of the centre.
        Return New Point(CInt(centre.X + distance * Math.Sin(azimuth * Math.PI / 180)), CInt(centre.Y - distance * Math.Cos(azimuth * Math.PI / 180)))
    End Function

    <Fact>
    Public Sub RoseDrawsPetalsInTheSectorsOfTheData()
        Session.Run(
            Sub()
                ' Both 010 and 015 fall in the 10–20 sector, and 100 falls in the 100–110 sector.
                OpenProject("010/20/L", "015/30/L", "100/40/L")
                Forms.Geral.tbRoseta.PerformClick()
                Assert.True(Forms.Roseta.Visible)
                DrawLineationRose()
                ' Two of three lineations in 10-20: 67% of the radius; one in 100-110: 33%.
                Assert.True(NetShows(RosePoint(15, 120), Color.SkyBlue))
                ' The rim lies at R = 200, so 67% reaches about 133 pixels: 120 is inside the
                ' petal and 145 is past its tip.
                Assert.False(NetShows(RosePoint(15, 145), Color.SkyBlue))
                ' One third of 200 is about 67 pixels, which lies between the 55 and 80 checked
                ' here.
                Assert.True(NetShows(RosePoint(105, 55), Color.SkyBlue))
                Assert.False(NetShows(RosePoint(105, 80), Color.SkyBlue))
                ' The 60–70 sector holds no data, so nothing is drawn there even near the centre.
                Assert.False(NetShows(RosePoint(60, 30), Color.SkyBlue))
            End Sub)
    End Sub

    <Fact>
    Public Sub RosePetalsPastTheLimitEndOnTheRim()
        Session.Run(
            Sub()
                OpenProject("315/20/L")
                Forms.Geral.tbRoseta.PerformClick()
                ' A single lineation is 100% of the data, past the 50% limit, so its petal stops
                ' at the rim: 196 pixels is inside and 206 is beyond R = 200.
                DrawLineationRose("50")
                Assert.True(NetShows(RosePoint(315, 196), Color.SkyBlue))
                Assert.False(NetShows(RosePoint(315, 206), Color.SkyBlue))
                ' After the azimuth is edited in the table, drawing again must move the petal to
                ' the 170–180 sector.
                Forms.Dados.ListView1.Items(0).Text = "175"
                Forms.Roseta.Button5.PerformClick()
                Assert.True(NetShows(RosePoint(175, 196), Color.SkyBlue))
            End Sub)
    End Sub

    <Fact>
    Public Sub RoseOfManyLineationsKeepsItsScaleAndOfNoneDrawsNoPetal()
        Session.Run(
            Sub()
                ' These are 400 identical lineations in 10–20 plus one plane. 400/401 of 200
                ' pixels is about 199.5.
                OpenProject(Enumerable.Repeat("010/20/L", 400).Concat({"100/40/P"}).ToArray())
                Forms.Geral.tbRoseta.PerformClick()
                ' 400 of 401 lineations, half a pixel each, reach the rim.
                DrawLineationRose()
                Assert.True(NetShows(RosePoint(15, 180), Color.SkyBlue))
                ' The one selected row is no lineation: no petal.
                Forms.Dados.ListView1.Items(400).Selected = True
                Forms.Roseta.itenssel.Checked = True
                Forms.Roseta.Button5.PerformClick()
                ' With no lineation counted, the earlier petal must be gone rather than left on
                ' the picture.
                Assert.False(NetShows(RosePoint(15, 180), Color.SkyBlue))
            End Sub)
    End Sub

    ''' <summary>Counts the net's grey pixels that the contouring coloured dark.</summary>
    Private Shared Function DarkPixels() As Integer
        ' This reads the picture left by the last contouring run.
        Dim net = CType(Forms.Diagrama.PictureBox1.Image, Bitmap)
        Dim n = 0
        For x = 0 To net.Width - 1
            ' Rows above y = 30 are left out of the count.
            For y = 30 To net.Height - 1
                Dim c = net.GetPixel(x, y)
                ' A pixel counts only when it is grey (R = G = B) and strictly between black and
                ' 100. So (50,50,50) counts, while (0,0,0) and (50,50,60) do not.
                If c.R < 100 AndAlso c.R > 0 AndAlso c.R = c.G AndAlso c.G = c.B Then n += 1
            Next
        Next
        Return n
    End Function

    ''' <summary>Counts the planes of the table with the limits given, on a cleared net.</summary>
    Private Shared Sub Count(minimum As String, maximum As String, Optional intervals As String = "10")
        ' The net is cleared first, so each count measures a single run.
        Forms.Geral.tbApagar.PerformClick()
        With Forms.ControleEst
            ' Unchecking lineamentos makes the run count planes.
            .lineamentos.Checked = False
            .TextBox1.Text = minimum
            .TextBox2.Text = maximum
            .numintervalos.Text = intervals
            .Button5.PerformClick()
        End With
    End Sub

    <Fact>
    Public Sub ContouringCountsTheSelectedItemsAndEachRunAfresh()
        ' The pixel count is kept outside both sessions, so the second session can compare against
        ' the first.
        Dim fresh = 0
        Session.Run(
            Sub()
                ' Two planes alone, counted up to a 50% maximum, give the reference picture.
                OpenProject("090/60/P", "270/30/P")
                Forms.Geral.tbEstatistica.PerformClick()
                Count("0.01", "50")
                fresh = DarkPixels()
            End Sub)
        Session.Run(
            Sub()
                OpenProject("090/60/P", "090/60/P", "090/60/P", "270/30/P")
                Forms.Geral.tbEstatistica.PerformClick()
                ' This first run on all four rows draws a different picture, and the later
                ' equality shows nothing of it is carried over.
                Count("0.01", "75")
                ' Two of the four rows selected: each datum adds half.
                Forms.Dados.ListView1.Items(0).Selected = True
                Forms.Dados.ListView1.Items(3).Selected = True
                Forms.ControleEst.itenssel.Checked = True
                ' Rows 0 and 3 are 090/60 and 270/30, the same data as the first session, so the
                ' picture must match it pixel for pixel.
                Count("0.01", "50")
                Assert.Equal("Each datum adds 50%." & vbNewLine & "Highest density: 50%.", Forms.ControleEst.TextBox3.Text)
                Assert.Equal(fresh, DarkPixels())
            End Sub)
    End Sub

    <Fact>
    Public Sub ContouringDrawsToTheUsersMaximumWithAnyNumberOfIntervals()
        Session.Run(
            Sub()
                ' Two of the three planes coincide, so the densest cell holds 66.67%.
                OpenProject("090/60/P", "090/60/P", "270/30/P")
                Forms.Geral.tbEstatistica.PerformClick()
                Count("0.01", "66.67")
                Dim toTheData = DarkPixels()
                ' A maximum far above the data spreads the same counts over a wider scale, and
                ' fewer pixels are expected to be dark.
                Count("0.01", "200")
                Assert.True(DarkPixels() < toTheData)
                ' A single interval must still leave the button usable.
                Count("0.01", "66.67", "1")
                Assert.True(Forms.ControleEst.Button5.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub ContouringGivesTheHighestPercentageAndTheLegend()
        Session.Run(
            Sub()
                ' Three of the four planes coincide, so each datum is 25% and the densest cell
                ' holds 75%.
                OpenProject("090/60/P", "090/60/P", "090/60/P", "270/30/P")
                Forms.Geral.tbEstatistica.PerformClick()
                With Forms.ControleEst
                    .lineamentos.Checked = False
                    ' No limits are typed, so the form's own values are used.
                    .Button5.PerformClick()
                    Assert.Equal("Each datum adds 25%." & vbNewLine & "Highest density: 75%.", .TextBox3.Text)
                    ' A legend image is expected alongside the report.
                    Assert.NotNull(.PictureBox3.Image)
                End With
            End Sub)
    End Sub

    <Fact>
    Public Sub ConverterTurnsQuadrantNotationIntoDipDirectionAndAddsIt()
        Session.Run(
            Sub()
                Forms.Geral.mnuNovo.PerformClick()
                Forms.Geral.mnuConversor.PerformClick()
                With Forms.Conversor
                    ' Index 0 of ListBox2 is Plane, as the list checked in the tool window test
                    ' shows.
                    .TextBox1.Text = "120/20"
                    .ListBox2.SelectedIndex = 0
                    .Button2.PerformClick()
                    .ListBox1.SelectedIndex = 1
                    .Button1.PerformClick()
                    ' A plane dipping 20 towards 120 has its strike at 120 − 90 = 30, so it reads
                    ' N30E dipping SE.
                    Assert.Equal("N30E/20SE", .ListView2.Items(0).Text)
                    Assert.Same(.ContextMenuStrip1, .ListView2.ContextMenuStrip)
                    .ListView2.Items(0).Selected = True
                    .AdicionarOsDadosAoProjetoToolStripMenuItem.PerformClick()
                End With
                ' The converted reading is added back to the project as the original 120/20 plane.
                Assert.Equal({"120/20/Plane/255, 0, 0, 0"}, Rows())
            End Sub)
    End Sub

    <Fact>
    Public Sub ConverterReadsAndWritesOneDigitAnglesAndDips()
        Session.Run(
            Sub()
                Forms.Geral.mnuNovo.PerformClick()
                Forms.Geral.mnuConversor.PerformClick()
                With Forms.Conversor
                    ' The first reading gives its angle with three digits and its dip with one.
                    For Each reading In {"N030/5SE", "N5E/5SE"}
                        .TextBox1.Text = reading
                        .Button2.PerformClick()
                    Next
                    .ListBox1.SelectedIndex = 1
                    .Button1.PerformClick()
                    ' The quadrant output turns 030 into 30 and pads the first dip to two digits,
                    ' while the second reading keeps its single-digit dip.
                    Assert.Equal({"N30E/05SE", "N5E/5SE"}, .ListView2.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
                    .ListBox1.SelectedIndex = 2
                    .Button1.PerformClick()
                    ' Strike N5E with the dip to the SE becomes dip direction 5 + 90 = 095.
                    Assert.Equal("095/05", .ListView2.Items(1).Text)
                End With
            End Sub)
    End Sub

    <Fact>
    Public Sub ConverterTurnsPlanesDippingNorthEastAndQuadrantLineationsBack()
        Session.Run(
            Sub()
                Forms.Geral.mnuNovo.PerformClick()
                Forms.Geral.mnuConversor.PerformClick()
                With Forms.Conversor
                    ' The same 045/30 is entered once as a plane and once as a lineation.
                    For Each type In {0, 1}
                        .TextBox1.Text = "045/30"
                        .ListBox2.SelectedIndex = type
                        .Button2.PerformClick()
                    Next
                    .ListBox1.SelectedIndex = 0
                    .Button1.PerformClick()
                    ' For the plane the strike is 045 − 90, which wraps to 315.
                    Assert.Equal("N315/30NE", .ListView2.Items(0).Text)
                    .ListBox1.SelectedIndex = 1
                    .Button1.PerformClick()
                    ' The plane's strike reads N45W dipping NE, while the lineation keeps its own
                    ' trend, N45E.
                    Assert.Equal({"N45W/30NE", "N45E/30NE"}, .ListView2.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
                    .ListView2.Items(0).Selected = True
                    .ListView2.Items(1).Selected = True
                    .AdicionarOsDadosAoProjetoToolStripMenuItem.PerformClick()
                End With
                ' Only azimuth and dip are compared, and both rows come back as 045/30.
                Assert.Equal({"045/30", "045/30"}, Rows().Select(Function(r) r.Substring(0, 6)).ToArray())
            End Sub)
    End Sub

    <Fact>
    Public Sub RotationTurnsReadingsAboutTheAxisAndAddsThem()
        Session.Run(
            Sub()
                Forms.Geral.mnuNovo.PerformClick()
                Forms.Geral.RotacionarToolStripMenuItem.PerformClick()
                With Forms.Rotacao
                    ' A lineation 000/10 and a plane 090/30 are turned 90 degrees about the
                    ' vertical axis 000/90.
                    .TextBox1.Text = "000/10"
                    .ListBox2.SelectedIndex = 1
                    .Button2.PerformClick()
                    .TextBox1.Text = "090/30"
                    .ListBox2.SelectedIndex = 0
                    .Button2.PerformClick()
                    .TextBox3.Text = "000/90"
                    .ListBox3.SelectedIndex = 1
                    .TextBox2.Text = "90"
                    .ListBox1.SelectedIndex = 0
                    .Button1.PerformClick()
                    ' The lineation turns to 90/10. The value 0/60 matches the pole of the turned
                    ' plane 180/30: trend 180 − 180, plunge 90 − 30.
                    Assert.Equal({"90/10", "0/60"}, .ListView2.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
                    .ListView2.Items(0).Selected = True
                    .ListView2.Items(1).Selected = True
                    .AdicionarOsDadosAoProjetoToolStripMenuItem.PerformClick()
                End With
                ' The added rows are padded to three and two digits, and the plane is stored by
                ' its dip direction.
                Assert.Equal({"090/10/Lineation/255,0,0,0", "180/30/Plane/255,0,0,0"}, Rows())
            End Sub)
    End Sub

    <Fact>
    Public Sub BulkEntryInsertsGoodRowsAndMarksTheOthers()
        Session.Run(
            Sub()
                Forms.Geral.mnuNovo.PerformClick()
                Forms.Geral.tbInserir.PerformClick()
                With Forms.InserirDados
                    ' Lines are appended to the box's existing text: a plane, a lineation with an
                    ' RGB colour, a line with the unknown type q and a line of six numbers.
                    .txtDados.Text &= vbNewLine & "120/45 p" & vbNewLine & "030/20 l 255,0,0" & vbNewLine & "120/45 q" & vbNewLine & "1 2 3 4 5 6"
                    ' A message box is expected, and it is answered with OK.
                    Expect(Reply(DialogResult.OK))
                    .Button1.PerformClick()
                    ' Only the two readable lines become rows, and the three-part colour gains an
                    ' alpha of 255.
                    Assert.Equal({"120/45/Plane/255,0,0,0", "030/20/Lineation/255,255,0,0"}, Rows())
                    ' Lines that fail stay in the box, marked [?] for the unknown type and [!] for
                    ' the unreadable line.
                    Assert.EndsWith("[?] 120/45 q" & vbNewLine & "[!] 1 2 3 4 5 6", .txtDados.Text)
                    Assert.StartsWith("Some rows could not be read", Messages.Single())
                End With
            End Sub)
    End Sub

    ''' <summary>
    ''' Each entry is plane azimuth/dip, then lineation azimuth/plunge, then a sense letter. In
    ''' every entry here the lineation equals its plane's dip line.
    ''' </summary>
    Private Shared ReadOnly Faults As String() = {"090/60/090/60/N", "270/60/270/60/N", "080/55/080/55/N", "260/65/260/65/N", "100/58/100/58/N", "280/50/280/50/N"}

    ''' <summary>A new A&amp;A project, its window opened from the Tools menu, and faults typed into its tool bar.</summary>
    Private Shared Sub EnterFaults(faultLines As IEnumerable(Of String))
        Forms.Geral.NovoArthaudEAngelierToolStripMenuItem.PerformClick()
        Forms.Geral.MétDeArthaudEAngelierToolStripMenuItem.PerformClick()
        With Forms.ArthAng
            For Each f In faultLines
                Dim v = f.Split("/"c)
                .txtazi.Text = v(0) : .txtmer.Text = v(1) : .txtazilin.Text = v(2) : .txtmerlin.Text = v(3)
                .tsComboBox1.Text = If(v(4) = "I", "Reverse", "Normal")
                .tsButton1.PerformClick()
            Next
        End With
    End Sub

    <Fact>
    Public Sub ArthaudWithFewerThanThreeAttitudesOnlyNotesIt()
        Session.Run(
            Sub()
                ' Two attitudes are fewer than the three that Arthaud needs.
                EnterFaults(Faults.Take(2))
                Forms.ArthAng.btnArthaud.PerformClick()
                Assert.Contains("Fewer than three attitudes: nothing was computed.", Forms.ArthAng.RichTextBox1.Text)
                Assert.DoesNotMatch("t1: \d", Forms.ArthAng.RichTextBox1.Text)
                ' Lineations that are their planes' dip lines turned over: every attitude is refused.
                EnterFaults({"090/60/270/30/N", "045/50/225/40/N", "120/40/300/50/N"})
                ' Each lineation here is its plane's pole, for example 120/40 with 300/50, so it
                ' cannot lie on the plane. Both methods must refuse it.
                For Each method In {Forms.ArthAng.btnArthaud, Forms.ArthAng.btnAngelier}
                    method.PerformClick()
                    Assert.Contains("(120/40) refused: the plane and the lineation do not intersect.", Forms.ArthAng.RichTextBox1.Text)
                    Assert.DoesNotMatch("t1: \d", Forms.ArthAng.RichTextBox1.Text)
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub AngelierKeepsEveryAttitudeWhenItsMaximumIsAFractionOfAPercent()
        Session.Run(
            Sub()
                ' Four of nine attitudes, 44.44%, meet in the densest cell.
                EnterFaults({"084/55/084/55/I", "123/49/123/49/N", "186/35/186/35/N", "162/27/162/27/N", "324/49/324/49/N", "082/39/082/39/N", "053/43/053/43/N", "057/38/057/38/I", "100/37/100/37/I"})
                Forms.ArthAng.btnAngelier.PerformClick()
                ' All nine attitudes must be kept, even though the densest cell holds under half
                ' of them.
                Assert.Contains("Attitudes used: 9", Forms.ArthAng.RichTextBox1.Text)
                Assert.Matches("  t3: \d+/\d+", Forms.ArthAng.RichTextBox1.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ArthaudAndAngelierReportTheAxesAndDrawThem()
        Session.Run(
            Sub()
                EnterFaults(Faults)
                With Forms.ArthAng
                    ' A fault row carries the plane columns first, then the lineation and the
                    ' sense.
                    Assert.Equal("090/60/Plane/255,0,0,0/090/60/N", Rows()(0))
                    .btnArthaud.PerformClick()
                    Dim normal = Regex.Match(.RichTextBox1.Text, "plane normal to t1: (\d+)/(\d+)")
                    Assert.True(normal.Success, .RichTextBox1.Text)
                    Assert.Contains("Attitudes read: 6" & vbNewLine & "Attitudes used: 6", .RichTextBox1.Text)
                    ' For these data Arthaud reports t1 as 0/0.
                    Assert.Contains("t1: 0/0", .RichTextBox1.Text)
                    ' The normal plane is expected in the colour shown by Label1.
                    Assert.True(NetShows(NetPoint(CDbl(normal.Groups(1).Value), CDbl(normal.Groups(2).Value)), .Label1.BackColor))
                    Dim arthaud = .RichTextBox1.Text
                    .btnAngelier.PerformClick()
                    ' Three axes at right angles, sigma 1 near vertical.
                    Dim axes = {"t1", "t2", "t3"}.Select(Function(t) Regex.Match(.RichTextBox1.Text, "  " & t & ": (\d+)/(\d+)").Groups).Select(Function(g) {CDbl(g(1).Value) * Math.PI / 180, CDbl(g(2).Value) * Math.PI / 180}).Select(Function(a) {Math.Sin(a(0)) * Math.Cos(a(1)), Math.Cos(a(0)) * Math.Cos(a(1)), Math.Sin(a(1))}).ToArray()
                    ' Each axis becomes the unit vector (sin·cos, cos·cos, sin) of its trend and
                    ' plunge, so the arcsine of the third part is the plunge. For t1 that plunge
                    ' must exceed 70 degrees.
                    Assert.True(Math.Asin(axes(0)(2)) > 70 * Math.PI / 180, .RichTextBox1.Text)
                    For Each pair In {({0, 1}), ({0, 2}), ({1, 2})}
                        ' A dot product under 0.05 keeps each pair of axes at about 87 degrees or
                        ' more apart, since cos 87° ≈ 0.052.
                        Assert.True(Math.Abs(Enumerable.Range(0, 3).Sum(Function(k) axes(pair(0))(k) * axes(pair(1))(k))) < 0.05, .RichTextBox1.Text)
                    Next
                    .btnArthaud.PerformClick()
                    ' Running Arthaud again after Angelier must give the same text, so neither
                    ' method changes what the other reports.
                    Assert.Equal(arthaud, .RichTextBox1.Text)
                    Forms.Geral.tbApagar.PerformClick()
                    .Button4.PerformClick()
                    ' Button4 is expected to draw, in black, a point of the first fault's plane
                    ' and the reported t1 at 0/0.
                    Assert.True(NetShows(NetPoint(90, 60), Color.Black))
                    Assert.True(NetShows(NetPoint(0, 0), Color.Black))
                    Forms.Geral.tbApagar.PerformClick()
                    .Button5.PerformClick()
                    ' Button5 is expected to mark 270/30, the pole of the first plane.
                    Assert.True(NetShows(NetPoint(270, 30), Color.Black))
                    Dim before = .Label1.BackColor
                    ' PickColour answers the colour dialog that cort1 opens.
                    Expect(PickColour())
                    .cort1.PerformClick()
                    Assert.NotEqual(before, .Label1.BackColor)
                End With
            End Sub)
    End Sub

End Class
