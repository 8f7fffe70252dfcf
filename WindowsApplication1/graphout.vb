' Holds the state of a Windows Forms window used for drawing graphs of linear-programming data:
' tableau arrays, solution and feasibility flags, number formats, colours, fonts, scale factors
' and a GDI copy routine. Field initializers create a Graphics object, a pen, a font and a brush
' before the constructor runs, and the constructor then builds the designer controls. Dispose
' releases the designer component container and then the base form.
Imports System.Drawing.Graphics
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports System.Math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class graphout
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base form's disposal run even if disposing the components throws.
        Try
            ' Components are released only on an explicit Dispose, not from finalization, and only
            ' when the designer created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Shared, so one value is seen by every instance of the form.
    ''' </summary>
    Private Shared b As Object


    Dim optTemp As RadioButton
    Dim optNend As RadioButton

    Dim ncols As Integer, nrows As Integer
    Dim nEnd As Integer
    Dim submodel As Integer
    Dim var As Integer

    Dim a As Single(,)
    Dim yext As String

    ''' <summary>
    ''' A large finite Single (the type's maximum is about 3.4E+38), so comparisons and arithmetic
    ''' against it stay ordinary numbers.
    ''' </summary>
    Dim INFINITY As Single = 2.0E+30

    Dim howard() As pointapiREAL
    Dim sol_notfeasible As Integer  ' Holds flag for feasibility

    Dim grNum As Integer
    Dim sol_unbounded As Integer   ' Holds flag for unbounded LP
    Dim chosenRow As Integer

    Dim iStartEdit As Boolean

    Dim table_fontname As String
    Dim table_FontSize As Single
    Dim table_fontBold As Boolean
    Dim table_fontItalic As Boolean
    Dim table_fontUnderline As Boolean

    Dim lleg() As Double
    Dim bblp() As Double
    Dim aalp(,) As Double
    Dim dlp(,) As Double
    Dim ycn() As Object
    Dim ijktype() As Object
    Dim rhsusedlp() As Object
    ''' <summary>
    ''' A VB array bound is the last index, so this holds three elements, 0 to 2.
    ''' </summary>
    Dim xxxx(2) As Single
    Dim xdual() As Single  ' Dual values for the variables
    Dim iambasic() As Object
    Dim sol_levels() As Object

    Dim solutiontype() As String
    Dim zvalues() As Object
    Dim variables(,) As Object
    Dim constraintlist() As String
    Dim method As Integer
    Dim minmaxtog As Integer
    Dim value1 As Single
    Dim value2 As Single
    Dim timeunit As Integer

    Dim unloadinggraph As Boolean
    Dim graph_forecolor As Long
    Dim graphFontBold As Boolean
    Dim startPaint As Boolean
    Dim ycname() As String
    Dim yrname() As String
    Dim startSolving As Boolean

    Dim signs(3) As String
    Dim minmax(2) As String
    ''' <summary>
    ''' Thirteen slots, so months can be indexed 1 to 12 directly.
    ''' </summary>
    Dim months(12) As String
    Dim solution_value As Object = 0
    Dim readytoload As Boolean
    Dim atProgramLoad As Boolean
    Dim graphFontName As String

    Dim graph_backcolor As Object


    Public Progname As String
    Public version, yptitle As Object
    Public progNameShort As String

    ''' <summary>
    ''' These use the VB RGB integer layout, red + green*256 + blue*65536, so WHITE is &amp;HFFFFFF
    ''' and RED is the low byte.
    ''' </summary>
    Public Const WHITE = 16777215
    Public Const RED = 255
    Public Const BLACK = 0

    ''' <summary>
    ''' In the RGB layout &amp;HFF0000 is pure blue and &amp;HFF00FF is magenta.
    ''' </summary>
    Public solClranswer As Long = &HFF0000
    Public solClranswer2 As Long = &HFF00FF
    Public solClranswerbad As Long = RGB(RED, 0, 0)
    ''' <summary>
    ''' Groups thousands and shows one to four decimals, for example 1234.5 gives "1,234.5" and 2
    ''' gives "2.0".
    ''' </summary>
    Public Const frmt_dec4 = "####,0.0###"  'changed from ,0.000" for 1.0.4.002 or higher
    Public Const frmt_dec6NO0 = "####,0.######"  'this has no 0 to left of decimal sign Oct 2015
    Public Const frmt_prob4 = "0.0###"  'changed from ,0.000"
    ''' <summary>
    ''' Shows at most two decimals with no grouping, for example 12.5 gives "12.5" and 7 gives "7".
    ''' </summary>
    Public Const frmt_f5_2 = "####0.##" 'changed from ,0.00 for 1.0.4.002 or higher


    Dim xScale, yScale As Object
    ''' <summary>
    ''' P/Invoke to the GDI block-transfer function, which copies a pixel rectangle from one device
    ''' context to another.
    ''' </summary>
    Private Declare Auto Function BitBlt Lib "gdi32.dll" (ByVal hdcDest As IntPtr, ByVal nXDest As Integer, ByVal nYDest As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal dwRop As Integer) As Boolean

    Const SRCCOPY As Integer = &HCC0020
    'Copies the source rectangle directly to the destination rectangle.

    Dim lPmult As Integer

    Dim graphBackColorv5 As Color = Color.Bisque

    Public colorBackGraphR As Integer
    Public colorBackGraphG As Integer
    Public colorBackGraphB As Integer

    Public colorForeGraphR As Integer
    Public colorForeGraphG As Integer
    Public colorForeGraphB As Integer

    Dim graphBackground As Color
    Dim graphForeGround As Color

    ''' <summary>
    ''' Field initializers run before the New body, so this Graphics exists before
    ''' InitializeComponent; anything drawn through it is lost when the window repaints.
    ''' </summary>
    Dim gr As System.Drawing.Graphics = Me.CreateGraphics

    Dim currentPen As New Pen(Drawing.Color.Black)
    Dim currentFont As New Drawing.Font("Arial", 8.25, FontStyle.Regular)
    Dim currentBrush As New Drawing.SolidBrush(Drawing.Color.Black)
    Dim currentPoint As New PointF
    ''' <summary>
    ''' Initializers run in declaration order, so gr and currentFont must stay declared above this
    ''' line.
    ''' </summary>
    Dim StringSize As SizeF = gr.MeasureString("Hello", currentFont)

    ''' <summary>
    ''' Declared as Object, so arithmetic on these values is late-bound at run time.
    ''' </summary>
    Dim gxmin, gxmax, gymin, gymax As Object 'double
    Dim xcol As Integer, ycol As Integer, signcol As Integer, rhscol As Integer

    Dim MeWidth As Object

    Dim xxmax As Object 'single
    Dim yymax As Object 'single
    Dim xxmin As Object 'single
    Dim yymin As Object 'single

    Dim panelstate As Integer

    Dim grCaption As String

    Dim grOldWindowstate As Integer

    Dim grSubtitle As String
    Dim printBitmap As Bitmap

    Dim cInteger As Integer
    Dim sqc_n As Long

    Dim trendIntMult As Object 'single

    Dim trendSlopeMult As Object 'single

    Dim MeHeight As Object
    Dim currentGraphNumber As Integer
    Dim tabWasSelected As Boolean

    Dim resetLearnCoef As Boolean = True

    Dim grprintnow As Boolean

    Dim gScaleFactorx As Object 'Single   ' Default of 1 will show all the graph!
    Dim gScaleFactorY As Object 'Single
    Dim gReScaleFactorx As Object 'Single  'This will be x 2
    Dim gReScalefactorY As Object 'Single
    Dim scaled As Boolean
    Dim graphScale As Object = 1

    Dim previous As Object

    Dim nnCols As Integer
    Dim numFeasible As Integer
    Dim cornersXY(,) As Single
    Dim feasible As Boolean

    Dim corner() As constraintpoints

    Dim iWasHere As Boolean = False

    ''' <summary>
    ''' Field initializers have already run when InitializeComponent builds the designer controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        'Add any initialization after InitializeComponent() call.
    End Sub

End Class
