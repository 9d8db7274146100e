' Reads plane and lineation attitudes from the Dados list view, filters them with the arth test,
' and builds a mean orientation tensor. The tensor's eigenvalues, eigenvector directions and shape
' ratios fill relatorio, which is shown in RichTextBox1 and drawn on Diagrama. Each option runs
' ler_dados, then Arthaud_principal or Angelier_principal, then calculartensores, then
' montar_relatorio. The procedures pass inputs and results through shared fields rather than
' parameters, so the order of calls decides every value. Strings must hold entries up to index 28
' before the form loads.
#Region "Imports declarations"
Imports System.IO
#End Region

Public Class ArthAng
#Region "ARTHAUD-ANGELIER: Variáveis Globais e Tabelas"
    ''' <summary>
    ''' Fixed-width record sliced by character position in Load, so changing its length or spacing
    ''' shifts every value read from it.
    ''' </summary>
    Dim DAT As String = "211251105 0.090.0   "
    ''' <summary>
    ''' Scratch value reused by transformar and calculartensores; being a String, each numeric
    ''' assignment is stored as text and converted back when used in arithmetic or comparisons.
    ''' </summary>
    Dim G As String = "."
    Dim informacoes() As String
    Dim VI As String
    Dim CICL As String
    Const AAXI As Integer = 1
    Const AAXF As Integer = 640
    Const BBYI As Integer = 1
    Const BBYF As Integer = 48
    Const HH As Integer = 250
    Const DADO As Integer = 1000
    ''' <summary>
    ''' Filled in Load with the single-bit masks 128 down to 1 at indices 1 to 8; index 0 stays
    ''' empty.
    ''' </summary>
    Dim BIT(8) As Object
    Dim B, B2, D2, E2, F, H, C, A1, A2, A3 As Object
    Dim I4, PS, NISO, VIN, VPO As Integer, M8 As Double, arq1 As StreamReader
    ''' <summary>
    ''' FGRAU turns degrees into radians and FAGRAU turns radians into degrees; I1 is the 5-degree
    ''' step that turns counting-grid indices back into angles.
    ''' </summary>
    Dim FGRAU As Object = 0.01745329, FGRAU2 As Object = 0.0043633225, I1 As Object = 5
    ''' <summary>
    ''' prec is the largest angle, in degrees, that arth accepts between the measured lineation and
    ''' the rebuilt one.
    ''' </summary>
    Dim FAGRAU As Object = 57.29578, prec As Object = 10, PL As Object = 0
    Dim PL1 As Object = 0, I5 As Object = 0, PO As Object = 0
    Dim CLT As Object = 50, R As Object = 6
    Dim RA As Object = R, A7 As Object, R2 As Object, R3 As Object
    Dim AX2, AI, BI, CI, NI As Object
    Dim VX As Object, LI As Object, MI As Object, WX As Object, V1 As Object, W1, V2, W2, V3, W3 As Object
    Dim dp As Object, VV1 As Object, WW1 As Object, pVV1 As Object
    Dim Tipo As String
    ''' <summary>
    ''' P2 must equal π/2 whenever calculartensores or converterparaclar runs, although
    ''' trans_cos_dir and the Angelier grid reuse it as a plunge in degrees.
    ''' </summary>
    Dim P2 As Object = 1.570796325, P4 As Object = 0.7853981625
    Dim Pi As Object = 3.14159265, CE As Object = 140, OI As Object = 100, DD As Object = 0.04363323125
    Dim DS As Object = 2, R1 As Object = 1.4142136, SE As Object = R * Math.Sqrt(2)
    Dim R9, M5, M1, M3, D3, D7, A5, W, XXX As Object
    Dim D1, Dx, Ax, Bx As Object, BA(2, 3) As Object
    Dim L0, M0, N0 As Object, P() As Object
    Dim MAX, NMAX, TI As Object, xx() As Object, Cx(,) As Object
    Dim L2, M2, S3, LM, NL, MN As Object
    ''' <summary>
    ''' The arrays ending in x collect only the attitudes that pass the filters; the principal
    ''' procedures then swap them in for A, D, ELin and FLin.
    ''' </summary>
    Dim Axx() As Integer, Dxx() As Integer, ELinx() As Integer, IJ, K As Integer, FLinx() As Integer

    Dim cor() As Object
    Dim P1 As Single, P0() As Object, II, JJ As Single
    Dim n1, numz, n As Integer, A() As Integer, D() As Integer, E() As Integer
    Dim CV As Object = Pi / 180
    Dim numvalores As Integer, ELin() As Integer, FLin() As Integer
    Dim aux() As Object, linha As Object
    Dim x() As Object, xt As Object, item As ListViewItem
#End Region

    ''' <summary>
    ''' Index 8 is the report template and index 9 holds the semicolon-separated fault names.
    ''' Indices 21 to 28 are notes appended to relatorio(11); 22 to 24 take {0}, {1} and {2} as
    ''' index, azimuth and dip.
    ''' </summary>
    Public Strings() As String

#Region "Variáveis"
    ''' <summary>
    ''' Slots fed to Formatar: 0 read count, 1 kept count, 2 and 3 the ratios F and dp, 4 to 6
    ''' eigenvalues, 7 to 10 azimuth/angle texts, 11 accumulated notes. None is cleared, so a run
    ''' that stops early leaves the earlier results in place.
    ''' </summary>
    Dim relatorio(11) As String
    Dim falhas(5) As String
#End Region

