''' <summary>
''' Paints a white canvas with a light grey hint from Strings(1) into PictureBox1 and puts Geral's
''' origin at its centre, 10 pixels low. Mouse movement over the picture becomes an azimuth and a
''' radius-derived value, written to the title through Strings(0). Strings needs two entries before
''' Load runs. A user close only hides the form.
''' </summary>
Public Class Diagrama

    Public diagramadesenhado As Boolean
    Dim bmp2 As Bitmap
    Dim tooltip As ToolTip
    Dim lbmer, lbAzi, rmer, lbrum, X, Y As Object
    Public Strings() As String

    Private Sub Diagrama_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            Me.Visible = False
            Geral.mnuDiagrama.Checked = False
            e.Cancel = True
        Else
            Me.Close()
        End If
    End Sub

    Public Sub Diagrama_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        bmp = New Bitmap(PictureBox1.Width, PictureBox1.Height)
        gr = Graphics.FromImage(bmp)
        gr.FillRectangle(Brushes.White, 0, 0, bmp.Width + 1, bmp.Height + 1)
        gr.DrawString(Me.Strings(1), Me.Font, Brushes.LightGray, New Point(Me.Width / 2 - 140, Me.Height / 2 - 60))
        PictureBox1.Image = bmp
        Geral.X0 = PictureBox1.Image.Width / 2
        ' MouseMove subtracts the same 10 pixels, so its coordinates share this origin.
        Geral.Y0 = PictureBox1.Image.Height / 2 + 10

        tooltip = New ToolTip
        tooltip.InitialDelay = 0
        tooltip.AutoPopDelay = 0
        tooltip.AutomaticDelay = 0
    End Sub

    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
    End Sub

    Private Sub Picturebox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        On Error Resume Next
        tooltip.RemoveAll()
    End Sub


    Private Sub Picturebox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        On Error Resume Next
        X = e.X - PictureBox1.Width / 2
        ' The sign flip makes upward positive.
        Y = (e.Y - PictureBox1.Height / 2 - 10) * -1

        rmer = Math.Sqrt(X ^ 2 + Y ^ 2)
        Dim fator As Decimal = rmer / (Math.Sqrt(2) * Geral.R)

        If rmer < Geral.R And rmer > 2 Then
            ' At rmer = R, fator = 1/√2 and the arcsine is 45°, so lbmer = 90 − 90 = 0; it nears
            ' 90 at the centre.
            lbmer = Math.Round(90 - Math.Asin(fator) * 180 / Math.PI * 2, 0)
            lbrum = Math.Atan(X / Y) * 180 / Math.PI
            ' Atan gives only −90..90, so the quadrant is fixed. X=−1, Y=1 gives −45 + 360 = 315,
            ' and X=1, Y=−1 gives −45 + 180 = 135.
            If X >= 0 And Y >= 0 Then lbAzi = lbrum
            If X < 0 And Y >= 0 Then lbAzi = 360 + lbrum
            If X >= 0 And Y < 0 Then lbAzi = 180 + lbrum
            If X < 0 And Y < 0 Then lbAzi = 180 + lbrum
        Else
            lbAzi = 0
            lbmer = 0
        End If
        Me.Text = String.Format(Me.Strings(0), Math.Round(Math.Abs(lbAzi), 0), lbmer)
        ' This runs after the title is set, turning lbAzi to the opposite bearing within 0..360.
        lbAzi -= 180
        If lbAzi < 0 Then lbAzi += 360
        If lbAzi > 360 Then lbAzi -= 360
    End Sub
End Class
