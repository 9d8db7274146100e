<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's own start (My.Application: the Startup event, then Geral as the main form)
''' on a thread of its own, against a temporary application-data folder that holds the shipped
''' language files, and answers its modal dialogs the way a user would.
''' </summary>
Friend Module Session

    Public ReadOnly AppData As String = IOPath.Combine(IOPath.GetTempPath(), "ester21-tests-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Folder As String = IOPath.Combine(AppData, "Ester 2.1")
    Public ReadOnly Work As String = IOPath.Combine(AppData, "work")

    Private ReadOnly Answers As New Queue(Of Action(Of Form))
    Public ReadOnly Messages As New List(Of String)
    Private failure As Exception

    Sub New()
        ' Under Mono the per-user application-data folder is $XDG_CONFIG_HOME.
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", AppData)
        Directory.CreateDirectory(IOPath.Combine(Folder, "Languages"))
        Directory.CreateDirectory(Work)
        For Each f In Directory.GetFiles(IOPath.Combine(AppDomain.CurrentDomain.BaseDirectory, "Languages"))
            File.Copy(f, IOPath.Combine(Folder, "Languages", IOPath.GetFileName(f)), True)
        Next
    End Sub

    Public ReadOnly Property Forms As ester21.My.MyProject.MyForms
        Get
            Return ester21.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Starts the program, runs body once its main window shows, then closes the window.</summary>
    Public Sub Run(body As Action, Optional keepSettings As Boolean = False)
        If Not keepSettings Then File.Delete(IOPath.Combine(Folder, "Configs.con"))
        failure = Nothing
        Answers.Clear()
        Messages.Clear()
        Dim t As New Threading.Thread(
            Sub()
                Dim app As New ester21.My.MyApplication()
                AddHandler app.Startup,
                    Sub(s, e)
                        Dim answerer As New Timer With {.Interval = 150}
                        AddHandler answerer.Tick, AddressOf AnswerDialog
                        answerer.Start()
                        Dim starter As New Timer With {.Interval = 200}
                        AddHandler starter.Tick,
                            Sub()
                                starter.Stop()
                                Try
                                    body()
                                Catch ex As Exception
                                    If failure Is Nothing Then failure = ex
                                End Try
                                ' Closing asks to save when a file name is set: answer No.
                                Answers.Clear()
                                Answers.Enqueue(Reply(DialogResult.No))
                                Forms.Geral.Close()
                            End Sub
                        starter.Start()
                    End Sub
                app.Run(New String() {})
            End Sub)
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.Start()
        If Not t.Join(TimeSpan.FromMinutes(1)) Then
            t.Abort()
            Throw New TimeoutException("the program did not close")
        End If
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>Queues the answer to the next modal dialog the program opens.</summary>
    Public Sub Expect(answer As Action(Of Form))
        Answers.Enqueue(answer)
    End Sub

    Private Sub AnswerDialog(sender As Object, e As EventArgs)
        Try
            AnswerOpenDialog()
        Catch ex As Exception
            If failure Is Nothing Then failure = ex
        End Try
    End Sub

    Private Sub AnswerOpenDialog()
        Dim dialog = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal AndAlso f.Visible)
        If dialog Is Nothing Then Return
        Dim text = MessageText(dialog)
        If text IsNot Nothing Then Messages.Add(text)
        If Answers.Count = 0 Then
            If failure Is Nothing Then failure = New Exception("unexpected dialog: " & If(text, dialog.Text))
            dialog.DialogResult = DialogResult.Cancel
            Return
        End If
        ' A file dialog's thumbnail thread holds its lock while it waits on this thread, and the dialog's
        ' Open button takes that lock (Mono's MWFFileView): answer only while the lock is free, and hold it.
        Dim view = dialog.Controls.Cast(Of Control)().FirstOrDefault(Function(c) c.GetType().Name = "MWFFileView")
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim creator = If(view Is Nothing, Nothing, view.GetType().GetField("thumbCreator", flags).GetValue(view))
        Dim thumbnails = If(creator Is Nothing, New Object(), creator.GetType().GetField("lockobject", flags).GetValue(creator))
        If Not Threading.Monitor.TryEnter(thumbnails) Then Return
        Try
            Answers.Dequeue()(dialog)
        Finally
            Threading.Monitor.Exit(thumbnails)
        End Try
    End Sub

    ''' <summary>The text of a message box, or Nothing for another dialog.</summary>
    Private Function MessageText(dialog As Form) As String
        Dim field = dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If field Is Nothing Then Return Nothing
        Return CStr(field.GetValue(dialog))
    End Function

    ''' <summary>Presses the message box's button for result.</summary>
    Public Function Reply(result As DialogResult) As Action(Of Form)
        Return Sub(f) f.DialogResult = result
    End Function

    ''' <summary>Types path into a file dialog's name box and presses its Open or Save button.</summary>
    Public Function ChooseFile(path As String) As Action(Of Form)
        Return Sub(f)
                   f.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                   f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
               End Sub
    End Function

    ''' <summary>Presses the dialog's button that shows text.</summary>
    Public Function Press(text As String) As Action(Of Form)
        Return Sub(f) f.Controls.OfType(Of Button)().First(Function(b) b.Text = text).PerformClick()
    End Function

    ''' <summary>Clicks a full colour of the colour dialog's base colours, then OK.</summary>
    Public Function PickColour() As Action(Of Form)
        Return Sub(d)
                   Dim swatch = d.Controls.Cast(Of Control)().Single(Function(c) c.GetType().Name = "BaseColorControl").Controls.Cast(Of Control)().First(Function(c) CType(c.GetType().GetProperty("InternalColor").GetValue(c), Color).GetSaturation() = 1)
                   swatch.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(swatch, {EventArgs.Empty})
                   Press("OK")(d)
               End Sub
    End Function

    ''' <summary>Raises a mouse event on a control, as the pointer over it would.</summary>
    Public Sub Mouse(target As Control, handler As String, x As Integer, y As Integer, Optional button As MouseButtons = MouseButtons.None)
        GetType(Control).GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, {New MouseEventArgs(button, 1, x, y, 0)})
    End Sub

    ''' <summary>Calls a handler the form keeps private, as its control's event would.</summary>
    Public Sub Raise(target As Object, handler As String, e As EventArgs)
        target.GetType().GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).Invoke(target, New Object() {target, e})
    End Sub

    ''' <summary>Runs xdotool on the X display, as a user's keys and pointer.</summary>
    Public Sub Xdotool(args As String)
        Using p = Process.Start(New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False})
            If Not p.WaitForExit(30000) Then p.Kill()
        End Using
    End Sub

    ''' <summary>Writes a file of the given lines in the work folder and returns its path.</summary>
    Public Function WorkFile(name As String, ParamArray lines As String()) As String
        Dim p = IOPath.Combine(Work, name)
        File.WriteAllText(p, String.Join(vbCrLf, lines) & If(lines.Length > 0, vbCrLf, ""))
        Return p
    End Function

    ''' <summary>Opens a "/" project file of these lines from File > Open.</summary>
    Public Sub OpenProject(ParamArray lines As String())
        Expect(ChooseFile(WorkFile("project.txt", lines)))
        Forms.Geral.mnuAbrir.PerformClick()
    End Sub

    ''' <summary>Where the net (radius 200) puts a point of an azimuth/plunge on the lower hemisphere.</summary>
    Public Function NetPoint(azimuth As Double, plunge As Double) As Point
        Dim net = Forms.Diagrama.PictureBox1.Image
        Dim r = 200 * Math.Sqrt(2) * Math.Sin((90 - plunge) / 2 * Math.PI / 180)
        Return New Point(CInt(net.Width / 2 + r * Math.Sin(azimuth * Math.PI / 180)), CInt(net.Height / 2 + 10 - r * Math.Cos(azimuth * Math.PI / 180)))
    End Function

    ''' <summary>True when the net shows colour c at p or next to it (the drawing is smoothed).</summary>
    Public Function NetShows(p As Point, c As Color) As Boolean
        Dim net = CType(Forms.Diagrama.PictureBox1.Image, Bitmap)
        For x = p.X - 2 To p.X + 2
            For y = p.Y - 2 To p.Y + 2
                Dim n = net.GetPixel(x, y)
                If Math.Abs(CInt(n.R) - c.R) < 60 AndAlso Math.Abs(CInt(n.G) - c.G) < 60 AndAlso Math.Abs(CInt(n.B) - c.B) < 60 Then Return True
            Next
        Next
        Return False
    End Function

    ''' <summary>The table's rows as "azimuth/dip/type/colour".</summary>
    Public Function Rows() As String()
        Return Forms.Dados.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) String.Join("/", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))).ToArray()
    End Function

End Module