#Region "Formulário"

    ''' <summary>
    ''' Closing by the user only hides the form, so the same instance, with its language and its
    ''' place in the main window, is kept for reuse.
    ''' </summary>
    Private Sub ArthAng_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            Me.Visible = False
            e.Cancel = True
        Else
            Me.Close()
        End If
    End Sub

    Public Sub ArthAng_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Separa as Falhas e insere as falhas na ComboBox.
        falhas = Split(Strings(9), ";", , CompareMethod.Binary)
        With tsComboBox1
            .Items.Clear()
            .Items.AddRange(falhas)
        End With

        ' relatorio still holds Nothing here, which VB compares equal to "", so montar_relatorio
        ' fills the template and draws nothing.
        montar_relatorio()

        BIT(1) = 128
        BIT(2) = 64
        BIT(3) = 32
        BIT(4) = 16
        BIT(5) = 8
        BIT(6) = 4
        BIT(7) = 2
        BIT(8) = 1

        ' Mid counts positions from 1, and Val reads only the leading number of each slice, giving
        ' 0 when there is none.
        PS = Val(Mid(DAT, 7, 1))
        I4 = Val(Mid(DAT, 1, 1))
        VI = Mid(DAT, 5, 1)
        M8 = 0
        NISO = Val(Mid(DAT, 9, 1))
        VIN = Val(Mid(DAT, 10, 4))
        VPO = Val(Mid(DAT, 14, 4))
        CICL = Mid(DAT, 4, 1)
        FGRAU = 0.01745329
        FGRAU2 = FGRAU / 4

    End Sub

#End Region

#Region "Eventos"

#Region "Eventos de Inserção de Atitudes"

    ''' <summary>
    ''' The silver "---" (azimuth) and "--" (angle) mark empty fields; ler_dados treats these same
    ''' texts in sub-items 4 and 5 as a missing lineation.
    ''' </summary>
    Private Sub txtazi_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtazi.GotFocus
        With txtazi
            If .Text = "---" Then
                .ForeColor = Color.Black
                .Text = ""
                .MaxLength = 3
            End If
        End With

    End Sub

    Private Sub txtazi_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtazi.LostFocus
        With txtazi
            If .Text = "" Or .Text = "---" Then
                .ForeColor = Color.Silver
                .MaxLength = 3
                .Text = "---"
            End If
        End With
    End Sub

    Private Sub txtazilin_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtazilin.GotFocus
        With txtazilin
            If .Text = "---" Then
                .ForeColor = Color.Black
                .Text = ""
                .MaxLength = 3
            End If
        End With
    End Sub

    Private Sub txtazilin_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtazilin.LostFocus
        With txtazilin
            If .Text = "" Or .Text = "---" Then
                .ForeColor = Color.Silver
                .MaxLength = 3
                .Text = "---"
            End If
        End With
    End Sub

    Private Sub txtmer_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtmer.GotFocus
        With txtmer
            If .Text = "--" Then
                .ForeColor = Color.Black
                .Text = ""
                .MaxLength = 3
            End If
        End With
    End Sub

    Private Sub txtmer_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtmer.LostFocus
        With txtmer
            If .Text = "" Or .Text = "--" Then
                .ForeColor = Color.Silver
                .MaxLength = 2
                .Text = "--"
            End If
        End With
    End Sub

    Private Sub txtmerlin_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtmerlin.GotFocus
        With txtmerlin
            If .Text = "--" Then
                .ForeColor = Color.Black
                .Text = ""
                .MaxLength = 2
            End If
        End With
    End Sub

    Private Sub txtmerlin_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtmerlin.LostFocus
        With txtmerlin
            If .Text = "" Or .Text = "--" Then
                .ForeColor = Color.Silver
                .MaxLength = 2
                .Text = "--"
            End If
        End With
    End Sub

    ''' <summary>
    ''' The chosen fault name becomes a one-letter code by its position in Strings(9). Text matching
    ''' no entry leaves Geral.TipoFalha unchanged, and an empty box gives "x", which
    ''' Angelier_principal drops.
    ''' </summary>
    Private Sub tsButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsButton1.Click
        Select Case tsComboBox1.Text
            Case Strings(9).Split(";"c)(0)
                Geral.TipoFalha = "N"
            Case Strings(9).Split(";"c)(1)
                Geral.TipoFalha = "I"
            Case Strings(9).Split(";"c)(2)
                Geral.TipoFalha = "S"
            Case Strings(9).Split(";"c)(3)
                Geral.TipoFalha = "D"
            Case Strings(9).Split(";"c)(4)
                Geral.TipoFalha = "x"
            Case ""
                Geral.TipoFalha = "x"
        End Select

        aux = (New Object(1) {})

        If txtazilin.Text = "---" Then aux(0) = 361
        If txtmerlin.Text = "--" Then aux(1) = 91

        ' Field texts, including the markers, are passed as typed with no conversion or range
        ' check.
        Dados.Inserir(txtazi.Text, txtmer.Text, "P", Color.Black, txtazilin.Text, txtmerlin.Text, Geral.TipoFalha)
    End Sub

    Private Sub tsComboBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tsComboBox1.KeyDown
        If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Return Then
            Call tsButton1_Click(sender, e)
        End If
    End Sub
#End Region

#Region "Botões de Opções"

    ''' <summary>
    ''' The list view is read again first because both principal procedures overwrite A, D and ELin
    ''' with their filtered copies.
    ''' </summary>
    Private Sub btnArthaud_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArthaud.Click
        ler_dados()
        Arthaud_principal()
        montar_relatorio()
    End Sub

    Private Sub btnAngelier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAngelier.Click
        ler_dados()
        Angelier_principal()
        montar_relatorio()
    End Sub

    ''' <summary>
    ''' Planes are drawn with mode 2 here and mode 0 in Button5_Click; lineations always use mode
    ''' 1.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ler_dados()

        ' Only slot 0 reflects this fresh read; slots 1 to 11 keep the last calculation.
        relatorio(0) = A.Length
        montar_relatorio()

        ' Desenha os planos somente com as atitudes usadas
        For i As Integer = 0 To A.Length - 1
            ' cor(i) needs at least four comma-separated integers, read by Color.FromArgb as
            ' alpha, red, green and blue; fewer values throw an index error.
            aux = Split(cor(i), ",", , CompareMethod.Binary) ' separador de vírgula

            ' Desenha o ciclograma no diagrama
            Funcoes.Desenhar(2, Diagrama.PictureBox1.Image, New Pen(Color.FromArgb(aux(0), aux(1), aux(2), aux(3)), 1.3), Diagrama.PictureBox1, A(i) & "/" & D(i))
            Funcoes.Desenhar(1, Diagrama.PictureBox1.Image, New Pen(Color.FromArgb(aux(0), aux(1), aux(2), aux(3)), 1.3), Diagrama.PictureBox1, ELin(i) & "/" & FLin(i))
        Next
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ler_dados()

        relatorio(0) = A.Length
        montar_relatorio()

        ' Desenha os polos somente com as atitudes usadas
        For i As Integer = 0 To A.Length - 1
            aux = Split(cor(i), ",", , CompareMethod.Binary) ' separador de vírgula

            ' Desenha o polo no diagrama
            Funcoes.Desenhar(0, Diagrama.PictureBox1.Image, New Pen(Color.FromArgb(aux(0), aux(1), aux(2), aux(3)), 1.3), Diagrama.PictureBox1, A(i) & "/" & D(i))
            Funcoes.Desenhar(1, Diagrama.PictureBox1.Image, New Pen(Color.FromArgb(aux(0), aux(1), aux(2), aux(3)), 1.3), Diagrama.PictureBox1, ELin(i) & "/" & FLin(i))
        Next
    End Sub

