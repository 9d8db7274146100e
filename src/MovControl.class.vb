''' <summary>
''' Wraps a given control in a gray PictureBox frame on LayoutDiagrama so the user can move and
''' resize it by dragging the frame. Mouse events from both the frame and the inner control share
''' one drag flag, and both feed one mouse-move handler. That handler either picks an edge from the
''' pointer position and sets the cursor, or, while the left button is held, applies the drag to the
''' frame and sizes the inner control to match. Holding left Ctrl keeps the inner control's
''' width-to-height ratio. Objeto separately holds a position, a size, an optional image and text.
''' </summary>
Public Class ResizeableControl
    Public WithEvents mControl2 As Control
    Public WithEvents mcontrol As Control
    Private mMouseDown As Boolean = False
    ''' <summary>
    ''' Holds the GetAsyncKeyState result for left Ctrl; nonzero means proportional resizing, and
    ''' mouse up resets it to 0.
    ''' </summary>
    Private pButton As Integer
    Dim mEdge As EdgeEnum = EdgeEnum.None
    ''' <summary>
    ''' Grab-zone thickness in pixels for the side edges; the corner zone is four times this, 12
    ''' pixels.
    ''' </summary>
    Dim mWidth As Integer = 3
    ''' <summary>
    ''' Width-to-height ratio of the inner control; a 200 by 100 control gives 2.
    ''' </summary>
    Dim proporcao As Double = 1
    Dim mOutlineDrawn As Boolean = False
    Public onfocus As Boolean = True

    Private Enum EdgeEnum
        None
        Right
        Left
        Top
        Bottom
        TopLeft
    End Enum
    Public Sub New(ByVal Control As Control)

        mControl2 = New PictureBox
        ' The frame is 6 pixels larger so that a 3-pixel border shows on each side of the control,
        ' which is placed at 3,3 below.
        mControl2.Width = Control.Width + 6
        mControl2.Height = Control.Height + 6
        mControl2.BackColor = Color.Gray
        mControl2.Visible = True
        mControl2.Tag = Control.Tag
        mControl2.Text = Control.Text
        mControl2.Name = Control.Name + " b"
        LayoutDiagrama.Controls.Add(mControl2)
        ' Only a frame on the form can come in front of the objects already there.
        mControl2.BringToFront()

        ' Once the control is in the frame's Controls, its Top and Left are measured from the
        ' frame.
        mControl2.Controls.Add(Control)
        Control.Top = 3
        Control.Left = 3
        mControl2.Top = 10
        mControl2.Left = 10
        mcontrol = Control
        mcontrol.BringToFront()


    End Sub

    Private Sub mControl2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mControl2.MouseDown
        If e.Button = MouseButtons.Left Then
            mMouseDown = True
        End If
    End Sub
    ''' <summary>
    ''' Pressing on the inner control also arms the drag, so a drag can start over either surface.
    ''' </summary>
    Private Sub mControl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mcontrol.MouseDown
        If e.Button = MouseButtons.Left Then
            mMouseDown = True
        End If
    End Sub
    Private Sub mControl_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mcontrol.MouseUp
        mMouseDown = False
        pButton = 0
    End Sub
    Private Sub mControl2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mControl2.MouseUp
        mMouseDown = False
        pButton = 0
    End Sub
    Private Sub mcontrol_mousemove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mcontrol.MouseMove
        ' The event args keep the inner control's own coordinates, which the frame handler then
        ' reads.
        mControl2_MouseMove(sender, e)
    End Sub
    Private Sub mControl2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mControl2.MouseMove
        With mControl2

            ' Ctrl is polled on every move, so pressing or releasing it mid-drag switches the mode
            ' at once.
            pButton = LayoutDiagrama.GetAsyncKeyState(Keys.LControlKey)
            Select Case mEdge
                Case CType(7, EdgeEnum)
                    mOutlineDrawn = True
                Case EdgeEnum.None
                    If mOutlineDrawn Then
                        .Refresh()
                        mOutlineDrawn = False
                    End If
            End Select
            ' The ratio is taken only while Ctrl is up, so it stays fixed for as long as Ctrl is
            ' held.
            If pButton = 0 Then
                proporcao = (mcontrol.Width / mcontrol.Height)
            End If
            If mMouseDown And mEdge <> EdgeEnum.None Then
                With mControl2
                    Select Case mEdge
                        Case EdgeEnum.TopLeft
                            ' The corner drag moves the frame without resizing it, shifting it by
                            ' the pointer's offset from the frame origin.
                            .Left += e.X
                            .Top += e.Y
                        Case EdgeEnum.Left
                            .Left += e.X
                            ' Moving Left by e.X and shrinking Width by the same amount keeps the
                            ' right edge fixed; for example, e.X = -5 moves the frame 5 pixels
                            ' left and widens it by 5.
                            .Width -= e.X
                            If pButton <> 0 Then
                                ' With a ratio of 2 and a new width of 200, the height becomes
                                ' 100.
                                .Height = Convert.ToInt32((.Width * 1) / proporcao)
                            End If
                        Case EdgeEnum.Right
                            ' This sets Width to e.X, so the right edge follows the pointer.
                            .Width -= (.Width - e.X)
                            If pButton <> 0 Then
                                .Height = Convert.ToInt32((.Width * 1) / proporcao)
                            End If
                        Case EdgeEnum.Top
                            .Top += e.Y
                            .Height -= e.Y
                            If pButton <> 0 Then
                                .Width = Convert.ToInt32(.Height * proporcao)
                            End If
                        Case EdgeEnum.Bottom
                            .Height -= (.Height - e.Y)
                            If pButton <> 0 Then
                                .Width = Convert.ToInt32(.Height * proporcao)
                            End If
                    End Select
                End With
                ' Keeps the inner control 6 pixels smaller so it stays inside the 3-pixel border.
                mcontrol.Height = mControl2.Height - 6
                mcontrol.Width = mControl2.Width - 6

            Else
                ' Select Case True takes the first true case, so the corner test wins over Left
                ' and Top; with mWidth at 3, a pointer within 12 pixels of both the left and top
                ' sides counts as TopLeft.
                Select Case True
                    Case e.X <= (mWidth * 4) And e.Y <= (mWidth * 4)
                        .Cursor = Cursors.SizeAll
                        mEdge = EdgeEnum.TopLeft
                    Case e.X <= mWidth
                        .Cursor = Cursors.SizeWE
                        mEdge = EdgeEnum.Left
                    Case e.X > .Width - mWidth
                        .Cursor = Cursors.SizeWE
                        mEdge = EdgeEnum.Right
                    Case e.Y <= mWidth
                        .Cursor = Cursors.SizeNS
                        mEdge = EdgeEnum.Top
                    Case e.Y > .Height - mWidth
                        .Cursor = Cursors.SizeNS
                        mEdge = EdgeEnum.Bottom
                    Case Else
                        .Cursor = Cursors.Default
                        mEdge = EdgeEnum.None
                End Select
            End If
        End With
    End Sub
    Private Sub mControl2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles mControl2.MouseLeave
        With DirectCast(sender, Control)
            ' Clearing the edge on leave means a later press does not resize until a move over the
            ' frame picks an edge again.
            mEdge = EdgeEnum.None
            .Refresh()
        End With

    End Sub


End Class



Public Class Objeto

    Public Property X As Integer
    Public Property Y As Integer
    Public Property Width As Integer
    Public Property Height As Integer

    Public Property text As String
    Public Property image As Image

    ''' <summary>
    ''' Image and Text are assigned only when given, so their properties stay Nothing when omitted
    ''' or empty.
    ''' </summary>
    Public Sub New(ByVal Left As Integer, ByVal Top As Integer, ByVal Width As Integer, ByVal Height As Integer, Optional ByVal Image As Image = Nothing, Optional ByVal Text As String = ("")) 'construtor

        Me.X = Left
        Me.Y = Top
        Me.Width = Width
        Me.Height = Height

        If Image IsNot Nothing Then
            Me.image = Image
        End If
        If Text <> "" Then
            Me.text = Text
        End If

    End Sub


End Class
