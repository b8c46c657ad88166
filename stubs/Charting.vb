' STAND-IN: not the framework's chart control. Mono's System.Windows.Forms.DataVisualization lacks
' most of what the graph window uses, so this plain replacement gives FrmDispGraph the types and
' members it calls and draws the chart simply: the plot's border, the X grid and time labels, the
' labels of the Y and Y2 axes, the titles, the legend and each bound series as a line.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace Global.System.Windows.Forms.DataVisualization.Charting

    Public Enum ChartDashStyle
        NotSet
        DashDot
        Solid
    End Enum
    Public Enum AxisEnabled
        [True] = 1
        [False]
    End Enum
    Public Enum DateTimeIntervalType
        Auto
        Seconds = 8
    End Enum
    Public Enum BreakLineStyle
        Straight = 1
    End Enum
    Public Enum StartFromZero
        Yes = 1
    End Enum
    Public Enum ScrollBarButtonStyles
        SmallScroll = 1
    End Enum
    Public Enum ChartHatchStyle
        DarkDownwardDiagonal = 1
    End Enum
    Public Enum SeriesChartType
        Line = 3
        FastLine = 6
    End Enum
    Public Enum ChartValueType
        [Single] = 2
        DateTime = 8
    End Enum
    Public Enum AxisType
        Primary
        Secondary
    End Enum
    Public Enum TextOrientation
        Horizontal = 1
    End Enum
    Public Enum Docking
        Top
    End Enum

    Public Class NamedCollection(Of T As {ChartNamedElement, New})
        Inherits Collection(Of T)

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As T
            Get
                For Each element As T In Me
                    If element.Name = name Then Return element
                Next
                Throw New ArgumentException("No chart element named " & name)
            End Get
        End Property

        Public Overloads Function Add(ByVal name As String) As T
            Dim element As New T With {.Name = name}
            Add(element)
            Return element
        End Function
    End Class

    Public Class ChartNamedElement
        Public Property Name As String = ""
    End Class

    Public Class ElementPosition
        Public Property Auto As Boolean = True
        Public Property X As Single
        Public Property Y As Single
        Public Property Width As Single
        Public Property Height As Single
    End Class

    Public Class Grid
        Public Property Enabled As Boolean = True
        Public Property Interval As Double
        Public Property IntervalOffset As Double
        Public Property IntervalType As DateTimeIntervalType
        Public Property IntervalOffsetType As DateTimeIntervalType
        Public Property LineColor As Color = Color.Black
        Public Property LineWidth As Integer = 1
    End Class

    Public Class TickMark
        Inherits Grid
        Public Property Size As Single = 1
    End Class

    Public Class LabelStyle
        Public Property Format As String = ""
        Public Property Interval As Double
        Public Property IntervalOffset As Double
        Public Property IntervalType As DateTimeIntervalType
        Public Property IntervalOffsetType As DateTimeIntervalType
        Public Property Font As Font = New Font("Microsoft Sans Serif", 8)
        Public Property IsEndLabelVisible As Boolean = True
    End Class

    Public Class AxisScaleBreakStyle
        Public Property Enabled As Boolean
        Public Property BreakLineStyle As BreakLineStyle
        Public Property StartFromZero As StartFromZero
    End Class

    Public Class AxisScaleView
        Public Property Zoomable As Boolean = True
    End Class

    Public Class AxisScrollBar
        Public Property Enabled As Boolean = True
        Public Property ButtonColor As Color
        Public Property ButtonStyle As ScrollBarButtonStyles
        Public Property Size As Double = 14
    End Class

    Public Class Axis
        ''' <summary>
        ''' Raised when the range or the label step changes, so that every chart redraws.
        ''' </summary>
        Friend Shared Event ScaleChanged()

        ''' <summary>
        ''' Minimum and Maximum start at 0, not NaN as in the framework, and are never computed from
        ''' the data; when Maximum is not above Minimum, nothing on that axis or its series is
        ''' drawn.
        ''' </summary>
        Private myMinimum As Double
        Private myMaximum As Double
        Private myInterval As Double

        Public Property Minimum As Double
            Get
                Return myMinimum
            End Get
            Set(value As Double)
                myMinimum = value
                RaiseEvent ScaleChanged()
            End Set
        End Property
        Public Property Maximum As Double
            Get
                Return myMaximum
            End Get
            Set(value As Double)
                myMaximum = value
                RaiseEvent ScaleChanged()
            End Set
        End Property
        Public Property Interval As Double
            Get
                Return myInterval
            End Get
            Set(value As Double)
                myInterval = value
                RaiseEvent ScaleChanged()
            End Set
        End Property

        Public Property Enabled As AxisEnabled
        Public Property Title As String = ""
        Public Property TitleAlignment As StringAlignment
        Public Property TextOrientation As TextOrientation
        Public Property IntervalType As DateTimeIntervalType
        Public Property IntervalOffset As Double
        Public Property IntervalOffsetType As DateTimeIntervalType
        Public Property IsMarginVisible As Boolean = True
        Public Property IsMarksNextToAxis As Boolean = True
        Public Property IsLabelAutoFit As Boolean = True
        Public Property LabelAutoFitMaxFontSize As Integer = 10
        Public Property LabelAutoFitMinFontSize As Integer = 6
        Public Property MaximumAutoSize As Single = 75
        Public Property InterlacedColor As Color
        Public Property LineColor As Color = Color.Black
        Public Property LineWidth As Integer = 1
        Public Property LineDashStyle As ChartDashStyle = ChartDashStyle.Solid
        Public ReadOnly Property LabelStyle As New LabelStyle
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property MinorGrid As New Grid With {.Enabled = False}
        Public ReadOnly Property MajorTickMark As New TickMark
        Public ReadOnly Property MinorTickMark As New TickMark With {.Enabled = False}
        Public ReadOnly Property ScaleBreakStyle As New AxisScaleBreakStyle
        Public ReadOnly Property ScaleView As New AxisScaleView
        Public ReadOnly Property ScrollBar As New AxisScrollBar

        ''' <summary>
        ''' The values from Minimum to Maximum at each step, with half a step's rounding allowance.
        ''' </summary>
        Friend Iterator Function Steps(ByVal stepSize As Double) As IEnumerable(Of Double)
            ' An interval of 0 means automatic in the framework, but here it yields no steps, so
            ' grid lines and labels appear only where an interval has been set.
            If stepSize <= 0 OrElse Maximum <= Minimum Then Return
            Dim n As Integer = CInt(Math.Floor((Maximum - Minimum) / stepSize + 0.000001))
            For i As Integer = 0 To Math.Min(n, 1000)
                Yield Minimum + i * stepSize
            Next
        End Function
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisX2 As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public ReadOnly Property AxisY2 As New Axis
        Public ReadOnly Property InnerPlotPosition As New ElementPosition
        Public Property BorderColor As Color = Color.Black
        Public Property BorderWidth As Integer = 1
        Public Property BorderDashStyle As ChartDashStyle
    End Class

    Public Class Legend
        Inherits ChartNamedElement
        Public Property Enabled As Boolean = True
        Public Property Alignment As StringAlignment
        Public Property Docking As Docking
        Public Property MaximumAutoSize As Single = 50
        Public ReadOnly Property Position As New ElementPosition
    End Class

    Public Class Title
        Inherits ChartNamedElement
        Public Property Text As String = ""
        Public Property Alignment As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property DockingOffset As Integer
        Public Property IsDockedInsideChartArea As Boolean = True
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()

        Public Sub New(ByVal xValue As Double, ByVal yValue As Double)
            Me.XValue = xValue
            YValues = New Double() {yValue}
        End Sub
        ''' <summary>
        ''' yValues holds the Y values separated by commas, e.g. "0.1,0".
        ''' </summary>
        Public Sub New(ByVal xValue As Double, ByVal yValues As String)
            Me.XValue = xValue
            Me.YValues = Array.ConvertAll(yValues.Split(","c), Function(v) Double.Parse(v, Globalization.CultureInfo.InvariantCulture))
        End Sub
    End Class

    Public Class Series
        Inherits ChartNamedElement
        Public ReadOnly Property Points As New Collection(Of DataPoint)
        Public Property ChartArea As String = ""
        ''' <summary>
        ''' The framework's default chart type is Column; this stub defaults to Line and draws every
        ''' series as a line whatever ChartType says.
        ''' </summary>
        Public Property ChartType As SeriesChartType = SeriesChartType.Line
        ''' <summary>
        ''' The framework gives series left at their default colour one from its palette; here they
        ''' stay black.
        ''' </summary>
        Public Property Color As Color = Color.Black
        Public Property BorderWidth As Integer = 1
        Public Property BackHatchStyle As ChartHatchStyle
        Public Property Legend As String = ""
        Public Property XValueMember As String = ""
        Public Property YValueMembers As String = ""
        Public Property XValueType As ChartValueType
        Public Property YValueType As ChartValueType
        Public Property YValuesPerPoint As Integer = 1
        Public Property IsXValueIndexed As Boolean
        Public Property XAxisType As AxisType
        Public Property YAxisType As AxisType
    End Class

    Public Class PrintingManager
        Private ReadOnly Owner As Chart
        Friend Sub New(ByVal owner As Chart)
            Me.Owner = owner
        End Sub
        Public Sub PrintPaint(ByVal graphics As Graphics, ByVal position As Rectangle)
            Owner.PaintChart(graphics, position)
        End Sub
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As New NamedCollection(Of ChartArea)
        Public ReadOnly Property Legends As New NamedCollection(Of Legend)
        Public ReadOnly Property Series As New NamedCollection(Of Series)
        Public ReadOnly Property Titles As New NamedCollection(Of Title)
        Public ReadOnly Property Printing As PrintingManager
        Public Property DataSource As Object
        Public Property BorderlineColor As Color = Color.Black
        Public Property BorderlineWidth As Integer = 1
        Public Property BorderlineDashStyle As ChartDashStyle

        Public Sub New()
            Printing = New PrintingManager(Me)
            DoubleBuffered = True
            AddHandler Axis.ScaleChanged, AddressOf Rescaled
        End Sub

        Private Sub Rescaled()
            Invalidate()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            RemoveHandler Axis.ScaleChanged, AddressOf Rescaled
            MyBase.Dispose(disposing)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>
        ''' Fills each series' points from the rows of DataSource (a DataView): X from XValueMember,
        ''' Y from YValueMembers.
        ''' </summary>
        Public Sub DataBind()
            ' Unlike the framework, DataSource must be a DataView (a DataTable fails the cast),
            ' YValueMembers names a single column, and the value types and IsXValueIndexed are
            ' ignored.
            For Each s As Series In Series
                s.Points.Clear()
                For Each row As DataRowView In CType(DataSource, DataView)
                    Dim x As Object = row(s.XValueMember)
                    Dim xValue As Double = If(TypeOf x Is Date, CDate(x).ToOADate(), CDbl(x))
                    s.Points.Add(New DataPoint(xValue, CDbl(row(s.YValueMembers))))
                Next
            Next
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            PaintChart(e.Graphics, ClientRectangle)
        End Sub

        Friend Sub PaintChart(ByVal g As Graphics, ByVal bounds As Rectangle)
            Dim font As Font = Me.Font
            g.FillRectangle(Brushes.White, bounds)
            If BorderlineDashStyle <> ChartDashStyle.NotSet Then
                Using pen As New Pen(BorderlineColor, BorderlineWidth)
                    g.DrawRectangle(pen, bounds.X, bounds.Y, bounds.Width - 1, bounds.Height - 1)
                End Using
            End If

            For Each t As Title In Titles
                Dim size As SizeF = g.MeasureString(t.Text, font)
                Dim x As Single = bounds.X + 5 + t.DockingOffset
                ' Only TopRight is placed on the right; every other alignment, including the
                ' default MiddleCenter that the framework centres, is drawn at the left.
                If t.Alignment = ContentAlignment.TopRight Then x = bounds.Right - 5 - size.Width
                g.DrawString(t.Text, font, Brushes.Black, x, bounds.Y + 5)
            Next

            ' The plot uses fixed margins and only the first chart area; InnerPlotPosition and the
            ' framework's automatic layout are ignored.
            Dim plot As New Rectangle(bounds.X + 60, bounds.Y + 45, bounds.Width - 120, bounds.Height - 75)
            If plot.Width <= 0 OrElse plot.Height <= 0 OrElse ChartAreas.Count = 0 Then Return
            Dim area As ChartArea = ChartAreas(0)

            DrawLegend(g, font, bounds)

            ' X軸: グリッドと時刻ラベル
            Dim ax As Axis = area.AxisX
            Dim xSpan As Double = ax.Maximum - ax.Minimum
            If xSpan > 0 Then
                For Each grid As Grid In {ax.MinorGrid, ax.MajorGrid}
                    If Not grid.Enabled Then Continue For
                    Using pen As New Pen(grid.LineColor, grid.LineWidth)
                        For Each v As Double In ax.Steps(grid.Interval)
                            Dim px As Single = CSng(plot.X + (v - ax.Minimum) / xSpan * plot.Width)
                            g.DrawLine(pen, px, plot.Y, px, plot.Bottom)
                        Next
                    End Using
                Next
                For Each v As Double In ax.Steps(ax.LabelStyle.Interval)
                    ' X labels are always read as OLE dates, whatever type the series holds.
                    Dim text As String = Date.FromOADate(v).ToString(ax.LabelStyle.Format)
                    Dim size As SizeF = g.MeasureString(text, font)
                    g.DrawString(text, font, Brushes.Black, CSng(plot.X + (v - ax.Minimum) / xSpan * plot.Width - size.Width / 2), plot.Bottom + 4)
                Next
            End If

            ' Y軸、Y2軸: ラベル
            For Each ay As Axis In {area.AxisY, area.AxisY2}
                If ay.Maximum <= ay.Minimum Then Continue For
                For Each v As Double In ay.Steps(ay.Interval)
                    Dim text As String = v.ToString(If(ay.LabelStyle.Format = "", "G", ay.LabelStyle.Format))
                    Dim size As SizeF = g.MeasureString(text, font)
                    Dim py As Single = CSng(plot.Bottom - (v - ay.Minimum) / (ay.Maximum - ay.Minimum) * plot.Height - size.Height / 2)
                    g.DrawString(text, font, Brushes.Black, If(ay Is area.AxisY, plot.X - 4 - size.Width, plot.Right + 4), py)
                Next
            Next

            ' 系列
            Dim saved As Drawing2D.GraphicsState = g.Save()
            g.SetClip(plot)
            For Each s As Series In Series
                Dim ay As Axis = If(s.YAxisType = AxisType.Secondary, area.AxisY2, area.AxisY)
                If s.Points.Count < 2 OrElse xSpan <= 0 OrElse ay.Maximum <= ay.Minimum Then Continue For
                Dim line(s.Points.Count - 1) As PointF
                For i As Integer = 0 To s.Points.Count - 1
                    line(i) = New PointF(CSng(plot.X + (s.Points(i).XValue - ax.Minimum) / xSpan * plot.Width),
                                         CSng(plot.Bottom - (s.Points(i).YValues(0) - ay.Minimum) / (ay.Maximum - ay.Minimum) * plot.Height))
                Next
                Using pen As New Pen(s.Color, s.BorderWidth)
                    g.DrawLines(pen, line)
                End Using
            Next
            g.Restore(saved)

            Using pen As New Pen(area.BorderColor, area.BorderWidth)
                g.DrawRectangle(pen, plot)
            End Using
        End Sub

        Private Sub DrawLegend(ByVal g As Graphics, ByVal font As Font, ByVal bounds As Rectangle)
            For Each legend As Legend In Legends
                If Not legend.Enabled Then Continue For
                Dim x As Single = bounds.X + bounds.Width * If(legend.Position.Auto, 40, legend.Position.X) / 100
                Dim y As Single = bounds.Y + bounds.Height * If(legend.Position.Auto, 5, legend.Position.Y) / 100
                For Each s As Series In Series
                    If s.Legend <> legend.Name Then Continue For
                    Using pen As New Pen(s.Color, 2), brush As New SolidBrush(s.Color)
                        g.DrawLine(pen, x, y + 7, x + 20, y + 7)
                        g.DrawString(s.Name, font, brush, x + 24, y)
                    End Using
                    x += 34 + g.MeasureString(s.Name, font).Width
                Next
                ' Only the first enabled legend is drawn, and its Docking and Alignment are
                ' ignored.
                Return
            Next
        End Sub
    End Class

End Namespace