#End Region

#End Region

#Region "Funções"

    ' Obtenção da orientação média das superfícies e linhas de instersão. Este procedimento é
    ' iniciado examinando-se as atitudes que estão de acordo com o critério e então efetuando
    ' um loop que determina a atitude média da estrutura.
    Public Sub Arthaud_principal()
        ' Below three attitudes, only note 21 is appended and every other report slot stays as it
        ' was.
        If A.Length < 3 Then
            relatorio(11) = relatorio(11) & Strings(21) & vbNewLine
            Exit Sub
        End If

        ' Esta parte do programa desconsidera as atitudes que não satisfazem os critérios
        ReDim Preserve Axx(-1), Dxx(-1), ELinx(-1)
        For i As Integer = 0 To A.Length - 1
            ' arth takes its inputs from these fields: R9 and M5 for the plane, R1 and M1 for the
            ' lineation.
            R9 = A(i) : M5 = D(i) : R1 = ELin(i) : M1 = FLin(i)
            arth(i)
            If R2 = 0 Then
                ReDim Preserve Axx(Axx.Length), Dxx(Dxx.Length), ELinx(ELinx.Length)

                ' arth leaves R9 and M5 holding the first transformar result, and A1 holding R9
                ' turned by 180 degrees. Only ELin and D reach the tensor, so those two values
                ' drive the result.
                Axx(Axx.Length - 1) = A1
                Dxx(Dxx.Length - 1) = M5
                ELinx(ELinx.Length - 1) = R9
            End If
        Next
        ' With no attitude kept there is nothing to average: only the note is added.
        If Axx.Length = 0 Then
            relatorio(11) = relatorio(11) & Strings(21) & vbNewLine
            Exit Sub
        End If
        ' A rotina padrão é usada para calcular os tensores.

        n1 = Axx.Length - 1
        numz = n1
        numvalores = n1 + 1
        ' The count read is taken before A is replaced by the kept attitudes.
        relatorio(0) = A.Length
        relatorio(1) = Axx.Length
        ' FLin keeps its full length here; calculartensores never reads it.
        ReDim A(Axx.Length - 1), D(Dxx.Length - 1), ELin(ELinx.Length - 1)
        A = Axx
        D = Dxx
        ELin = ELinx

        calculartensores()
    End Sub
    ' Obtenção da orientação média das superfícies e linhas de instersão. Este procedimento é
    ' iniciado examinando-se as atitudes que estão de acordo com o critério e então efetuando
    ' um loop que determina a atitude média da estrutura.
    Public Sub Angelier_principal()
        If A.Length < 3 Then
            relatorio(11) = relatorio(11) & Strings(21) & vbNewLine
            Exit Sub
        End If

        ' Esta parte do programa desconsidera as atitudes que não satisfazem os critérios
        ReDim Axx(-1), Dxx(-1), ELinx(-1), FLinx(-1), xx(-1)
        IJ = 0 ' aqui verifica a amplitude entre Rake e Foliação
        For B2 = 0 To A.Length - 1
            R9 = A(B2)
            M5 = D(B2)
            R1 = ELin(B2)
            M1 = FLin(B2)
            arth(B2)
            If R2 = 0 Then
                ' A kept attitude's lineation is replaced by arth's rebuilt one: A5 is the azimuth
                ' opposite A7, and D3 is 90 minus D7.
                ELin(B2) = A5
                FLin(B2) = D3
            Else : Continue For
            End If
            Dim xiy As Object
            IJ = A(B2) - ELin(B2) ' aqui verifica a amplitude entre Rake e Foliação
            xiy = UCase(x(B2))
            Select Case xiy
                Case "N"
                    K = -1
                Case "I"
                    K = +1
                Case "D"
                    K = +1
                Case "S"
                    K = -1
                Case Else
                    Continue For
            End Select

            ' Example: A = 100 and ELin = 40 give IJ = 60, so an "N" keeps K = -1, while IJ = 200
            ' would make it +1. IJ = 0 makes Math.Sign return 0, so K and the stored dip become 0.
            If Math.Abs(IJ) <= 92 Then K = K * Math.Sign(IJ) Else K = -K * Math.Sign(IJ)
            ' The sign stored in D carries the sense; the grid loop reads it back with Math.Sign
            ' and then keeps the absolute dip.
            D(B2) = K * D(B2) ' aqui multiplica o mergulho com o resultado pq se FOLIAÇÃO for ZERO, arredonda para UM no mergulho
            ReDim Preserve Axx(Axx.Length), Dxx(Dxx.Length), ELinx(ELinx.Length), FLinx(FLinx.Length), xx(xx.Length)
            Axx(Axx.Length - 1) = A(B2)
            Dxx(Dxx.Length - 1) = D(B2)
            ELinx(ELinx.Length - 1) = ELin(B2)
            FLinx(FLinx.Length - 1) = FLin(B2)
            xx(xx.Length - 1) = x(B2)
        Next B2
        If Axx.Length = 0 Then
            relatorio(11) = relatorio(11) & Strings(21) & vbNewLine
            Exit Sub
        End If
        ' com a coleta de dados terminada, calculo a media
        ReDim Cx(18, 72), P(2), P0(1)

        relatorio(0) = A.Length
        relatorio(1) = Axx.Length
        ReDim A(Axx.Length - 1), D(Dxx.Length - 1), ELin(ELinx.Length - 1), FLin(FLinx.Length - 1)
        A = Axx
        D = Dxx
        ELin = ELinx
        FLin = FLinx

        numz = Axx.Length
        numvalores = numz
        ' ZERANDO OS CÍRCULOS ATRIBUINDO PARA CADA ANGULO DUAS CASAS DE C ATITUDES

        For I As Integer = 0 To 18
            For J As Integer = 0 To 72
                Cx(I, J) = 0
            Next J
        Next I
        For L As Integer = 0 To Axx.Length - 1
            ReDim BA(2 - 1, 3 - 1)
            K = Math.Sign(D(L))
            D(L) = Math.Abs(D(L))
            ' calcula os cosenos diretores
            For I As Integer = 0 To 1
                For J As Integer = 0 To 2
                    BA(I, J) = 0
                Next
            Next

            ' BA row 0 gets the unit vector at the reversed azimuth with plunge 90 - D, and row 1
            ' gets the rebuilt lineation.
            If A(L) > 180 Then
                P1 = A(L) - 180
            Else
                P1 = A(L) + 180
            End If
            P2 = 90 - D(L)
            trans_cos_dir()
            BA(0, 0) = L0
            BA(0, 1) = M0
            BA(0, 2) = N0

            P1 = ELin(L)
            P2 = FLin(L)
            trans_cos_dir()
            BA(1, 0) = L0
            BA(1, 1) = M0
            BA(1, 2) = N0

            ' The vertical direction lands in cell (0, 0), since 18 - 90\5 = 0. The loop below
            ' copies that count across row 0, because every azimuth at plunge 90 is the same
            ' point.
            P1 = 0
            P2 = 90
            trans_cos_dir()
            P(0) = L0
            P(1) = M0
            P(2) = N0
            cos_dir_p0()

            For JJ = 1 To 72
                Cx(0, JJ) = Cx(0, 0)
            Next JJ
            ' calculando os circulos maiores para todas as atitudes e compondo na matriz Cx
            For P2 = 0 To 85 Step 5
                For P1 = 0 To 360 Step 5
                    trans_cos_dir()
                    P(0) = L0
                    P(1) = M0
                    P(2) = N0
                    cos_dir_p0()
                Next P1
            Next P2
        Next L

        Rem variável para obter o número de atitudes
        numz = Axx.Length
        TI = 3
        ' M8 and VIN track the highest and lowest raw counts, because each comparison runs before
        ' that cell is rescaled.
        M8 = Cx(0, 0)
        VIN = M8
        NMAX = 0
        For II = 0 To 18
            For JJ = 0 To 72
                If M8 < Cx(II, JJ) Then M8 = Cx(II, JJ)
                If VIN > Cx(II, JJ) Then VIN = Cx(II, JJ)
                ' Each cell becomes a percentage times 100: 3 hits with numz = 4 give CInt(0.75 *
                ' 10000) = 7500, and M8 then becomes 75.
                Cx(II, JJ) = CInt((Cx(II, JJ) / numz) * 10000)
            Next JJ
        Next II
        Cx = Cx
        M8 = CInt((M8 / numz) * 10000) / 100
        VIN = CInt((10000 / numz) * VIN) / 100
        ' M8 keeps its hundredths, so MAX equals the highest cell.
        MAX = CInt(100 * M8)

        If TI = 3 Then '/ POLOS ESTIMADOS CÍRCULOS DE 24
            If Cx(0, 0) = MAX Then
                A(0) = 0
                D(0) = 1
                NMAX = 0
            End If
            ' Rows are scanned with a column step of 24 \ row, so near-vertical rows are thinned.
            ' Row 1 (plunge 85) is checked at columns 0, 24 and 48, row 2 at every 12th column,
            ' and rows 13 to 18 at every column.
            For II = 2 To 19
                For JJ = 1 To 72 Step (24 \ (II - 1))
                    If MAX = Cx(II - 1, JJ - 1) Then

                        NMAX = NMAX + 1

                        ' The arrays only grow: D keeps an entry for every kept attitude, which
                        ' calculartensores reads with ELin.
                        If NMAX > UBound(A) Then
                            ReDim Preserve A(NMAX)
                            ReDim Preserve D(NMAX)
                        End If

                        ' A maximum at row r and column c becomes azimuth 5c and angle 5r, which
                        ' is 90 minus its plunge. Hits fill the arrays from index 1, overwriting
                        ' kept attitudes from there up.
                        A(NMAX) = I1 * (JJ - 1)
                        D(NMAX) = I1 * (II - 1)
                        If D(NMAX) = 90 Then D(NMAX) = 89
                        If D(NMAX) = 0 Then D(NMAX) = 1
                    End If
                Next JJ
            Next II
        End If
        ' The loops above use P2 as a plunge; calculartensores reads it as π/2.
        P2 = 1.570796325
        calculartensores()
    End Sub

    ' Montagem do Relatório
    Sub montar_relatorio()
        ' ReDim Preserve keeps exactly the 12 slots that Formatar indexes.
        ReDim Preserve relatorio(11)

        With RichTextBox1
            .Text = Formatar(Strings(8), relatorio)
        End With

        ' Drawing waits until all four orientations exist. Slots 7 and 8 share Label1's colour,
        ' and mode 2 matches the plane drawing in Button4_Click.
        If relatorio(7) <> "" And relatorio(8) <> "" And relatorio(9) <> "" And relatorio(10) <> "" Then
            Funcoes.Desenhar(2, Diagrama.PictureBox1.Image, New Pen(Label1.BackColor, 1.3), Diagrama.PictureBox1, relatorio(7))
            Funcoes.Desenhar(2, Diagrama.PictureBox1.Image, New Pen(Label1.BackColor, 1.3), Diagrama.PictureBox1, relatorio(8))
            Funcoes.Desenhar(2, Diagrama.PictureBox1.Image, New Pen(Label2.BackColor, 1.3), Diagrama.PictureBox1, relatorio(9))
            Funcoes.Desenhar(2, Diagrama.PictureBox1.Image, New Pen(Label3.BackColor, 1.3), Diagrama.PictureBox1, relatorio(10))
        End If
    End Sub

