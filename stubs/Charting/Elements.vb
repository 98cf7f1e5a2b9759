' Stands in for the chart elements of System.Windows.Forms.DataVisualization.Charting
' (ChartArea, Axis and its parts, Series, DataPoint, Title and the enums), with only the
' members the program uses. Chart.vb draws them.
Imports System.Collections.ObjectModel
Imports System.Drawing
Imports System.Globalization
Imports System.Linq

Public Enum AxisEnabled
    Auto = 0
    [True] = 1
    [False] = 2
End Enum

Public Enum ChartDashStyle
    NotSet = 0
    Dot = 4
    Solid = 5
End Enum

Public Enum ChartImageWrapMode
    Tile = 0
    Scaled = 4
End Enum

Public Enum ChartImageAlignmentStyle
    TopLeft = 0
    Center = 8
End Enum

Public Enum ChartColorPalette
    None = 0
End Enum

Public Enum GradientStyle
    None = 0
    LeftRight = 1
End Enum

Public Enum TickMarkStyle
    None = 0
    OutsideArea = 1
End Enum

Public Enum TextOrientation
    Auto = 0
    Rotated90 = 2
    Rotated270 = 3
End Enum

Public Enum MarkerStyle
    None = 0
    Cross = 5
End Enum

Public Enum Docking
    Top = 0
    Bottom = 2
End Enum

Public Enum SeriesChartType
    Point = 0
    Bar = 7
    SplineArea = 14
End Enum

Public Class ElementPosition
    Public Property Auto As Boolean = True
    Public Property X As Single
    Public Property Y As Single
    Public Property Width As Single
    Public Property Height As Single
End Class

Public Class ChartArea
    Public Property Name As String = ""
    Public Property BackColor As Color = Color.Empty
    Public Property BackImage As String = ""
    Public Property BackImageWrapMode As ChartImageWrapMode
    Public Property BorderDashStyle As ChartDashStyle
    Public ReadOnly Property Position As New ElementPosition
    Public ReadOnly Property AxisX As New Axis
    Public ReadOnly Property AxisY As New Axis
    Public ReadOnly Property AxisX2 As New Axis
    Public ReadOnly Property AxisY2 As New Axis
End Class

Public Class Grid
    Public Sub New(enabled As Boolean)
        Me.Enabled = enabled
    End Sub
    Public Property Enabled As Boolean
    ' 0 takes the axis interval (major) or a fifth of it (minor).
    Public Property Interval As Double
    Public Property LineColor As Color = Color.Black
    Public Property LineDashStyle As ChartDashStyle = ChartDashStyle.Solid
End Class

Public Class TickMark
    Inherits Grid
    Public Sub New(enabled As Boolean)
        MyBase.New(enabled)
    End Sub
    Public Property TickMarkStyle As TickMarkStyle = TickMarkStyle.OutsideArea
End Class

Public Class LabelStyle
    Public Property Enabled As Boolean = True
    Public Property Interval As Double
    Public Property Format As String = ""
End Class

Public Class AxisScaleBreakStyle
    Public Property Spacing As Double = 1.5
End Class

Public Class Axis
    Public Property Enabled As AxisEnabled
    ' 0 picks a round interval from the range.
    Public Property Interval As Double
    ''' <summary>
    ''' Neither this nor LabelAutoFitMaxFontSize is ever read, so Chart always draws labels in its
    ''' fixed 8-point font, whereas the real Axis resizes labels to fit when this is True.
    ''' </summary>
    Public Property IsLabelAutoFit As Boolean = True
    Public Property LabelAutoFitMaxFontSize As Integer = 10
    Public Property IsMarginVisible As Boolean = True
    ' NaN takes the range of the data.
    Public Property Maximum As Double = Double.NaN
    Public Property Minimum As Double = Double.NaN
    Public Property Title As String = ""
    Public Property TitleFont As New Font("Microsoft Sans Serif", 8)
    Public Property TitleForeColor As Color = Color.Black
    Public Property TextOrientation As TextOrientation
    Public ReadOnly Property ScaleBreakStyle As New AxisScaleBreakStyle
    Public ReadOnly Property LabelStyle As New LabelStyle
    Public ReadOnly Property MajorGrid As New Grid(True)
    Public ReadOnly Property MinorGrid As New Grid(False)
    Public ReadOnly Property MajorTickMark As New TickMark(True)
    ''' <summary>
    ''' Never drawn, even when enabled; the real Chart draws minor tick marks once they are enabled.
    ''' </summary>
    Public ReadOnly Property MinorTickMark As New TickMark(False)
    ' Worked out by Chart while drawing: side 0 bottom, 1 left, 2 top, 3 right.
    Friend Shown As Boolean, Side As Integer, Min, Max, Iv As Double
    Friend Labels As New List(Of KeyValuePair(Of Double, String))
End Class

Public Class Title
    Public Property Name As String = ""
    Public Property Text As String = ""
    Public Property Font As New Font("Microsoft Sans Serif", 8)
    Public Property Alignment As ContentAlignment = ContentAlignment.MiddleCenter
    Public Property Docking As Docking
    ' Percent of the chart height, moving the title down when positive.
    Public Property DockingOffset As Integer
End Class

Public Class Series
    Public Property Name As String = ""
    ' Empty puts the series in the first chart area.
    Public Property ChartArea As String = ""
    Public Property ChartType As SeriesChartType
    Public Property Font As New Font("Microsoft Sans Serif", 8)
    Public Property Legend As String = ""
    Public Property YValuesPerPoint As Integer = 1
    Public Property Color As Color = Color.Empty
    Public Property BackSecondaryColor As Color = Color.Empty
    Public Property BackGradientStyle As GradientStyle
    Public ReadOnly Property Points As New DataPointCollection
End Class

Public Class DataPointCollection
    Inherits Collection(Of DataPoint)
    Public Function AddXY(xValue As Double, yValue As Double) As Integer
        Add(New DataPoint(xValue, yValue))
        Return Count - 1
    End Function
End Class

Public Class DataPoint
    Public Sub New()
    End Sub
    Public Sub New(xValue As Double, yValue As Double)
        Me.XValue = xValue
        YValues = {yValue}
    End Sub
    ' yValues is a comma separated list, as the designer writes it.
    Public Sub New(xValue As Double, yValues As String)
        Me.XValue = xValue
        Me.YValues = yValues.Split(","c).Select(Function(s) Double.Parse(s, CultureInfo.InvariantCulture)).ToArray()
    End Sub
    Public Property XValue As Double
    Public Property YValues As Double() = {0.0}
    Public Property AxisLabel As String = ""
    Public Property Label As String = ""
    Public Property BorderColor As Color = Color.Empty
    Public Property BorderWidth As Integer = 1
    Public Property Color As Color = Color.Empty
    Public Property IsValueShownAsLabel As Boolean
    Public Property IsVisibleInLegend As Boolean = True
    ''' <summary>
    ''' Never read here; the real Chart draws a border in this style around the point's label.
    ''' </summary>
    Public Property LabelBorderDashStyle As ChartDashStyle
    Public Property LabelForeColor As Color = Color.Black
    Public Property LegendText As String = ""
    Public Property MarkerBorderColor As Color = Color.Empty
    Public Property MarkerBorderWidth As Integer = 1
    Public Property MarkerColor As Color = Color.Empty
    Public Property MarkerSize As Integer = 5
    Public Property MarkerStyle As MarkerStyle
End Class
