' Stand-in for the framework's Chart control types (System.Windows.Forms.DataVisualization.Charting),
' which Mono ships unimplemented. Only the types and members Satorb2012 uses are here; Chart.vb
' draws them.
Imports System.Drawing

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum AxisEnabled
        Auto
        [True]
        [False]
    End Enum

    Public Enum AxisType
        Primary
        Secondary
    End Enum

    Public Enum ChartColorPalette
        Pastel
    End Enum

    Public Enum ChartElementType
        [Nothing]
        DataPoint
    End Enum

    Public Enum Docking
        Top = 0
        Bottom = 2
    End Enum

    Public Enum LegendStyle
        Column
    End Enum

    Public Enum MarkerStyle
        None = 0
        Circle = 2
    End Enum

    <Flags()> Public Enum ScrollBarButtonStyles
        SmallScroll = 1
    End Enum

    Public Enum SeriesChartType
        Line = 3
    End Enum

    Public Enum TextOrientation
        Auto
        Horizontal
    End Enum

    ''' <summary>An element found by name in its chart collection.</summary>
    Public MustInherit Class ChartNamedElement
        Public Property Name As String = ""
    End Class

    ''' <summary>Chart elements, looked up by index or by name.</summary>
    Public Class ChartNamedElementCollection(Of T As ChartNamedElement)
        Inherits System.Collections.ObjectModel.Collection(Of T)

        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                For Each element As T In Me
                    If element.Name = name Then Return element
                Next
                Throw New ArgumentException("No chart element named '" & name & "'.")
            End Get
        End Property
    End Class

    Public Class SeriesCollection
        Inherits ChartNamedElementCollection(Of Series)

        ''' <summary>Adds a new series with this name and returns it.</summary>
        Public Overloads Function Add(name As String) As Series
            Dim s As New Series With {.Name = name}
            Add(s)
            Return s
        End Function
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
        Public ReadOnly Property AxisX As New Axis(False, False)
        Public ReadOnly Property AxisY As New Axis(True, False)
        Public ReadOnly Property AxisX2 As New Axis(False, True)
        Public ReadOnly Property AxisY2 As New Axis(True, True)
        Public Property BackImage As String = ""
    End Class

    Public Class Axis
        Public ReadOnly Property CustomLabels As New CustomLabelsCollection
        Public Property Enabled As AxisEnabled = AxisEnabled.Auto
        Public Property IsLabelAutoFit As Boolean = True
        Public ReadOnly Property LabelStyle As New LabelStyle
        Public ReadOnly Property ScrollBar As New AxisScrollBar
        Public ReadOnly Property ScaleBreakStyle As New AxisScaleBreakStyle
        Public Property Title As String = ""
        Public Property TitleFont As New Font("Microsoft Sans Serif", 8.0!)
        Public Property TextOrientation As TextOrientation = TextOrientation.Auto
        ''' <summary>Distance between grid lines, ticks and labels; 0 means automatic.</summary>
        Public Property Interval As Double = 0
        ''' <summary>NaN means taken from the data.</summary>
        Public Property Minimum As Double = Double.NaN
        ''' <summary>NaN means taken from the data.</summary>
        Public Property Maximum As Double = Double.NaN
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property MajorTickMark As New TickMark

        Friend ReadOnly IsVertical As Boolean
        Friend ReadOnly IsSecondary As Boolean
        ' Worked out by Chart.Layout for the last drawing.
        Friend Shown As Boolean
        Friend ScaleMin As Double
        Friend ScaleMax As Double
        Friend ScaleInterval As Double

        Friend Sub New(vertical As Boolean, secondary As Boolean)
            IsVertical = vertical
            IsSecondary = secondary
        End Sub
    End Class

    Public Class LabelStyle
        ''' <summary>Rotation of the labels in degrees, clockwise.</summary>
        Public Property Angle As Integer
    End Class

    Public Class AxisScrollBar
        Public Property ButtonStyle As ScrollBarButtonStyles
        Public Property Size As Double = 14
        Public Property BackColor As Color
        Public Property ButtonColor As Color
        Public Property IsPositionedInside As Boolean = True
    End Class

    Public Class AxisScaleBreakStyle
        Public Property LineColor As Color
    End Class

    Public Class Grid
        Public Property Enabled As Boolean = True
    End Class

    Public Class TickMark
        Inherits Grid
    End Class

    Public Class CustomLabel
        Public Property Text As String = ""
        Public Property FromPosition As Double
        Public Property ToPosition As Double
        Public Property ToolTip As String = ""
    End Class

    Public Class CustomLabelsCollection
        Inherits System.Collections.ObjectModel.Collection(Of CustomLabel)

        ''' <summary>Adds a label shown centred between the two axis positions and returns it.</summary>
        Public Overloads Function Add(fromPosition As Double, toPosition As Double, text As String) As CustomLabel
            Dim label As New CustomLabel With {.FromPosition = fromPosition, .ToPosition = toPosition, .Text = text}
            Add(label)
            Return label
        End Function
    End Class

    Public Class Legend
        Inherits ChartNamedElement
        ''' <summary>Where the legend sits along the right side of the chart.</summary>
        Public Property Alignment As StringAlignment = StringAlignment.Near
        Public Property LegendStyle As LegendStyle
        Public Property BackImage As String = ""
    End Class

    Public Class Title
        Inherits ChartNamedElement
        Public Property Text As String = ""
        Public Property Alignment As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property Font As New Font("Microsoft Sans Serif", 8.0!)
        Public Property Docking As Docking = Docking.Top
        Public Property DockedToChartArea As String = ""
        Public Property IsDockedInsideChartArea As Boolean = True
        Public ReadOnly Property Position As New ElementPosition
    End Class

    ''' <summary>Position and size in percent of the chart.</summary>
    Public Class ElementPosition
        Public Property Auto As Boolean = True
        Public Property X As Single
        Public Property Y As Single
        Public Property Width As Single
        Public Property Height As Single
    End Class

    Public Class Series
        Inherits ChartNamedElement
        Public ReadOnly Property Points As New DataPointCollection
        Public Property ChartType As SeriesChartType = SeriesChartType.Line
        ''' <summary>Color.Empty takes the chart palette's colour.</summary>
        Public Property Color As Color = Color.Empty
        Public Property BorderWidth As Integer = 1
        Public Property MarkerStyle As MarkerStyle = MarkerStyle.None
        Public Property MarkerSize As Integer = 5
        ''' <summary>Legend entry; empty shows the series name.</summary>
        Public Property LegendText As String = ""
        Public Property YAxisType As AxisType = AxisType.Primary
        Public ReadOnly Property EmptyPointStyle As New DataPointCustomProperties
    End Class

    Public Class DataPointCustomProperties
        Public Property BorderWidth As Integer = 1
        Public Property MarkerStyle As MarkerStyle = MarkerStyle.None
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()
        ''' <summary>An empty point is left out of the drawing and breaks the line.</summary>
        Public Property IsEmpty As Boolean

        Public Sub New(xValue As Double, yValue As Double)
            Me.XValue = xValue
            YValues = New Double() {yValue}
        End Sub
    End Class

    Public Class DataPointCollection
        Inherits System.Collections.ObjectModel.Collection(Of DataPoint)

        ''' <summary>Adds a point and returns its index.</summary>
        Public Function AddXY(xValue As Double, yValue As Double) As Integer
            Add(New DataPoint(xValue, yValue))
            Return Count - 1
        End Function
    End Class

    Public Class HitTestResult
        Public Property ChartElementType As ChartElementType = ChartElementType.Nothing
        Public Property Series As Series
        Public Property PointIndex As Integer = -1
    End Class

    Public Class AnnotationSmartLabelStyle
        Public Property IsMarkerOverlappingAllowed As Boolean
        Public Property IsOverlappedHidden As Boolean = True
    End Class

    ''' <summary>Text drawn over the chart; "\n" in Text starts a new line.</summary>
    Public MustInherit Class Annotation
        Inherits ChartNamedElement
        Public Property Text As String = ""
        Public Property Visible As Boolean = True
        Public Property BackColor As Color = Color.Empty
        Public Property AllowMoving As Boolean
        Public ReadOnly Property SmartLabelStyle As New AnnotationSmartLabelStyle
        ''' <summary>The point the annotation points at; Nothing places it by X and Y.</summary>
        Public Property AnchorDataPoint As DataPoint
        ''' <summary>Position and size in percent of the chart.</summary>
        Public Property X As Double = Double.NaN
        Public Property Y As Double = Double.NaN
        Public Property Width As Double = Double.NaN
        Public Property Height As Double = Double.NaN
    End Class

    Public Class CalloutAnnotation
        Inherits Annotation
    End Class

    Public Class RectangleAnnotation
        Inherits Annotation
    End Class

End Namespace