#Region "Leitura de Dados"
    ' Leitura completa dos dados na listview
    ' OBS: descarrega todos os dados menos os dados falsos que não atendem aos critérios
    Sub ler_dados()
        ' Limpa as variáveis dos vetores antes da leitura.
        A = New Integer() {}
        E = New Integer() {}
        D = New Integer() {}
        ELin = New Integer() {}
        FLin = New Integer() {}
        x = New Object() {}
        cor = New Object() {}

        For Each item In Dados.ListView1.Items()
            ' Somente os dados considerados para o estudo podem ser lidos:
            If item.SubItems(4).Text <> "---" And item.SubItems(5).Text <> "--" Then
                ' Caso tenha sido selecionada a opção "Itens Selecionados", o programa
                ' ignora os itens não selecionados.
                If itenssel.Checked Then
                    If item.Selected = False Then Continue For
                End If

                ' Inclui dados nos vetores.
                ReDim Preserve A(A.Length)
                ReDim Preserve D(D.Length)
                ReDim Preserve ELin(ELin.Length)
                ReDim Preserve FLin(FLin.Length)
                ReDim Preserve x(x.Length)
                ReDim Preserve cor(cor.Length)

                ' Executa a leitura
                A(A.Length - 1) = CInt(item.Text)
                D(D.Length - 1) = CInt(item.SubItems(1).Text)
                ELin(ELin.Length - 1) = CInt(item.SubItems(4).Text)
                FLin(A.Length - 1) = CInt(item.SubItems(5).Text)
                x(x.Length - 1) = item.SubItems(6).Text
                cor(cor.Length - 1) = item.SubItems(3).Text

                ' Faz validação.
                If D(D.Length - 1) = 90 Then D(D.Length - 1) = 89
                If D(D.Length - 1) = 0 Then D(D.Length - 1) = 1
                If FLin(FLin.Length - 1) = 90 Then FLin(FLin.Length - 1) = 89
                If FLin(FLin.Length - 1) = 0 Then FLin(FLin.Length - 1) = 1
            End If
        Next

        ReDim E(A.Length - 1)
        E = A
        numvalores = A.Length
    End Sub

