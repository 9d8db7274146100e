''' <summary>
''' Starts the program and checks what a user sees at start and close. The first two tests go
''' through Session.Run, which starts the program on a thread of its own against the temporary
''' settings folder and closes the main window after the body. The first test runs it twice:
''' Configs.con is deleted before the first run and kept for the second, so the second run reads
''' what closing the first wrote. The third starts the built program as its own mono process with a
''' damaged settings file and presses Enter on its message through xdotool.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartLoadsTheLanguageAndClosingKeepsTheSettings()
        Session.Run(
            Sub()
                With Forms
                    Assert.Equal("Ester 2.1", .Geral.Text)
                    Assert.Equal("File", .Geral.ArquivoToolStripMenuItem.Text)
                    Assert.Equal("Plane;Lineation", .Dados.strings(1))
                    Assert.Equal("Data", .Dados.Text)
                    Assert.True(.Geral.ToolStrip1.Visible)
                    Assert.True(.Geral.ToolStrip2.Visible)
                    Assert.Equal("<empty>", .Geral.mnuRecente0.Text)
                    ' This size is what closing must write: the second settings line is checked to
                    ' begin "900;700;".
                    .Geral.Width = 900
                    .Geral.Height = 700
                End With
            End Sub)
        ' The first settings line holds the language, the second begins with width;height.
        Dim settings = File.ReadAllLines(IOPath.Combine(Folder, "Configs.con"), Text.Encoding.GetEncoding("ISO-8859-1"))
        Assert.Equal("en-US", settings(0))
        Assert.StartsWith("900;700;", settings(1))
        ' keepSettings:=True leaves Configs.con in place, so this start restores size and language
        ' from it.
        Session.Run(
            Sub()
                Assert.Equal(900, Forms.Geral.Width)
                Assert.Equal(700, Forms.Geral.Height)
                Assert.True(Forms.Geral.tsIdioma.DropDownItems.Cast(Of ToolStripMenuItem).Single(Function(i) i.Text = "en-US").Checked)
            End Sub, keepSettings:=True)
    End Sub

    <Fact>
    Public Sub NewProjectShowsTheTableAndAnEmptyNetAndAboutOpens()
        Session.Run(
            Sub()
                With Forms
                    .Geral.mnuNovo.PerformClick()
                    Assert.True(.Dados.Visible)
                    Assert.True(.Diagrama.Visible)
                    Assert.Equal("New project", .Geral.Text)
                    ' NetPoint(0, 0) gives r = 200·√2·sin 45° = 200, so the north rim lies at
                    ' Width\2, Height\2 + 10 − 200.
                    Dim net = CType(.Diagrama.PictureBox1.Image, Bitmap)
                    ' The rim of the net at north, the centre left blank.
                    Assert.Equal(Color.Black.ToArgb(), net.GetPixel(net.Width \ 2, net.Height \ 2 + 10 - 200).ToArgb())
                    Assert.Equal(Color.White.ToArgb(), net.GetPixel(net.Width \ 2 + 50, net.Height \ 2 + 50).ToArgb())
                    .Geral.SobreToolStripMenuItem1.PerformClick()
                    Assert.True(.About.Visible)
                    Assert.Equal("Ester 2.1", .About.LabelProductName.Text)
                    ' About opens as an MDI child of the main window.
                    Assert.Same(.Geral, .About.MdiParent)
                    .About.OKButton.PerformClick()
                    Assert.False(.About.Visible)
                End With
            End Sub)
    End Sub

    <Fact>
    Public Sub DamagedSettingsFileSaysSoAndEndsTheProgram()
        ' A folder of its own keeps the shared Configs.con untouched.
        Dim appData = IOPath.Combine(Work, "damaged")
        Directory.CreateDirectory(IOPath.Combine(appData, "Ester 2.1", "Languages"))
        For Each f In Directory.GetFiles(IOPath.Combine(Folder, "Languages"))
            File.Copy(f, IOPath.Combine(appData, "Ester 2.1", "Languages", IOPath.GetFileName(f)), True)
        Next
        ' The size line is left empty.
        File.WriteAllLines(IOPath.Combine(appData, "Ester 2.1", "Configs.con"), {"en-US", ""})
        ' Standard error is redirected so its text can be checked once the program ends.
        Dim start As New ProcessStartInfo("mono", """" & IOPath.Combine(AppDomain.CurrentDomain.BaseDirectory, "ester21.exe") & """") With {.UseShellExecute = False, .RedirectStandardError = True}
        start.EnvironmentVariables("XDG_CONFIG_HOME") = appData
        Using program = Process.Start(start)
            ' The user presses Enter on the message and lets it go once the program has ended: a
            ' release sent to the closed window is lost, and the held key would repeat into later tests.
            Xdotool("search --sync --onlyvisible --name ""^ester21$"" windowfocus --sync keydown Return")
            Dim ended = program.WaitForExit(30000)
            Xdotool("keyup Return")
            Assert.True(ended, "the program did not end")
            ' Mono may note that Xlib lacks locale modifiers; the program itself writes nothing.
            Assert.DoesNotContain("Exception", program.StandardError.ReadToEnd())
            ' Exit code 0: the program ended by itself after the message.
            Assert.Equal(0, program.ExitCode)
        End Using
    End Sub

End Class
