' Stand-in for the Chart control of System.Windows.Forms.DataVisualization, which Mono leaves
' unimplemented (NotImplementedException at Chart.BeginInit): only what the form and its designer
' use. Each series is drawn as a line through its points in order, scaled to the Y axis Minimum
' and Maximum when they are set, else to the data; a point's Label is written beside it.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Globalization

Public Enum IntervalAutoMode
    FixedCount
    VariableCount
End Enum

Public Enum ScrollBarButtonStyles
    None = 0
    SmallScroll = 1
    ResetZoom = 2
    All = 3
End Enum

Public Enum SeriesChartType
    Line = 3
    Spline = 4
End Enum

''' <summary>
''' A list whose items are found by name, and which redraws its chart when it changes.
''' </summary>
Public Class NamedCollection(Of T)
    Inherits Collection(Of T)

    Friend Owner As Chart

    Default Public Overloads ReadOnly Property Item(ByVal name As String) As T
        Get
            ' When no item has the name, First throws InvalidOperationException here, while the
            ' library's named collections throw ArgumentException.
            Return Me.First(Function(x) CObj(x).Name = name)
        End Get
    End Property

    Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
        MyBase.InsertItem(index, item)
        If TypeOf item Is Series Then DirectCast(CObj(item), Series).Chart = Owner Else DirectCast(CObj(item), ChartArea).Chart = Owner
    End Sub
End Class

Friend Module ChartRedraw
    Sub Redraw(ByVal chart As Chart)
        If chart IsNot Nothing Then chart.Invalidate()
    End Sub
End Module

Public Class Chart
    Inherits Control
    Implements ISupportInitialize

    Public ReadOnly Property ChartAreas As New NamedCollection(Of ChartArea) With {.Owner = Me}
    Public ReadOnly Property Series As New NamedCollection(Of Series) With {.Owner = Me}

    Public Sub New()
        BackColor = Color.White
        DoubleBuffered = True
    End Sub

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim plot As New Rectangle(40, 10, Width - 60, Height - 30)
        e.Graphics.DrawRectangle(Pens.Gray, plot)
        For Each line As Series In Series
            If line.Points.Count = 0 Then Continue For
            Dim axisY As Axis = ChartAreas(line.ChartArea).AxisY
            Dim low As Double = If(Double.IsNaN(axisY.Minimum), line.Points.Min(Function(p) p.YValues(0)), axisY.Minimum)
            Dim high As Double = If(Double.IsNaN(axisY.Maximum), line.Points.Max(Function(p) p.YValues(0)), axisY.Maximum)
            If high <= low Then high = low + 1
            e.Graphics.DrawString(high.ToString("0.##"), Font, Brushes.Black, 0, plot.Top)
            e.Graphics.DrawString(low.ToString("0.##"), Font, Brushes.Black, 0, plot.Bottom - Font.Height)
            Dim corners(line.Points.Count - 1) As PointF
            For i As Integer = 0 To line.Points.Count - 1
                corners(i) = New PointF(plot.Left + plot.Width * CSng(If(line.Points.Count = 1, 0, i / (line.Points.Count - 1))),
                                        plot.Bottom - plot.Height * CSng((line.Points(i).YValues(0) - low) / (high - low)))
            Next
            Using pen As New Pen(Color.Blue, line.BorderWidth)
                If corners.Length > 1 Then e.Graphics.DrawLines(pen, corners) Else e.Graphics.DrawEllipse(pen, corners(0).X - 2, corners(0).Y - 2, 4, 4)
            End Using
            For i As Integer = 0 To line.Points.Count - 1
                Dim point As DataPoint = line.Points(i)
                If point.Label = "" Then Continue For
                Using brush As New SolidBrush(point.Color)
                    e.Graphics.FillEllipse(brush, corners(i).X - point.BorderWidth / 2.0F, corners(i).Y - point.BorderWidth / 2.0F, point.BorderWidth, point.BorderWidth)
                End Using
                Using brush As New SolidBrush(point.LabelForeColor)
                    e.Graphics.DrawString(point.Label, Font, brush, corners(i).X + 4, corners(i).Y - Font.Height)
                End Using
            Next
        Next
    End Sub
End Class

Public Class ChartArea
    Friend Chart As Chart
    Public Property Name As String
    Public ReadOnly Property AxisX As New Axis(Me)
    Public ReadOnly Property AxisY As New Axis(Me)
    ''' <summary>
    ''' Cursor settings are only stored: this stub draws no cursor and allows no selection, while
    ''' the library shows a cursor the user can move when IsUserEnabled is set.
    ''' </summary>
    Public ReadOnly Property CursorX As New Cursor
End Class

Public Class Axis
    Private ReadOnly Area As ChartArea
    Private MinimumValue As Double = Double.NaN
    Private MaximumValue As Double = Double.NaN

    Friend Sub New(ByVal area As ChartArea)
        Me.Area = area
    End Sub

    Public Property IntervalAutoMode As IntervalAutoMode
    ''' <summary>
    ''' The grid and label switches are never read by OnPaint, which draws no grid lines and labels
    ''' only the two Y limits, while the library's chart draws major grid lines by default.
    ''' </summary>
    Public ReadOnly Property MajorGrid As New Grid
    Public ReadOnly Property LabelStyle As New LabelStyle
    Public ReadOnly Property ScrollBar As New AxisScrollBar

    Public Property Minimum As Double
        Get
            Return MinimumValue
        End Get
        Set(ByVal value As Double)
            MinimumValue = value
            Redraw(Area.Chart)
        End Set
    End Property

    Public Property Maximum As Double
        Get
            Return MaximumValue
        End Get
        Set(ByVal value As Double)
            MaximumValue = value
            Redraw(Area.Chart)
        End Set
    End Property
End Class

Public Class Grid
    Public Property Enabled As Boolean = True
End Class

Public Class LabelStyle
    Public Property Enabled As Boolean = True
End Class

Public Class AxisScrollBar
    Public Property ButtonStyle As ScrollBarButtonStyles
End Class

Public Class Cursor
    Public Property IsUserEnabled As Boolean
    Public Property IsUserSelectionEnabled As Boolean
End Class

Public Class Series
    Friend Chart As Chart
    Public Property Name As String
    Public Property ChartArea As String
    ''' <summary>
    ''' OnPaint ignores ChartType, so Spline is drawn with straight segments here, while the library
    ''' draws a smoothed curve.
    ''' </summary>
    Public Property ChartType As SeriesChartType = SeriesChartType.Line
    Public Property BorderWidth As Integer = 1
    ''' <summary>
    ''' ToolTip is stored but never shown, while the library shows it when the pointer is over a
    ''' point.
    ''' </summary>
    Public Property ToolTip As String
    Public ReadOnly Property Points As New DataPointCollection(Me)
End Class

Public Class DataPointCollection
    Inherits Collection(Of DataPoint)

    Private ReadOnly Owner As Series

    Friend Sub New(ByVal owner As Series)
        Me.Owner = owner
    End Sub

    Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As DataPoint)
        MyBase.InsertItem(index, item)
        Redraw(Owner.Chart)
    End Sub

    Protected Overrides Sub ClearItems()
        MyBase.ClearItems()
        Redraw(Owner.Chart)
    End Sub

    ''' <summary>
    ''' Adds a point in order; its Y values are numbers or numeric text. The X value, a label, is not
    ''' drawn.
    ''' </summary>
    Public Function AddXY(ByVal xValue As Object, ByVal ParamArray yValue As Object()) As Integer
        ' The X value is dropped and points are spaced evenly in order, while the library keeps
        ' the X value with the point.
        Add(New DataPoint With {.YValues = yValue.Select(Function(y) Convert.ToDouble(y, CultureInfo.InvariantCulture)).ToArray()})
        Return Count - 1
    End Function
End Class

Public Class DataPoint
    Public Property YValues As Double()
    Public Property BorderWidth As Integer = 1
    Public Property Color As Color = Color.Blue
    Public Property Label As String = ""
    Public Property LabelForeColor As Color = Color.Black
End Class