#End Region


#Region "Método de Arthaud"
    ''' <summary>
    ''' R2 returns 0 to keep the attitude or 1 to reject it. The first transformar call combines
    ''' plane and lineation, and a second call reworks that result. The rebuilt lineation (A5, D3)
    ''' is then compared with the measured one, while numeroatitude only selects the values quoted
    ''' in notes.
    ''' </summary>
    Public Sub arth(ByVal numeroatitude As Integer)
        ' R3 and M3 are transformar's second direction, so they must hold the lineation before the
        ' first call.
        R3 = R1 : M3 = M1 : R2 = 0 ' Validação do auxiliar R3 e M3

        If M3 < 90 And M5 < 90 Then
            transformar(numeroatitude)
        Else
            R2 = 1
            relatorio(11) = relatorio(11) & String.Format(" - " & Strings(22) & vbNewLine, numeroatitude, A(numeroatitude), D(numeroatitude))
            Exit Sub
        End If

        If R2 <> 1 Then
            ' The first result (A7, D7) becomes the new first direction, and the A1 and D1 left by
            ' that call become the second.
            R9 = A7 : M5 = D7
            R3 = A1 : M3 = D1 ' Intersecção entre as atitudes, curva e contracurva
            transformar(numeroatitude)

            D3 = 90 - D7
            If A7 > 180 Then
                A5 = A7 - 180
            Else
                A5 = A7 + 180
            End If

            ' Cosine of the angle between the rebuilt line and the measured line, from the
            ' spherical law of cosines with 90 - D3 and 90 - M1 as polar distances.
            XXX = Math.Sin((90 - D3) * FGRAU) * Math.Sin((90 - M1) * FGRAU) * Math.Cos((A5 - R1) * FGRAU) + (Math.Cos((90 - M1) * FGRAU) * Math.Cos((90 - D3) * FGRAU))

            ' A value pushed above 1 by rounding would make the square root below fail, so the
            ' attitude is rejected with note 23.
            If XXX > 1 Then
                R2 = 1
                relatorio(11) = relatorio(11) & String.Format(" - " & Strings(23) & vbNewLine, numeroatitude, A(numeroatitude), D(numeroatitude))
            Else
                ' Example: XXX = 0.9848 gives atan(0.1763) = 10.0 degrees, equal to prec, so the
                ' attitude is kept. Math.Abs maps an obtuse angle to its supplement, and XXX = 0
                ' gives 90.
                W = CInt(Math.Atan(Math.Sqrt(1 - XXX ^ 2) / XXX) * FAGRAU * 10) / 10
                W = Math.Abs(W)

                If W > prec Then
                    R2 = 1
                Else
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Leaves A1 as R9 turned by 180 degrees and D1 as 90 - M5. It then combines these with R3/M3
    ''' into an azimuth A7 and a non-negative angle D7; when both components are near zero it sets
    ''' R2 = 1 and adds note 24.
    ''' </summary>
    Public Sub transformar(ByVal numeroatitude As Integer)
        D1 = 90 - M5
        'calculo do conteudo de A1
        If R9 > 180 Then A1 = R9 - 180 Else A1 = R9 + 180

        ' Adding π/2 turns sine into cosine and cosine into minus sine. So Bx = tan M3·cos A1 -
        ' tan D1·cos R3 and Ax = tan D1·sin R3 - tan M3·sin A1.
        Bx = (Math.Tan(M3 * FGRAU) * Math.Sin(A1 * FGRAU + Pi / 2)) - (Math.Tan(D1 * FGRAU) * Math.Sin(R3 * FGRAU + Pi / 2))
        Ax = (Math.Tan(M3 * FGRAU) * Math.Cos(A1 * FGRAU + Pi / 2)) - (Math.Tan(D1 * FGRAU) * Math.Cos(R3 * FGRAU + Pi / 2))

        '  Arredondamentos produzem erros pequenos (1 x 10^-15)
        '  Para evitar isto com segurança, foi usado o limite 1.0E-08
        If Math.Abs(Ax) <= 0.00000001 Then
            ' With Ax near zero, A7 becomes 89 or 91 by the sign product; FNsign counts 0 as
            ' positive.
            G = 1 * FNsign(Bx) * FNsign(Ax)
            If (Math.Abs(Bx) <= 0.00000001) Then
                relatorio(11) = relatorio(11) & String.Format(" - " & Strings(24) & vbNewLine, numeroatitude, A(numeroatitude), D(numeroatitude))
                R2 = 1 : Exit Sub
            ElseIf G >= 0 Then
                ' IF THE RESULT OF SGN(BX)*SGN(AX) ABOVE IS >=0 THEN SET A7=89 (i.e. positive number)
                A7 = 89
            Else
                A7 = 91
            End If
        Else
            ' STORE THE VALUE OF 10*Y/10 INTO THE VARIABLE G
            G = CInt(Math.Atan(Bx / Ax) * FAGRAU * 10) / 10

            If (G < 0) Then
                ' IF G < 0 THEN
                A7 = G + 180
            Else
                A7 = G
            End If
            ' THE VALUE OF A7 MUST BE >=0 AND <180 (THIS IS GOVERNED BY THE CONDITIONS IF Y<0 and Y>=0.
        End If

        ' A Dx near zero would divide by a zero sine, so D7 is set to 89 instead.
        Dx = (90 - A7) + R3
        If Math.Abs(Dx) > 0.00000001 Then
            D7 = CInt(10 * FAGRAU * Math.Atan(Math.Tan(M3 * FGRAU) / Math.Sin(Dx * FGRAU))) / 10
        Else
            D7 = 89
        End If

        ' Example: A7 = 135 with D7 = -30 becomes 315 and 30.
        If D7 < 0 Then
            D7 = Math.Abs(D7)
            If A7 > 180 Then
                A7 = A7 - 180
            Else
                A7 = A7 + 180
            End If
        End If
    End Sub

#End Region

#Region "Calcular Tensores"
    'Calulo dos Cosenos Diretores
    'O programa calcula os cosenos diretores de forma tradicional otimizando as instruções do angelier original
    Sub calculartensores()
        ' subrotinadlin resets FGRAU and FGRAU2; R2 is reassigned below before it is read.
        subrotinadlin()
        ' Mean products of l = cos(ELin)·sin(D), m = sin(ELin)·sin(D) and n = cos(D). D acts as
        ' the angle from vertical, and the trace L2 + M2 + S3 is 1 when numvalores equals the
        ' number of entries summed.
        L2 = 0 : M2 = 0 : S3 = 0 : LM = 0 : NL = 0 : MN = 0
        CV = Math.PI / 180
        For B2 = 0 To ELin.Length - 1
            ' calcular os cosenos diretores RECONVERTIDOS
            L2 += Math.Cos(ELin(B2) * CV) * Math.Cos(ELin(B2) * CV) * Math.Sin(D(B2) * CV) * Math.Sin(D(B2) * CV)
            M2 += Math.Sin(D(B2) * CV) * Math.Sin(D(B2) * CV) * Math.Sin(ELin(B2) * CV) * Math.Sin(ELin(B2) * CV)
            S3 += Math.Cos(D(B2) * CV) * Math.Cos(D(B2) * CV)
            LM += Math.Cos(ELin(B2) * CV) * Math.Sin(D(B2) * CV) * Math.Sin(D(B2) * CV) * Math.Sin(ELin(B2) * CV)
            NL += Math.Cos(ELin(B2) * CV) * Math.Sin(D(B2) * CV) * Math.Cos(D(B2) * CV)
            MN += Math.Sin(D(B2) * CV) * Math.Sin(ELin(B2) * CV) * Math.Cos(D(B2) * CV)
        Next
        L2 /= numvalores
        M2 /= numvalores
        S3 /= numvalores
        LM /= numvalores
        NL /= numvalores
        MN /= numvalores

        ' Eigenvalues solve λ³ - λ² + Gλ + H = 0, with G the sum of principal 2×2 minors and H
        ' minus the determinant. Dividing F by 3 gives the depressed form y³ + 3·D2·y + E2 = 0
        ' with λ = y - F.
        D2 = 1 : F = -1
        G = L2 * M2 + M2 * S3 + S3 * L2 - LM * LM - MN * MN - NL * NL
        H = -(L2 * M2 * S3 + 2 * LM * MN * NL - L2 * MN * MN - M2 * NL * NL - S3 * LM * LM)
        F /= 3
        D2 = (G / 3) - (F * F)
        E2 = H - F * G + (2 * F * F * F)
        ' When C is positive there is one real root, near zero gives repeated roots, and negative
        ' gives three distinct roots.
        C = 4 * D2 * D2 * D2 + E2 * E2
        If Math.Abs(C) <= 0.00000001 Then
            If Math.Abs(D2) <= 0.00000001 Then
                ' Triple root, so all eigenvalues are 1/3; the exit happens before any report slot
                ' is written.
                A1 = -F
                A2 = -F
                A3 = -F
                Exit Sub
            End If
            relatorio(11) = relatorio(11) & " - " & Strings(26) & vbNewLine
            ' Example: all vectors on one axis (L2 = 1, the rest 0) give D2 = -1/9, E2 = -2/27 and
            ' Ax = 1/3. This yields A1 = 1 and A2 = A3 = 1E-08, offsets that keep the logarithms
            ' below finite.
            Ax = -(Math.Abs(0.5 * E2) ^ (1 / 3) * Math.Sign(E2))
            R1 = Math.Abs(2 * Ax - F)
            R2 = Math.Abs(Ax + F - 0.00000001)
            R3 = Math.Abs(Ax + F)
            If R1 > R2 Then
                A1 = R1
                A2 = R2
                A3 = Math.Abs(R3 - 0.00000001)
                relatorio(11) = relatorio(11) & " - " & Strings(27) & vbNewLine
            Else
                A1 = R2
                A2 = R2
                A3 = R1
                relatorio(11) = relatorio(11) & " - " & Strings(28) & vbNewLine
            End If
        Else
            ' One real root, so note 25 is added and the report slots keep their old values.
            If C > 0 Then
                relatorio(11) = relatorio(11) & " - " & Strings(25) & vbNewLine
                Exit Sub
            End If

            ' B = acos(E2/(2·D2·√-D2))/3, while E2 is reused as π/6 and D2 as P2 = π/2. The roots
            ' are Ax·cos B, -Ax·sin(π/6 + B) and -Ax·sin(π/6 - B), and subtracting F turns them
            ' into eigenvalues.
            Ax = 2 * Math.Sqrt(-D2)
            B = FNACS(E2 / (2 * D2 * Math.Sqrt(-D2))) / 3
            E2 = FNASN(0.5)
            D2 = P2
            G = Ax * Math.Sin(D2 - B)
            H = -Ax * Math.Sin(E2 + B)
            A7 = -Ax * Math.Sin(E2 - B)
            R1 = Math.Abs(G - F)
            R2 = Math.Abs(H - F)
            R3 = Math.Abs(A7 - F)

            ' Ordena os autovalores em ordem decrescente
            If R1 > R2 Then
                If R1 > R3 Then
                    If R2 > R3 Then
                        A1 = R1
                        A2 = R2
                        A3 = R3
                    Else
                        A1 = R1
                        A2 = R3
                        A3 = R2
                    End If
                Else
                    A1 = R3
                    A2 = R1
                    A3 = R2
                End If
            Else
                If R2 > R3 Then
                    If R1 > R3 Then
                        A1 = R2
                        A2 = R1
                        A3 = R3
                    Else
                        A1 = R2
                        A2 = R3
                        A3 = R1
                    End If
                Else
                    A1 = R3
                    A2 = R2
                    A3 = R1
                End If
            End If
        End If

        ' converterparaclar reads the eigenvalue from AX2 and the means L2 to MN, and returns
        ' azimuth VX and inclination WX in radians.
        AX2 = A1
        converterparaclar()
        V1 = VX
        W1 = WX
        AX2 = A2
        converterparaclar()
        V2 = VX
        W2 = WX
        AX2 = A3
        converterparaclar()
        V3 = VX
        W3 = WX

        ' Example: A1 = 0.6, A2 = 0.3 and A3 = 0.1 give F ≈ 0.226 and dp = ln 6 / (ln 6 + 2) ≈
        ' 0.473.
        F = (2 * Math.Log(Math.Sqrt(A2)) - Math.Log(Math.Sqrt(A1)) - Math.Log(Math.Sqrt(A3))) / (Math.Log(Math.Sqrt(A1)) - Math.Log(Math.Sqrt(A3)))
        dp = Math.Log(A1 / A3) / (Math.Log(A1 / A3) + 2)
        VV1 = V1 * 180 / Pi
        WW1 = W1 * 180 / Pi
        ' Slot 8 pairs the opposite azimuth with 90 - WW1, the complement of the first axis's
        ' inclination.
        If CInt(VV1) < 180 Then
            pVV1 = VV1 + 180
        Else
            pVV1 = VV1 - 180
        End If

        relatorio(2) = Math.Round(F, 3)
        relatorio(3) = Math.Round(dp, 3)
        relatorio(4) = Math.Round(A1, 3)
        relatorio(5) = Math.Round(A2, 3)
        relatorio(6) = Math.Round(A3, 3)
        relatorio(7) = CInt(VV1) & "/" & CInt(WW1)
        relatorio(8) = CInt(pVV1) & "/" & CInt(90 - WW1)
        relatorio(9) = CInt(V2 * 180 / Pi) & "/" & CInt(W2 * 180 / Pi)
        relatorio(10) = CInt(V3 * 180 / Pi) & "/" & CInt(W3 * 180 / Pi)
    End Sub
#End Region

#Region "Conversões"

    ''' <summary>
    ''' Zero counts as positive and returns 1.
    ''' </summary>
    Function FNsign(ByVal X As Object)
        If X >= 0 Then
            FNsign = 1
        Else : FNsign = -1
        End If
    End Function
