' Builds a page layout in a child window of the main form: copies of the diagram and of the
' statistics legend, plus rich text boxes, are placed over a white canvas bitmap, moved and
' resized through ResizeableControl wrappers, and finally flattened into that bitmap. Each insert
' handler names its object "objeto N", and the code then finds the wrapper under that name with "
' b" appended. controleativo holds that key for every context-menu action and is set when the
' mouse enters an object. Finishing the layout paints every tagged object back to front onto
' PictureBox1's image, hides the objects and locks the window size, and returning to the editor
' undoes this. Layouts are saved as ¢-separated lines with encrypted text, reloaded by replaying
' the same insert handlers, and the flattened image is saved in the format its file extension
' names.
Imports System.Drawing.Imaging
Imports System.IO

Public Class LayoutDiagrama
    ''' <summary>
    ''' Holds only the most recent ResizeableControl; every later lookup of an object goes through
    ''' Me.Controls by key instead.
    ''' </summary>
    Public rc As ResizeableControl
    ''' <summary>
    ''' Scratch bitmap shared by several handlers: it is the canvas after Load, ResizeEnd and
    ''' finishing, or a fresh snapshot during an insert or an image refresh.
    ''' </summary>
    Public bmp As Bitmap
    ''' <summary>
    ''' Graphics for whichever bitmap was drawn on last; each handler makes it again before drawing,
    ''' so none relies on a value left by another.
    ''' </summary>
    Public gr As Graphics
    Public fundotxt As Bitmap
    ''' <summary>
    ''' True in editor mode; False after finishing, which stops ResizeEnd from replacing the
    ''' composed image.
    ''' </summary>
    Public editavel As Boolean = True
    ''' <summary>
    ''' Key in Me.Controls of the object the menus act on, normally "objeto N b".
    ''' </summary>
    Public controleativo As String
    ''' <summary>
    ''' Texts read by index: 0 is the layout file filter, 1 and 2 are the save and load error
    ''' messages, 3 is the image filter and 4 is the default text of a blank box.
    ''' </summary>
    Public Strings() As String
    Dim Pic As PictureBox
    Dim txt As RichTextBox
    Public picitem
    Public i As Integer
    ''' <summary>
    ''' Counter for the next object name, raised by one on each insert; it is kept in nobj2 while
    ''' the layout is finished.
    ''' </summary>
    Public nobj As Integer = 0
    Dim indexobj As Integer
    ''' <summary>
    ''' Declared without a type, so the loops reach Tag, controls, Left and the rest through late
    ''' binding.
    ''' </summary>
    Dim pt
    Dim strformat As StringFormat
    Dim nobj2 As Integer
    Dim teste As Control
    ''' <summary>
    ''' Reader and writer are fields so that the error block at the end of each file handler can
    ''' close whichever one was opened.
    ''' </summary>
    Public arq As StreamReader
    Public arq2 As StreamWriter
    Public linha As String
    Public aux() As String
    ''' <summary>
    ''' Font style built or parsed for each text line during save and load.
    ''' </summary>
    Public fstyle As FontStyle

    ''' <summary>
    ''' Win32 call that reports the state of a key at the moment it is called.
    ''' </summary>
    Public Declare Function GetAsyncKeyState Lib "User32.dll" _
       (ByVal vKey As System.Windows.Forms.Keys) As Integer

    ''' <summary>
    ''' Closing by the user only hides the form, so the same instance, with its language and its
    ''' place in the main window, is kept for reuse.
    ''' </summary>
    Private Sub LayoutDiagrama_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a close started by the user is cancelled; other close reasons are not blocked here.
        If e.CloseReason = CloseReason.UserClosing Then
            Me.Visible = False
            e.Cancel = True
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The canvas is sized 16 pixels narrower and 60 shorter than the form, the same offsets Resize
    ''' and ResizeEnd use, so the three stay consistent.
    ''' </summary>
    Public Sub LayoutDiagrama_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '===============configurações para picture box===================
        PictureBox1.Width = Me.Width - 16
        PictureBox1.Height = Me.Height - 60
        PictureBox1.Image = New Bitmap(Me.Width - 16, Me.Height - 60)
        bmp = PictureBox1.Image
        gr = Graphics.FromImage(bmp)
        ' A new Bitmap starts fully transparent, and filling from (2,2) with the width and height
        ' less 4 leaves a 2-pixel unpainted rim. For an 800x600 form the bitmap is 784x540 and the
        ' white area 780x536.
        gr.FillRectangle(Brushes.White, 2, 2, PictureBox1.Image.Width - 4, PictureBox1.Image.Height - 4)
        PictureBox1.Image = bmp
        '===============configurações para picture box===================

        PictureBox1.SendToBack()
        ' Shows the form inside the main window Geral as an MDI child.
        Me.MdiParent = Geral
        '*****************fundotxt é um background transparente para os objetos textbox ou richtextbox
        fundotxt = New Bitmap(10, 10)
        ' gr now points at fundotxt instead of the canvas; later handlers make their own Graphics
        ' before drawing.
        gr = Graphics.FromImage(fundotxt)
        gr.FillRectangle(Brushes.Transparent, 0, 0, 10, 10)
        editavel = True
        ' Fills the font combo on each load with every installed family name.
        adicionar_fontes_combo()
        text_tools.Visible = False
    End Sub

    Sub adicionar_fontes_combo()
        Dim oFonts As Drawing.Text.InstalledFontCollection = New Drawing.Text.InstalledFontCollection()
        For Each oFamily As FontFamily In oFonts.Families
            format_fonts.Items.Add(oFamily.Name)
        Next
    End Sub
    ''' <summary>
    ''' Copies the current image of the Diagrama window into a new bitmap, so later drawing there
    ''' does not reach this object until the refresh menu item copies it again.
    ''' </summary>
    Private Sub tsInserirDiagrama_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsInserirDiagrama.Click
        'o programa insere na tela de layout uma imagem equivalente ao diagrama criado

        Pic = New PictureBox
        bmp = New Bitmap(Diagrama.PictureBox1.Image.Width, Diagrama.PictureBox1.Image.Height)
        gr = Graphics.FromImage(bmp)
        gr.DrawImage(Diagrama.PictureBox1.Image, 0, 0)
        Pic.BackgroundImage = bmp
        Pic.BackgroundImageLayout = ImageLayout.Stretch
        Pic.Tag = "diagrama"
        ' The object takes the on-screen size of the Diagrama picture box, and Stretch scales the
        ' copied image to fit it.
        Pic.Width = Diagrama.PictureBox1.Width
        Pic.Height = Diagrama.PictureBox1.Height
        ' Centers the object on the canvas; `/` yields a Double that is rounded on assignment. For
        ' example, a canvas 784 wide and an object 300 wide give 392 - 150 = 242.
        Pic.Left = PictureBox1.Width / 2 - Pic.Width / 2
        Pic.Top = PictureBox1.Height / 2 - Pic.Height / 2
        Pic.ContextMenuStrip = mnuImagem
        ' nobj keeps names distinct, and the wrapper built next is looked up as this name plus "
        ' b".
        Pic.Name = "objeto " & nobj
        Me.Controls.Add(Pic)
        ' MouseEnter, not Click, makes this the active object, so the menus act on the last object
        ' the pointer passed over.
        AddHandler Pic.MouseEnter, AddressOf aoclicar
        rc = New ResizeableControl(Pic)
        ' Brings the new wrapper to the front, then the status strip in front of it, then pushes
        ' the canvas to the back, so the stacking is canvas, objects, status strip.
        Me.Controls.SetChildIndex(Me.Controls(Me.Controls.IndexOfKey("objeto " & nobj & " b")), 0)
        Me.Controls.SetChildIndex(StatusStrip1, 0)
        PictureBox1.SendToBack()
        ' The new object becomes the active one; tsCarregarLayout relies on this to size and place
        ' what it has just inserted.
        controleativo = Pic.Name & " b"
        Pic = Nothing
        nobj = nobj + 1
    End Sub

    ''' <summary>
    ''' Only the picture box size follows the form here; its bitmap keeps its old size until
    ''' ResizeEnd, which the form raises when a user drag ends.
    ''' </summary>
    Private Sub LayoutDiagrama_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        'ao redimensionar a tela, a picture box também é redimensionada
        PictureBox1.Width = Me.Width - 16
        PictureBox1.Height = Me.Height - 60
    End Sub

    Private Sub LayoutDiagrama_ResizeEnd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.ResizeEnd
        'a imagem assume as novas medidas
        If editavel = True Then
            ' Drawing on the old bitmap is dropped; in editor mode the content still lives in the
            ' object controls.
            PictureBox1.Image = New Bitmap(Me.Width - 16, Me.Height - 60)
            bmp = PictureBox1.Image
            gr = Graphics.FromImage(bmp)
            gr.FillRectangle(Brushes.White, 2, 2, PictureBox1.Image.Width - 4, PictureBox1.Image.Height - 4)
            PictureBox1.Image = bmp
        End If
    End Sub

    ''' <summary>
    ''' Draws onto the existing canvas bitmap, so the white background and its rim stay under the
    ''' objects.
    ''' </summary>
    Private Sub mnulaySalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnulaySalvar.Click
        'ao clicar em terminar o layout, o programa prepara a imagem final, importando as imagens que foram desenhadas

        bmp = PictureBox1.Image
        gr = Graphics.FromImage(bmp)
        ' High-quality smoothing and grid-fitted antialiased text apply to every DrawImage and
        ' DrawString below.
        gr.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        gr.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit
        ' Index 0 is the front of the z-order, so walking from the last index down paints back to
        ' front and the objects in front end up on top.
        For i = Me.Controls.Count - 1 To 0 Step -1
            pt = Me.Controls(i)
            'depois de prolongadas pesquisas, ficou decidido que a imagem final sairia melhor se os objetos fossem desenhados um a um, passando as imagens para a imagem final, usando DrawImage. será necessário ao programa conferir se o objeto é ou não imagem para decidir como imporatar para imagem final.
            If pt.Tag = "diagrama" Then
                ' Tag is read on the top-level control and the image on its first child. The
                ' 3-pixel inset matches the inner control being 6 smaller than the wrapper: a
                ' wrapper at (50,40) sized 200x150 is drawn at (53,43) sized 194x144.
                gr.DrawImage(pt.controls.item(0).BackgroundImage, pt.Left + 3, pt.Top + 3, pt.Width - 6, pt.Height - 6)
            End If
            If pt.Tag = "legenda_estat" Then
                gr.DrawImage(pt.controls.item(0).BackgroundImage, pt.Left + 3, pt.Top + 3, pt.Width - 6, pt.Height - 6)
            End If
            If pt.Tag = "texto" Or pt.tag = "texto_arthang" Or pt.tag = "texto_contagem" Then
                ' The original text, placeholders included, is stored in the inner box's Tag;
                ' returning to the editor and saving a finished layout both read it from there.
                pt.controls.item(0).tag = pt.controls.item(0).text
                ' {%ndados} becomes the row count of Dados.ListView1 and {%nome} becomes
                ' Geral.nome(0). The box on screen also shows the substituted text, in its
                ' alignment, until the editor mode restores it.
                trocar_texto(pt.controls.item(0), pt.controls.item(0).Text.Replace("{%ndados}", Dados.ListView1.Items.Count).Replace("{%nome}", Geral.nome(0)))
                strformat = New StringFormat
                ' trocar_texto leaves the caret at 0, so this reads the alignment there, which
                ' trocar_texto has just applied to all the text.
                If pt.controls.item(0).SelectionAlignment = HorizontalAlignment.Left Then
                    strformat.Alignment = StringAlignment.Near
                End If
                If pt.controls.item(0).SelectionAlignment = HorizontalAlignment.Center Then
                    strformat.Alignment = StringAlignment.Center
                End If
                If pt.controls.item(0).SelectionAlignment = HorizontalAlignment.Right Then
                    strformat.Alignment = StringAlignment.Far
                End If

                ' Background first, then text, then border, so the fill never covers the border
                ' line.
                gr.FillRectangle(New SolidBrush(pt.controls.item(0).backcolor), New Rectangle(pt.Left + 3, pt.Top + 3, pt.Width - 6, pt.Height - 6))
                ' DrawString wraps the text inside the inset rectangle with the chosen alignment,
                ' using one font and one colour for the whole box.
                gr.DrawString(pt.controls.item(0).Text, pt.controls.item(0).Font, New SolidBrush(pt.controls.item(0).ForeColor), New Rectangle(pt.Left + 3, pt.Top + 3, pt.Width - 6, pt.Height - 6), strformat)
                If pt.controls.item(0).BorderStyle = BorderStyle.FixedSingle Then
                    gr.DrawRectangle(New Pen(Brushes.Black), New Rectangle(pt.Left + 3, pt.Top + 3, pt.Width - 6, pt.Height - 6))
                End If
            End If

        Next
        ' Puts the finished bitmap back so the picture box shows it.
        PictureBox1.Image = bmp
        ' Hides every tagged object so only the flattened image is visible; the objects stay in
        ' Me.Controls for returning to the editor and for saving.
        For Each i As Object In Me.Controls
            If i.Tag = "diagrama" Then
                i.visible = False
            End If
            If i.Tag = "legenda_estat" Then
                i.visible = False
            End If
            If i.Tag = "texto" Or i.tag = "texto_arthang" Or i.tag = "texto_contagem" Then
                i.visible = False
            End If
        Next
        ' The name counter is kept in nobj2 and restored by tsRetornareditor.
        nobj2 = nobj
        nobj = 0
        editavel = False
        ' Equal minimum and maximum sizes lock the window, so the composed image keeps matching
        ' the form.
        Me.MaximumSize = Me.Size
        Me.MinimumSize = Me.Size
        ' In this mode only returning to the editor and saving the image are offered.
        tsRetornareditor.Enabled = True
        mnulaySalvar.Enabled = False
        tsSalvarImagem.Enabled = True
    End Sub

    ''' <summary>
    ''' Gives a text box new text in the alignment it had: under Mono a RichTextBox given new text
    ''' goes back to left alignment.
    ''' </summary>
    Private Sub trocar_texto(ByVal caixa As RichTextBox, ByVal texto As String)
        ' The alignment at the caret is read before the text is replaced.
        Dim alinhamento As HorizontalAlignment = caixa.SelectionAlignment
        caixa.Text = texto
        ' SelectAll followed by setting the alignment applies it to every paragraph; Select(0,0)
        ' then clears the selection.
        caixa.SelectAll()
        caixa.SelectionAlignment = alinhamento
        caixa.Select(0, 0)
    End Sub

    Private Sub ApagarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApagarToolStripMenuItem.Click
        ' Removing the wrapper by its key takes the whole object out of the layout.
        Me.Controls.RemoveByKey(controleativo)
    End Sub

    ''' <summary>
    ''' sender is the inner control the handler was attached to, so " b" is appended to get its
    ''' wrapper's key.
    ''' </summary>
    Private Sub aoclicar(ByVal sender As Object, ByVal e As System.EventArgs)
        'quando o controle é clicado, será trazido, para servir de controle
        '*********nomeando controleativo****************************
        controleativo = sender.Name & " b"
        '***********************************************************
        If sender.tag = "texto" Or sender.tag = "texto_contagem" Or sender.tag = "texto_arthang" Then
            ' Selecting all the text makes SelectionAlignment describe the whole box before the
            ' menu checks are synced to it.
            sender.SelectAll()
            If sender.SelectionAlignment = HorizontalAlignment.Center Then
                CentroToolStripMenuItem.Checked = True
                EsquerdaToolStripMenuItem.Checked = False
                DireitaToolStripMenuItem.Checked = False
            End If
            If sender.SelectionAlignment = HorizontalAlignment.Left Then
                CentroToolStripMenuItem.Checked = False
                EsquerdaToolStripMenuItem.Checked = True
                DireitaToolStripMenuItem.Checked = False
            End If
            If sender.SelectionAlignment = HorizontalAlignment.Right Then
                CentroToolStripMenuItem.Checked = False
                EsquerdaToolStripMenuItem.Checked = False
                DireitaToolStripMenuItem.Checked = True
            End If
            ' Border checks follow the same pattern, and only None and FixedSingle are mapped.
            If sender.borderstyle = BorderStyle.None Then
                SemBordaToolStripMenuItem.Checked = True
                SimplesToolStripMenuItem.Checked = False
            End If
            If sender.borderstyle = BorderStyle.FixedSingle Then
                SemBordaToolStripMenuItem.Checked = False
                SimplesToolStripMenuItem.Checked = True
            End If
            ' Clears the selection so the highlight from SelectAll does not remain.
            sender.Select(0, 0)
        End If
    End Sub

    ''' <summary>
    ''' Unlike aoclicar, this uses the name as it is, for controls stored in Me.Controls under their
    ''' own name.
    ''' </summary>
    Public Sub aoclicar2(ByVal sender As Object, ByVal e As System.EventArgs)
        'quando o controle é clicado, será trazido, para servir de controle
        'aoclicar2 é apenas uma cópia da aoclicar, modificada para ser usada em outros controles deser preciso
        controleativo = sender.name
    End Sub

    Private Sub TrazerParaAFrenteToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrazerParaAFrenteToolStripMenuItem1.Click
        'traz o controle ativo para a frente (uso principal em texto sobreposto a imagem)
        Me.Controls.SetChildIndex(Me.Controls(Me.Controls.IndexOfKey(controleativo)), 0)
    End Sub

    Private Sub TrazerParaAFrenteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrazerParaAFrenteToolStripMenuItem.Click
        'traz o controle ativo para a frente (uso principal em texto sobreposto a imagem)
        Me.Controls.SetChildIndex(Me.Controls(Me.Controls.IndexOfKey(controleativo)), 0)
    End Sub

    Private Sub FonteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FonteToolStripMenuItem.Click
        'lança a opção de fonte - só para textos
        FontDialog1.Font = Me.Controls(Me.Controls.IndexOfKey(controleativo)).Controls(0).Font
        FontDialog1.ShowDialog()
        ' The dialog result is not checked. On Cancel the dialog keeps the Font object assigned
        ' above, so this reference comparison finds it unchanged and nothing is applied.
        If FontDialog1.Font Is Me.Controls(Me.Controls.IndexOfKey(controleativo)).Controls(0).Font Then

        Else
            Me.Controls(Me.Controls.IndexOfKey(controleativo)).Controls(0).Font = FontDialog1.Font
            ' Heights follow the font size: a 12-point font makes the wrapper 33 and the inner box
            ' 27 pixels high, keeping the 6-pixel difference the rest of the code assumes.
            Me.Controls(Me.Controls.IndexOfKey(controleativo)).Height = (FontDialog1.Font.Size + 21)
            Me.Controls(Me.Controls.IndexOfKey(controleativo)).Controls(0).Height = (FontDialog1.Font.Size + 15)

        End If

    End Sub

    Private Sub EsquerdaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EsquerdaToolStripMenuItem.Click
        'alinha a esquerda o texto
        alinhamento(EsquerdaToolStripMenuItem, True)
        CType(Me.Controls(Me.Controls.IndexOfKey(controleativo)).controls.item(0), RichTextBox).SelectionAlignment = HorizontalAlignment.Left
    End Sub

    Private Sub CentroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CentroToolStripMenuItem.Click
        'alinha ao centro o texto
        alinhamento(CentroToolStripMenuItem, True)
        CType(Me.Controls(Me.Controls.IndexOfKey(controleativo)).Controls.item(0), RichTextBox).SelectionAlignment = HorizontalAlignment.Center
    End Sub

    Private Sub DireitaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DireitaToolStripMenuItem.Click
        'alinha a direita o texto
        alinhamento(DireitaToolStripMenuItem, True)
        CType(Me.Controls(Me.Controls.IndexOfKey(controleativo)).controls.item(0), RichTextBox).SelectionAlignment = HorizontalAlignment.Right
    End Sub

    ''' <summary>
    ''' With opcao True it unchecks all three items and then checks the given one. For example,
    ''' alinhamento(CentroToolStripMenuItem, True) leaves only Centro checked. The return value is
    ''' always Nothing.
    ''' </summary>
    Function alinhamento(ByVal controle As ToolStripMenuItem, ByVal opcao As Boolean)
        EsquerdaToolStripMenuItem.Checked = Not opcao
        CentroToolStripMenuItem.Checked = Not opcao
        DireitaToolStripMenuItem.Checked = Not opcao
        controle.Checked = opcao
        Return Nothing
    End Function

    Private Sub SimplesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimplesToolStripMenuItem.Click
        'aplica borda simples ao texto
        If SimplesToolStripMenuItem.Checked = False Then
            SimplesToolStripMenuItem.Checked = True
            SemBordaToolStripMenuItem.Checked = False

            CType(Me.Controls(Me.Controls.IndexOfKey(controleativo)).controls.item(0), RichTextBox).BorderStyle = BorderStyle.FixedSingle
        End If
    End Sub

    Private Sub SemBordaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SemBordaToolStripMenuItem.Click
        'retira a borda do texto
        If SemBordaToolStripMenuItem.Checked = False Then
            SemBordaToolStripMenuItem.Checked = True
            SimplesToolStripMenuItem.Checked = False
            CType(Me.Controls(Me.Controls.IndexOfKey(controleativo)).controls.item(0), RichTextBox).BorderStyle = BorderStyle.None
        End If
    End Sub

    Private Sub CorDeFundoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CorDeFundoToolStripMenuItem.Click
        'configura a cor do fundo da caixa de texto
        ColorDialog1.Color = Me.Controls(Me.Controls.IndexOfKey(controleativo)).Controls(0).BackColor
        ColorDialog1.ShowDialog()
        If ColorDialog1.Color <> Me.Controls(Me.Controls.IndexOfKey(controleativo)).Controls(0).BackColor Then
            Me.Controls(Me.Controls.IndexOfKey(controleativo)).Controls(0).BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub ApagarToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApagarToolStripMenuItem1.Click
        'apaga o controle
        Me.Controls.RemoveByKey(controleativo)
    End Sub

    ''' <summary>
    ''' Text boxes get back the original text kept in Tag, so placeholders reappear for editing.
    ''' </summary>
    Private Sub tsRetornareditor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsRetornareditor.Click
        'coloca de volta o modo editável - os controles de imagem são exibidos
        '===============================

        For Each i As Object In Me.Controls
            'torna visível as imagens antes de editar
            If i.Tag = "diagrama" Then
                i.visible = True
            End If
            If i.Tag = "legenda_estat" Then
                i.visible = True
            End If
            'restaura o texto original dos objetos de texto antes de editar
            If i.Tag = "texto" Or i.tag = "texto_arthang" Or i.tag = "texto_contagem" Then
                i.visible = True
                trocar_texto(i.controls.item(0), i.controls.item(0).tag)
            End If
        Next
        '================================
        nobj = nobj2
        editavel = True
        ' A maximum of (0,0) means no maximum, and the minimum becomes 504x400.
        Me.MaximumSize = New System.Drawing.Size(0, 0)
        Me.MinimumSize = New System.Drawing.Size(504, 400)
        ' editavel is already True, so the direct ResizeEnd call builds a fresh blank canvas at
        ' the current size.
        LayoutDiagrama_Resize(sender, e)
        LayoutDiagrama_ResizeEnd(sender, e)
        tsRetornareditor.Enabled = False
        mnulaySalvar.Enabled = True
        tsSalvarImagem.Enabled = False
    End Sub

    Private Sub tsSalvarLayout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsSalvarLayout.Click
        'salva o layout para uso futuro (grava os itens separados por ¢)

        'o texto dos objetos é guardado criptografado
        On Error GoTo erro
        ' The shared save dialog's filter and file name are kept in Geral.antes and put back at
        ' the end, whether the save succeeds or fails.
        Geral.antes = New Object(1) {}
        Geral.antes(0) = Geral.Salvardlg.Filter
        Geral.antes(1) = Geral.Salvardlg.FileName
        ' Clearing FileName lets an empty name after ShowDialog mean the user cancelled.
        Geral.Salvardlg.FileName = ""
        Geral.Salvardlg.Filter = Strings(0)
        Geral.Salvardlg.ShowDialog()
        If Geral.Salvardlg.FileName <> "" Then
            arq2 = New StreamWriter(Geral.Salvardlg.FileName)
            'salva a altura da tela para não desconfigurar depois 
            arq2.Write(Me.Height & "¢" & Me.Width & vbCrLf)
            ' Written back to front, like the flattening. The loader brings each new object to the
            ' front, so reading in file order rebuilds the same stacking.
            For i = Me.Controls.Count - 1 To 0 Step -1
                pt = Me.Controls(i)

                If pt.Tag = "diagrama" Then
                    ' Image objects store only width, height, top and left, e.g.
                    ' "diagrama¢200¢150¢40¢60"; on load the picture is copied again from the live
                    ' source window.
                    arq2.Write("diagrama¢" & pt.width & "¢" & pt.height & "¢" & pt.top & "¢" & pt.left & vbCrLf)
                End If
                If pt.Tag = "legenda_estat" Then
                    arq2.Write("legenda_estat¢" & pt.width & "¢" & pt.height & "¢" & pt.top & "¢" & pt.left & vbCrLf)
                End If
                ' A visible text box means editor mode, so its Text is saved. A hidden one means a
                ' finished layout whose Text holds substituted values, so the original in Tag is
                ' saved instead.
                If (pt.Tag = "texto" Or pt.tag = "texto_arthang" Or pt.tag = "texto_contagem") And pt.visible = True Then
                    ' Each style flag is added at most once, so the sum equals a bitwise Or: bold
                    ' and italic give 1 + 2 = 3.
                    fstyle = FontStyle.Regular
                    If pt.controls.item(0).font.bold = True Then
                        fstyle = fstyle + FontStyle.Bold
                    End If
                    If pt.controls.item(0).font.Italic = True Then
                        fstyle = fstyle + FontStyle.Italic
                    End If
                    If pt.controls.item(0).font.underline = True Then
                        fstyle = fstyle + FontStyle.Underline
                    End If
                    If pt.controls.item(0).font.Strikeout = True Then
                        fstyle = fstyle + FontStyle.Strikeout
                    End If
                    ' SelectAll makes SelectionAlignment describe the whole text before it is
                    ' written.
                    pt.controls.item(0).SelectAll()
                    ' Thirteen fields: tag, width, height, top, left, encrypted text, font name,
                    ' size, alignment, border, style, and back and fore colours as ARGB integers.
                    ' The loader reads them at the same indexes.
                    arq2.Write(pt.Tag & "¢" & pt.width & "¢" & pt.height & "¢" & pt.top & "¢" & pt.left & "¢" & AES_Encriptar(pt.controls.item(0).text, "Ester_2.1") & "¢" & pt.controls.item(0).font.name & "¢" & pt.controls.item(0).font.size & "¢" & pt.controls.item(0).SelectionAlignment & "¢" & pt.controls.item(0).BorderStyle & "¢" & fstyle & "¢" & pt.controls.item(0).backcolor.toargb & "¢" & pt.controls.item(0).forecolor.toargb & vbCrLf)
                    pt.controls.item(0).Select(0, 0)

                End If
                If (pt.Tag = "texto" Or pt.tag = "texto_arthang" Or pt.tag = "texto_contagem") And pt.visible = False Then
                    fstyle = FontStyle.Regular
                    If pt.controls.item(0).font.bold = True Then
                        fstyle = fstyle + FontStyle.Bold
                    End If
                    If pt.controls.item(0).font.Italic = True Then
                        fstyle = fstyle + FontStyle.Italic
                    End If
                    If pt.controls.item(0).font.underline = True Then
                        fstyle = fstyle + FontStyle.Underline
                    End If
                    If pt.controls.item(0).font.Strikeout = True Then
                        fstyle = fstyle + FontStyle.Strikeout
                    End If
                    pt.controls.item(0).SelectAll()
                    ' Same field layout as the line for visible boxes, with the text taken from
                    ' Tag.
                    arq2.Write(pt.Tag & "¢" & pt.width & "¢" & pt.height & "¢" & pt.top & "¢" & pt.left & "¢" & AES_Encriptar(pt.controls.item(0).Tag, "Ester_2.1") & "¢" & pt.controls.item(0).font.name & "¢" & pt.controls.item(0).font.size & "¢" & pt.controls.item(0).SelectionAlignment & "¢" & pt.controls.item(0).BorderStyle & "¢" & fstyle & "¢" & pt.controls.item(0).backcolor.toargb & "¢" & pt.controls.item(0).forecolor.toargb & vbCrLf)
                    pt.controls.item(0).Select(0, 0)

                End If

            Next
            arq2.Close()

        End If

' Reached after a normal save too, since there is no Exit Sub; Err.Number is 0 then, so no message
' appears.
erro:
        If arq2 Is Nothing = False Then
            arq2.Close()
        End If
        If Err.Number <> 0 Then
            ' "{newline}" in the message is replaced by a line break.
            MsgBox(Replace(Strings(1), "{newline}", vbCrLf))
        End If
        Geral.Salvardlg.Filter = Geral.antes(0)
        Geral.Salvardlg.FileName = Geral.antes(1)
    End Sub


    Private Sub tsCarregarLayout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsCarregarLayout.Click
        'carrega o layout do usuario, criando objetos no formato de imagem
        On Error GoTo erro
        ' Cleared so the close below does not act on a reader left from an earlier load when this
        ' run never opens a file.
        arq = Nothing
        Geral.antes = New Object(1) {}
        Geral.antes(0) = Geral.Abrirdlg.Filter
        Geral.antes(1) = Geral.Abrirdlg.FileName
        ' As in the save handler, an empty name after ShowDialog means the user cancelled.
        Geral.Abrirdlg.FileName = ""
        Geral.Abrirdlg.Filter = Strings(0)
        Geral.Abrirdlg.ShowDialog()
        If Geral.Abrirdlg.FileName <> "" Then
            arq = New StreamReader(Geral.Abrirdlg.FileName)
            linha = arq.ReadLine
            aux = linha.Split("¢")
            ' Setting Height and Width raises Resize but not ResizeEnd, which is why both handlers
            ' are called after the loop.
            Me.Height = aux(0)
            Me.Width = aux(1)
            ' Objects are added to whatever is already on the form; nothing is removed first.
            Do Until arq.EndOfStream
                linha = arq.ReadLine
                aux = linha.Split("¢")
                If aux(0) = "diagrama" Then
                    ' Each branch reuses an insert handler, which leaves controleativo on the new
                    ' wrapper so the following lines can address it by key.
                    tsInserirDiagrama_Click(sender, e)
                    Me.Controls(Me.Controls.IndexOfKey(controleativo)).Width = aux(1)
                    ' Inner sizes are 6 less than the wrapper's, matching the 3-pixel inset used
                    ' when flattening.
                    Me.Controls(Me.Controls.IndexOfKey(controleativo)).Controls(0).Width = aux(1) - 6
                    Me.Controls(Me.Controls.IndexOfKey(controleativo)).Height = aux(2)
                    Me.Controls(Me.Controls.IndexOfKey(controleativo)).Controls(0).Height = aux(2) - 6
                    Me.Controls(Me.Controls.IndexOfKey(controleativo)).Top = aux(3)
                    Me.Controls(Me.Controls.IndexOfKey(controleativo)).Left = aux(4)
                End If
                If aux(0) = "legenda_estat" Then
                    tsLegendaContEst_Click(sender, e)
                    Me.Controls(Me.Controls.IndexOfKey(controleativo)).Width = aux(1)
                    Me.Controls(Me.Controls.IndexOfKey(controleativo)).Controls(0).Width = aux(1) - 6
                    Me.Controls(Me.Controls.IndexOfKey(controleativo)).Height = aux(2)
                    Me.Controls(Me.Controls.IndexOfKey(controleativo)).Controls(0).Height = aux(2) - 6
                    Me.Controls(Me.Controls.IndexOfKey(controleativo)).Top = aux(3)
                    Me.Controls(Me.Controls.IndexOfKey(controleativo)).Left = aux(4)
                End If
                If aux(0) = "texto" Then
                    ' The style is parsed from its number before the box exists; the insert
                    ' handler does not touch fstyle.
                    fstyle = aux(10)
                    tsTextoEmBranco_Click(sender, e)
                    Me.Controls(Me.Controls.IndexOfKey(controleativo)).Width = aux(1)
                    Me.Controls(Me.Controls.IndexOfKey(controleativo)).Controls(0).Width = aux(1) - 6
                    Me.Controls(Me.Controls.IndexOfKey(controleativo)).Top = aux(3)
                    Me.Controls(Me.Controls.IndexOfKey(controleativo)).Left = aux(4)
                    ' Decrypted with the same key literal used when saving, replacing the text the
                    ' insert handler put in.
                    Me.Controls(Me.Controls.IndexOfKey(controleativo)).Controls(0).Text = AES_Desencriptar(aux(5), "Ester_2.1")
                    ' The font is rebuilt from the saved name, size and parsed style.
                    Me.Controls(Me.Controls.IndexOfKey(controleativo)).Controls(0).Font = New Font(aux(6), Convert.ToSingle(aux(7)), fstyle)
                    ' The height is set after the font: under Mono a new font drops the box to one line.
                    Me.Controls(Me.Controls.IndexOfKey(controleativo)).Height = aux(2)
                    Me.Controls(Me.Controls.IndexOfKey(controleativo)).Controls(0).Height = aux(2) - 6
                    With CType(Me.Controls(Me.Controls.IndexOfKey(controleativo)).Controls(0), RichTextBox)
                        .SelectAll()
                        ' Alignment is stored as a number and cast back to HorizontalAlignment;
                        ' SelectAll applies it to the whole text.
                        .SelectionAlignment = CInt(aux(8))
                        .Select(0, 0)
                    End With
                    CType(Me.Controls(Me.Controls.IndexOfKey(controleativo)).Controls(0), RichTextBox).BorderStyle = aux(9)
                    ' FromArgb reverses ToArgb; white, for example, is stored as -1.
                    CType(Me.Controls(Me.Controls.IndexOfKey(controleativo)).Controls(0), RichTextBox).BackColor = Color.FromArgb(aux(11))
                    CType(Me.Controls(Me.Controls.IndexOfKey(controleativo)).Controls(0), RichTextBox).ForeColor = Color.FromArgb(aux(12))
                Else
                    ' texto_arthang and texto_contagem repeat the same steps through their own
                    ' insert handlers. Those start from another window's text, which the saved
                    ' text then replaces.
                    If aux(0) = "texto_arthang" Then
                        fstyle = aux(10)
                        tsTextoArthAng_Click(sender, e)
                        Me.Controls(Me.Controls.IndexOfKey(controleativo)).Width = aux(1)
                        Me.Controls(Me.Controls.IndexOfKey(controleativo)).Controls(0).Width = aux(1) - 6
                        Me.Controls(Me.Controls.IndexOfKey(controleativo)).Top = aux(3)
                        Me.Controls(Me.Controls.IndexOfKey(controleativo)).Left = aux(4)
                        Me.Controls(Me.Controls.IndexOfKey(controleativo)).Controls(0).Text = AES_Desencriptar(aux(5), "Ester_2.1")
                        Me.Controls(Me.Controls.IndexOfKey(controleativo)).Controls(0).Font = New Font(aux(6), Convert.ToSingle(aux(7)), fstyle)
                        Me.Controls(Me.Controls.IndexOfKey(controleativo)).Height = aux(2)
                        Me.Controls(Me.Controls.IndexOfKey(controleativo)).Controls(0).Height = aux(2) - 6
                        With CType(Me.Controls(Me.Controls.IndexOfKey(controleativo)).Controls(0), RichTextBox)
                            .SelectAll()
                            .SelectionAlignment = CInt(aux(8))
                            .Select(0, 0)
                        End With
                        CType(Me.Controls(Me.Controls.IndexOfKey(controleativo)).Controls(0), RichTextBox).BorderStyle = aux(9)
                        CType(Me.Controls(Me.Controls.IndexOfKey(controleativo)).Controls(0), RichTextBox).BackColor = Color.FromArgb(aux(11))
                        CType(Me.Controls(Me.Controls.IndexOfKey(controleativo)).Controls(0), RichTextBox).ForeColor = Color.FromArgb(aux(12))
                    Else
                        If aux(0) = "texto_contagem" Then
                            fstyle = aux(10)
                            tsTextoContEst_Click(sender, e)
                            Me.Controls(Me.Controls.IndexOfKey(controleativo)).Width = aux(1)
                            Me.Controls(Me.Controls.IndexOfKey(controleativo)).Controls(0).Width = aux(1) - 6
                            Me.Controls(Me.Controls.IndexOfKey(controleativo)).Top = aux(3)
                            Me.Controls(Me.Controls.IndexOfKey(controleativo)).Left = aux(4)
                            Me.Controls(Me.Controls.IndexOfKey(controleativo)).Controls(0).Text = AES_Desencriptar(aux(5), "Ester_2.1")
                            Me.Controls(Me.Controls.IndexOfKey(controleativo)).Controls(0).Font = New Font(aux(6), Convert.ToSingle(aux(7)), fstyle)
                            Me.Controls(Me.Controls.IndexOfKey(controleativo)).Height = aux(2)
                            Me.Controls(Me.Controls.IndexOfKey(controleativo)).Controls(0).Height = aux(2) - 6
                            With CType(Me.Controls(Me.Controls.IndexOfKey(controleativo)).Controls(0), RichTextBox)
                                .SelectAll()
                                .SelectionAlignment = CInt(aux(8))
                                .Select(0, 0)
                            End With
                            CType(Me.Controls(Me.Controls.IndexOfKey(controleativo)).Controls(0), RichTextBox).BorderStyle = aux(9)
                            CType(Me.Controls(Me.Controls.IndexOfKey(controleativo)).Controls(0), RichTextBox).BackColor = Color.FromArgb(aux(11))
                            CType(Me.Controls(Me.Controls.IndexOfKey(controleativo)).Controls(0), RichTextBox).ForeColor = Color.FromArgb(aux(12))
                        End If
                    End If
                End If

            Loop
        End If
        ' Called directly because ResizeEnd does not fire for size changes made in code; with
        ' editavel True this rebuilds the canvas at the loaded size.
        LayoutDiagrama_Resize(New Object, New System.EventArgs)
        LayoutDiagrama_ResizeEnd(New Object, New System.EventArgs)


' Reached on success as well, with Err.Number then 0.
erro:
        If arq Is Nothing = False Then
            arq.Close()
        End If
        If Err.Number <> 0 Then
            MsgBox(Replace(Strings(2), "{newline}", vbCrLf))
        End If
        ' The shared open dialog gets its filter and name back on both paths.
        Geral.Abrirdlg.Filter = Geral.antes(0)
        Geral.Abrirdlg.FileName = Geral.antes(1)
    End Sub

    Private Sub tsSalvarImagem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsSalvarImagem.Click
        'salva a imagem final no formato escolhido pela extensão do arquivo
        On Error GoTo erro
        With Geral
            ' Five slots: 0 to 2 keep the dialog's state and 3 receives the extension.
            .antes = New Object(4) {}
            .antes(0) = .Salvardlg.FileName
            .antes(1) = .Salvardlg.Filter
            .antes(2) = .Salvardlg.RestoreDirectory
            .Salvardlg.Filter = Strings(3)
            ' The default file name comes from Geral.nome(0).
            .Salvardlg.FileName = .nome(0)
            .Salvardlg.ShowDialog()
            ' The last three characters pick the format: "grafico.png" gives "png" and a ".tiff"
            ' name gives "iff"; any other ending saves nothing.
            .antes(3) = Mid(.Salvardlg.FileName, Len(.Salvardlg.FileName) - 2, 3)
            If .antes(3) = "bmp" Then
                Me.PictureBox1.Image.Save(.Salvardlg.FileName, ImageFormat.Bmp)
            End If
            If .antes(3) = "gif" Then
                Me.PictureBox1.Image.Save(.Salvardlg.FileName, ImageFormat.Gif)
            End If
            If .antes(3) = "jpg" Then
                Me.PictureBox1.Image.Save(.Salvardlg.FileName, ImageFormat.Jpeg)
            End If
            If .antes(3) = "png" Then
                Me.PictureBox1.Image.Save(.Salvardlg.FileName, ImageFormat.Png)
            End If
            If .antes(3) = "iff" Then
                Me.PictureBox1.Image.Save(.Salvardlg.FileName, ImageFormat.Tiff)
            End If
            If .antes(3) = "wmf" Then
                Me.PictureBox1.Image.Save(.Salvardlg.FileName, ImageFormat.Wmf)
            End If
            .Salvardlg.FileName = .antes(0)
            .Salvardlg.Filter = .antes(1)
            .Salvardlg.RestoreDirectory = .antes(2)


        End With
        ' Exit Sub keeps the normal path out of tratarerro.
        Exit Sub
erro:
        Call tratarerro(Err)
    End Sub

    ''' <summary>
    ''' Replaces the picture of the active object with a fresh copy from its source window, keeping
    ''' its place and size.
    ''' </summary>
    Private Sub AtualizarImagemToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AtualizarImagemToolStripMenuItem.Click
        pt = Me.Controls(Me.Controls.IndexOfKey(controleativo))
        ' The tag on the wrapper picks the source window; objects with other tags are left
        ' unchanged.
        If pt.tag = "diagrama" Then
            bmp = New Bitmap(Diagrama.PictureBox1.Image.Width, Diagrama.PictureBox1.Image.Height)
            gr = Graphics.FromImage(bmp)
            gr.DrawImage(Diagrama.PictureBox1.Image, 0, 0)
            pt.controls.item(0).backgroundimage = bmp
            pt.controls.item(0).backgroundimagelayout = ImageLayout.Stretch
        ElseIf pt.tag = "legenda_estat" Then
            bmp = New Bitmap(ControleEst.PictureBox3.Image.Width, ControleEst.PictureBox3.Image.Height)
            gr = Graphics.FromImage(bmp)
            gr.DrawImage(ControleEst.PictureBox3.Image, 0, 0)
            pt.controls.item(0).backgroundimage = bmp
            pt.controls.item(0).backgroundimagelayout = ImageLayout.Stretch
        End If
    End Sub

    Private Sub CorDaFonteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CorDaFonteToolStripMenuItem.Click
        ' As with the back colour, Cancel leaves the colour equal, so nothing is applied.
        ColorDialog1.Color = Me.Controls(Me.Controls.IndexOfKey(controleativo)).Controls(0).ForeColor
        ColorDialog1.ShowDialog()
        If ColorDialog1.Color <> Me.Controls(Me.Controls.IndexOfKey(controleativo)).Controls(0).ForeColor Then
            Me.Controls(Me.Controls.IndexOfKey(controleativo)).Controls(0).ForeColor = ColorDialog1.Color
        End If

    End Sub

    ''' <summary>
    ''' Same steps as tsInserirDiagrama_Click, with ControleEst.PictureBox3 as the source and
    ''' legenda_estat as the tag.
    ''' </summary>
    Private Sub tsLegendaContEst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsLegendaContEst.Click
        Pic = New PictureBox
        bmp = New Bitmap(ControleEst.PictureBox3.Image.Width, ControleEst.PictureBox3.Image.Height)
        gr = Graphics.FromImage(bmp)
        gr.DrawImage(ControleEst.PictureBox3.Image, 0, 0)
        Pic.BackgroundImage = bmp
        Pic.BackgroundImageLayout = ImageLayout.Stretch
        Pic.Tag = "legenda_estat"
        Pic.Width = ControleEst.PictureBox3.Width
        Pic.Height = ControleEst.PictureBox3.Height
        Pic.Left = PictureBox1.Width / 2 - Pic.Width / 2
        Pic.Top = PictureBox1.Height / 2 - Pic.Height / 2
        Pic.ContextMenuStrip = mnuImagem
        Pic.Name = "objeto " & nobj
        Me.Controls.Add(Pic)
        AddHandler Pic.MouseEnter, AddressOf aoclicar
        rc = New ResizeableControl(Pic)
        Me.Controls.SetChildIndex(Me.Controls(Me.Controls.IndexOfKey("objeto " & nobj & " b")), 0)
        Me.Controls.SetChildIndex(StatusStrip1, 0)
        PictureBox1.SendToBack()
        controleativo = Pic.Name & " b"
        Pic = Nothing
        nobj = nobj + 1
    End Sub

    ''' <summary>
    ''' Text box preloaded with ArthAng's text. The later FixedSingle assignment is the border it
    ''' ends with, and its starting size is 306x369.
    ''' </summary>
    Private Sub tsTextoArthAng_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsTextoArthAng.Click
        txt = New RichTextBox
        txt.BackColor = Color.White
        txt.BorderStyle = System.Windows.Forms.BorderStyle.None
        txt.Text = ArthAng.RichTextBox1.Text
        txt.Tag = "texto_arthang"
        txt.Multiline = True
        txt.AcceptsTab = True
        txt.AutoSize = True
        txt.Multiline = True
        txt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txt.ContextMenuStrip = mnuTexto
        ' Every new box starts in 10-point Arial; tsCarregarLayout replaces this with the saved
        ' font.
        txt.Font = New Font("Arial", 10)
        txt.Name = "objeto " & nobj
        txt.Size = New System.Drawing.Size(306, 369)
        ' Centered on the canvas the same way as the image objects.
        txt.Left = PictureBox1.Width / 2 - txt.Width / 2
        txt.Top = PictureBox1.Height / 2 - txt.Height / 2
        Me.Controls.Add(txt)
        AddHandler txt.MouseEnter, AddressOf aoclicar
        rc = New ResizeableControl(txt)
        Me.Controls.SetChildIndex(Me.Controls(Me.Controls.IndexOfKey("objeto " & nobj & " b")), 0)
        Me.Controls.SetChildIndex(StatusStrip1, 0)
        PictureBox1.SendToBack()
        controleativo = txt.Name & " b"
        txt = Nothing
        nobj = nobj + 1
    End Sub


    ''' <summary>
    ''' Same as tsTextoArthAng_Click, but it starts from ControleEst.TextBox3's text, with tag
    ''' texto_contagem and a 135x165 size.
    ''' </summary>
    Private Sub tsTextoContEst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsTextoContEst.Click
        txt = New RichTextBox
        txt.BackColor = Color.White
        txt.BorderStyle = System.Windows.Forms.BorderStyle.None
        txt.Text = ControleEst.TextBox3.Text
        txt.Tag = "texto_contagem"
        txt.Multiline = True
        txt.AcceptsTab = True
        txt.AutoSize = True
        txt.Multiline = True
        txt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txt.ContextMenuStrip = mnuTexto
        txt.Font = New Font("Arial", 10)
        txt.Name = "objeto " & nobj
        txt.Size = New System.Drawing.Size(135, 165)
        txt.Left = PictureBox1.Width / 2 - txt.Width / 2
        txt.Top = PictureBox1.Height / 2 - txt.Height / 2
        Me.Controls.Add(txt)
        AddHandler txt.MouseEnter, AddressOf aoclicar
        rc = New ResizeableControl(txt)
        Me.Controls.SetChildIndex(Me.Controls(Me.Controls.IndexOfKey("objeto " & nobj & " b")), 0)
        Me.Controls.SetChildIndex(StatusStrip1, 0)
        PictureBox1.SendToBack()
        controleativo = txt.Name & " b"
        txt = Nothing
        nobj = nobj + 1
    End Sub

    ''' <summary>
    ''' Blank text box starting with Strings(4), with tag texto and a 200x25 size; tsCarregarLayout
    ''' calls this for saved texto lines.
    ''' </summary>
    Private Sub tsTextoEmBranco_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsTextoEmBranco.Click
        txt = New RichTextBox
        txt.BackColor = Color.White
        txt.BorderStyle = System.Windows.Forms.BorderStyle.None
        txt.Text = Strings(4)
        txt.Tag = "texto"
        txt.Multiline = True
        txt.AcceptsTab = True
        txt.AutoSize = True
        txt.Multiline = True
        txt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txt.ContextMenuStrip = mnuTexto
        txt.Font = New Font("Arial", 10)
        txt.Name = "objeto " & nobj
        txt.Size = New System.Drawing.Size(200, 25)
        txt.Left = PictureBox1.Width / 2 - txt.Width / 2
        txt.Top = PictureBox1.Height / 2 - txt.Height / 2
        Me.Controls.Add(txt)
        AddHandler txt.MouseEnter, AddressOf aoclicar
        rc = New ResizeableControl(txt)
        Me.Controls.SetChildIndex(Me.Controls(Me.Controls.IndexOfKey("objeto " & nobj & " b")), 0)
        Me.Controls.SetChildIndex(StatusStrip1, 0)
        PictureBox1.SendToBack()
        ' The active key points at the new wrapper for the menus and for tsCarregarLayout.
        controleativo = txt.Name & " b"
        txt = Nothing
        nobj = nobj + 1
    End Sub
End Class
