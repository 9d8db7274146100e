' Declares one part of a Windows Forms window class: the designer-created menu items, separators,
' toolbar combo box, timer and tool strip container, plus window-level state fields and a Win32
' cursor-position import. Because each control field is WithEvents, any method of the class can
' handle their events with a Handles clause. Strings is the only Shared field; the other fields
' belong to each window instance.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Geral
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field is Nothing until a control is assigned to it. Assigning a different
    ''' control moves any Handles-bound handlers from the old control to the new one.
    ''' </summary>
    Friend WithEvents DadosSeparadosPorPontoEVírgulaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DadosSeparadosPorTabToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DadosSeparadosPorEspaçoÚnicoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DadosEstiloAzimuteMergulhoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComoPlanoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComoLineamentosToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DadosEstiloAzimuteTabMergulhoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComoPlanosToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComoLineamentosToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DadosEstiloAzimuteMergulhoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DadosEstiloAzimuteTabMergulhoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArthaudEAngelierToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DadosSeparadosPorVírgulaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DadosSeparadosPorPontoEVírgulaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DadosSeparadosPorTabToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DadosSeparadosPorEspaçoÚnicoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripLabel7 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txttipolin As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Barra_lateral As System.Windows.Forms.ToolStripContainer
    Friend WithEvents tsIdioma As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DiagramaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSchmidt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTangente As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSalvarDiagrama As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NovoArthaudEAngelierToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' GetCursorPos writes the cursor position into lpPoint. System.Drawing.Point matches the
    ''' native POINT layout of two 32-bit integers, so it can be passed ByRef directly. The
    ''' coordinates are screen coordinates, so they need PointToClient before being compared with
    ''' positions inside the form.
    ''' </summary>
    Public Declare Auto Function GetCursorPos Lib "User32.dll" Alias "GetCursorPos" _
(ByRef lpPoint As Point) As Long
    ''' <summary>
    ''' Dim at class level makes a field Private, unlike the Public fields that follow.
    ''' </summary>
    Dim x As Long
    Dim P As Point
    Public Raiz2 As Double
    Public R As Single
    Public X0, Y0 As Integer
    Public Pi As Double
    ''' <summary>
    ''' Only antes has the array suffix, so Ite and msg are plain Object and antes is an Object
    ''' array.
    ''' </summary>
    Public Ite, msg, antes() As Object
    Public tooltip As ToolTip
    ''' <summary>
    ''' Arrays declared without bounds stay Nothing until they are assigned or ReDim'd, so reading
    ''' Length or an element before that throws.
    ''' </summary>
    Public nome() As String
    Public count, Azimute, Mergulho As Integer
    Public Tipo As String
    Public Linha() As String
    Public corb As Color
    ''' <summary>
    ''' Both a and b are String arrays because each name carries its own parentheses.
    ''' </summary>
    Public a(), b() As String
    Public Recentes() As Recente
    Public aux As Object
    Public TipoFalha As String
    ''' <summary>
    ''' As a Shared field, this array is one copy for every Geral instance and can be reached
    ''' without a form reference.
    ''' </summary>
    Public Shared Strings() As String
    ''' <summary>
    ''' Declared with Dim, so both fields are Private, and both are Object because the type applies
    ''' to the whole list.
    ''' </summary>
    Dim arq, cont As Object
    Dim TipoDiagrama As String
    Public is_ArthAng As Boolean

End Class