#End Region

    ''' <summary>
    ''' At x = ±1 the division by zero gives atan(±∞), so the result is 0 or π; for |x| &gt; 1 the
    ''' square root is NaN.
    ''' </summary>
    Function FNACS(ByVal X As Object)
        ' THIS FUNCTION EVALUATES THE INVERSE OF THE COSINE BY EMPLOYING A ROUTINE FUNCTION EXPRESSION
        FNACS = (-Math.Atan(X / Math.Sqrt(1 - X * X))) + (Pi / 2)
    End Function

    ''' <summary>
    ''' FNASN(0.5) = π/6 and FNASN(1) = π/2.
    ''' </summary>
    Function FNASN(ByVal X As Object)
        ' THIS FUNCTION EVALUATES THE INVERSE OF THE SINE BY EMPLOYING A ROUTINE FUNCTION EXPRESSION
        FNASN = Math.Atan(X / Math.Sqrt(1 - X * X))
    End Function

#Region "Sub-rotinas"
    'SUB ROTINA PARA CALCULAR O VALOR DE D1 PARA MERGULHOS PEQUENOS
    Sub subrotinadlin()
        ' Each loop pass overwrites R2, so only the last dip's value remains.
        FGRAU = 0.01745329
        FGRAU2 = FGRAU / 4
        For B2 = 0 To numvalores - 1 ' 2 line in manual
            R2 = R1 * Math.Sin((45 - D(B2) / 2) * FGRAU)
        Next B2
    End Sub

    'sub-rotina para converter de tensor para elipsoide
    ' rotina para cálculo do elipsoide de deformação
    Sub converterparaclar()
        ' AI, BI and CI are the cofactors of the first row of the matrix with AX2 subtracted on
        ' its diagonal. For a simple eigenvalue they point along its eigenvector.
        AI = M2 * S3 - M2 * AX2 - AX2 * S3 + AX2 * AX2 - MN * MN
        BI = (AX2 * LM + NL * MN) - LM * S3
        CI = (AX2 * NL + LM * MN) - NL * M2
        NI = Math.Sqrt(AI * AI + BI * BI + CI * CI)
        VX = 0
        ' If that vector vanishes, as with a repeated eigenvalue, a fallback is built from
        ' diagonal terms with AI fixed at 1E-08.
        If Math.Abs(NI) < 0.00000001 Then
            BI = AX2 + MN - S3
            CI = AX2 + MN - M2
            AI = 1.0E-08
            NI = Math.Sqrt(BI * BI + CI * CI)
        End If
        LI = AI / NI
        MI = BI / NI
        NI = CI / NI
        ' The flip keeps NI non-negative, so WX = asin(NI) lies between 0 and π/2.
        If NI < 0 Then
            LI = -LI
            MI = -MI
            NI = -NI
        End If
        ' The offset is π when LI ≥ 0, 2π when only MI ≥ 0, otherwise 0, before atan(BI/AI) is
        ' added. Example: LI = 0.6 and MI = 0.8 give π + 0.927 rad, about 233 degrees.
        If LI >= 0 Then
            VX = Pi
        ElseIf MI >= 0 Then
            VX = 2 * Pi
        End If
        If Math.Abs(AI) <= 0.00000001 Then
            VX += P2
        Else
            VX += Math.Atan(BI / AI)
        End If
        WX = FNASN(NI)
    End Sub

#Region "Conversões"
    ''' <summary>
    ''' Example: P1 = 0 and P2 = 90 give about (0, 0, -1), since a downward plunge makes N0
    ''' negative.
    ''' </summary>
    Sub trans_cos_dir()
        L0 = Math.Sin(P1 * FGRAU) * Math.Cos(P2 * FGRAU)
        M0 = Math.Cos(P1 * FGRAU) * Math.Cos(P2 * FGRAU)
        N0 = -Math.Sin(P2 * FGRAU)
    End Sub
#End Region

    ''' <summary>
    ''' A cell is counted only when K·P0(0)·P0(1) is negative. K = 1 with P0 = (0.5, -0.3) counts,
    ''' while K = 0 never counts.
    ''' </summary>
    Sub cos_dir_p0()
        ' Calcula o polo da atitude
        For II = 0 To 1
            P0(II) = 0
        Next II
        For II = 0 To 1
            For JJ = 0 To 2
                P0(II) = P0(II) + BA(II, JJ) * P(JJ)
            Next JJ
        Next II

        ' Both angles are multiples of 5 here, so the integer divisions are exact.
        II = 18 - (P2 \ 5)
        JJ = P1 \ 5
        ' verifica se a amplitude é ascendente ou descendente
        If K * P0(0) * P0(1) >= 0 Then Exit Sub
        Cx(II, JJ) = Cx(II, JJ) + 1
    End Sub

#End Region

#Region "Funções para mudar Cor do Diagrama"

    ''' <summary>
    ''' A cancelled dialog keeps the colour set here, so the label does not change; montar_relatorio
    ''' draws the results in these label colours.
    ''' </summary>
    Private Sub cort1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cort1.Click
        With ColorDialog2
            .Color = Label1.BackColor
            .ShowDialog()
            If .Color = Label1.BackColor Then
            Else
                Label1.BackColor = .Color
            End If
        End With
    End Sub

    Private Sub cort2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cort2.Click
        With ColorDialog2
            .Color = Label2.BackColor
            .ShowDialog()
            If .Color = Label2.BackColor Then
            Else
                Label2.BackColor = .Color
            End If
        End With
    End Sub

    Private Sub cort3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cort3.Click
        With ColorDialog2
            .Color = Label3.BackColor
            .ShowDialog()
            If .Color = Label3.BackColor Then
            Else
                Label3.BackColor = .Color
            End If
        End With
    End Sub
#End Region

#Region "Formatação"
    ''' <summary>
    ''' args needs at least 12 entries. A Nothing entry replaces its placeholder with empty text,
    ''' and {newline} becomes a line break.
    ''' </summary>
    Function Formatar(ByVal texto As String, ByVal args() As String) As String
        For i As Integer = 0 To 11
            texto = texto.Replace("{" & i & "}", args(i))
        Next

        texto = texto.Replace("{newline}", vbNewLine)
        Formatar = texto
    End Function
#End Region

#End Region
End Class
