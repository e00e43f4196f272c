'----------------------------------------------------------------------------------------------
' Stand-in for the chart control of System.Windows.Forms.DataVisualization (.NET Framework),
' whose Mono build throws NotImplementedException in Chart.BeginInit, ChartAreas.Add,
' Series.Add and SaveImage. Same namespace and names, only the members the suite calls.
' A chart holds its areas, legends and series with their points; it draws the series as lines
' (or markers for Point series) into the control and, with SaveImage, into a picture file.
'----------------------------------------------------------------------------------------------
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Windows.Forms

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Point = 0
        Line = 3
        Spline = 4
    End Enum

    Public Enum ChartDashStyle
        NotSet = 0
        Dash = 1
        DashDot = 2
        DashDotDot = 3
        Dot = 4
        Solid = 5
    End Enum

    Public Enum MarkerStyle
        None = 0
        Square = 1
        Circle = 2
    End Enum

    Public Enum ChartImageFormat
        Jpeg = 0
        Png = 1
        Bmp = 2
    End Enum

    ''' <summary>Items found by position or by Name, as the chart's collections are.</summary>
    Public Class NamedCollection(Of T As NamedElement)
        Inherits Collection(Of T)
        Default Public Overloads ReadOnly Property Item(ByVal Name As String) As T
            Get
                For Each e As T In Me
                    If e.Name = Name Then Return e
                Next
                Throw New ArgumentException("Chart element '" & Name & "' not found.")
            End Get
        End Property
    End Class

    Public MustInherit Class NamedElement
        Public Property Name As String = ""
    End Class

    Public Class Grid
        Public Property Enabled As Boolean = True
    End Class

    Public Class Axis
        Public Property Minimum As Double = Double.NaN
        Public Property Maximum As Double = Double.NaN
        Public Property Interval As Double = 0
        Public Property Title As String = ""
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property MinorGrid As New Grid With {.Enabled = False}
    End Class

    ''' <summary>
    ''' IsUserSelectionEnabled is only stored here, so this stub gives no mouse selection, unlike
    ''' the library, where it lets the user select a range along that axis.
    ''' </summary>
    Public Class Cursor
        Public Property IsUserSelectionEnabled As Boolean
    End Class

    Public Class ChartArea
        Inherits NamedElement
        Public Sub New()
        End Sub
        Public Sub New(ByVal Name As String)
            Me.Name = Name
        End Sub
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public ReadOnly Property CursorX As New Cursor
        Public ReadOnly Property CursorY As New Cursor
    End Class

    Public Class Legend
        Inherits NamedElement
        Public Sub New()
        End Sub
        Public Sub New(ByVal Name As String)
            Me.Name = Name
        End Sub
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()
        Public Property Label As String = ""
        Public Property LabelBorderColor As Color = Color.Empty
        Public Property LabelBackColor As Color = Color.Empty
        Public Sub New(ByVal x As Double, ByVal y As Double)
            XValue = x : YValues = New Double() {y}
        End Sub
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)
        Public Sub DataBindXY(ByVal xValue As IEnumerable, ByVal yValues As IEnumerable)
            Clear()
            Dim xs As New List(Of Double), ys As New List(Of Double)
            For Each v As Object In xValue : xs.Add(Convert.ToDouble(v)) : Next
            For Each v As Object In yValues : ys.Add(Convert.ToDouble(v)) : Next
            For i As Integer = 0 To Math.Min(xs.Count, ys.Count) - 1
                Add(New DataPoint(xs(i), ys(i)))
            Next
        End Sub
        Public Function AddXY(ByVal xValue As Object, ByVal yValue As Object) As Integer
            Add(New DataPoint(Convert.ToDouble(xValue), Convert.ToDouble(yValue)))
            Return Count - 1
        End Function
    End Class

    Public Class Series
        Inherits NamedElement
        Public Sub New()
        End Sub
        Public Sub New(ByVal Name As String)
            Me.Name = Name
        End Sub
        Public Property ChartArea As String = ""
        Public Property Legend As String = ""
        Public Property ChartType As SeriesChartType = SeriesChartType.Line
        Public Property BorderWidth As Integer = 1
        Public Property BorderDashStyle As ChartDashStyle = ChartDashStyle.Solid
        Public Property Color As Color = Color.Empty
        Public Property LegendText As String = ""
        Public Property IsVisibleInLegend As Boolean = True
        Public Property MarkerStyle As MarkerStyle = MarkerStyle.None
        Public Property MarkerSize As Integer = 5
        Public Property Label As String = ""
        Public Property LabelBorderColor As Color = Color.Empty
        Public Property LabelBackColor As Color = Color.Empty
        Public ReadOnly Property Points As New DataPointCollection
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As New NamedCollection(Of ChartArea)
        Public ReadOnly Property Legends As New NamedCollection(Of Legend)
        Public ReadOnly Property Series As New NamedCollection(Of Series)

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Public Sub SaveImage(ByVal imageFileName As String, ByVal format As ChartImageFormat)
            Using b As New Bitmap(Math.Max(Width, 100), Math.Max(Height, 100))
                Using g As Graphics = Graphics.FromImage(b)
                    Zeichnen(g, New Rectangle(0, 0, b.Width, b.Height))
                End Using
                b.Save(imageFileName, If(format = ChartImageFormat.Jpeg, ImageFormat.Jpeg, If(format = ChartImageFormat.Bmp, ImageFormat.Bmp, ImageFormat.Png)))
            End Using
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Zeichnen(e.Graphics, ClientRectangle)
        End Sub

        '---- Achsen aus den gesetzten Grenzen oder aus den Punkten, dann jede Serie als Linie/Punkte
        Private Sub Zeichnen(ByVal g As Graphics, ByVal r As Rectangle)
            ' This stub draws only a frame and the series: legends, grid lines, axis titles and
            ' point labels are kept but never drawn. Every series lands in the first chart area
            ' whatever its ChartArea says. Automatic bounds are the bare data extremes, whereas
            ' the library draws all of these and picks rounded axis bounds.
            g.Clear(Color.White)
            Dim xmin As Double = Double.MaxValue, xmax As Double = Double.MinValue, ymin As Double = Double.MaxValue, ymax As Double = Double.MinValue
            For Each s As Series In Series
                For Each p As DataPoint In s.Points
                    If Math.Abs(p.YValues(0)) < 1.0E+30 And Math.Abs(p.XValue) < 1.0E+30 Then
                        xmin = Math.Min(xmin, p.XValue) : xmax = Math.Max(xmax, p.XValue)
                        ymin = Math.Min(ymin, p.YValues(0)) : ymax = Math.Max(ymax, p.YValues(0))
                    End If
                Next
            Next
            If ChartAreas.Count > 0 Then
                If Not Double.IsNaN(ChartAreas(0).AxisX.Minimum) Then xmin = ChartAreas(0).AxisX.Minimum
                If Not Double.IsNaN(ChartAreas(0).AxisX.Maximum) Then xmax = ChartAreas(0).AxisX.Maximum
                If Not Double.IsNaN(ChartAreas(0).AxisY.Minimum) Then ymin = ChartAreas(0).AxisY.Minimum
                If Not Double.IsNaN(ChartAreas(0).AxisY.Maximum) Then ymax = ChartAreas(0).AxisY.Maximum
            End If
            Dim f As New Rectangle(r.Left + 40, r.Top + 10, Math.Max(r.Width - 50, 10), Math.Max(r.Height - 40, 10))
            g.DrawRectangle(Pens.Black, f)
            If xmax <= xmin Or ymax <= ymin Then Exit Sub
            Dim Punkt As Func(Of DataPoint, PointF) = Function(p) New PointF(CSng(f.Left + (p.XValue - xmin) / (xmax - xmin) * f.Width), CSng(f.Bottom - (p.YValues(0) - ymin) / (ymax - ymin) * f.Height))
            For Each s As Series In Series
                Dim pts As New List(Of PointF)
                For Each p As DataPoint In s.Points
                    If Math.Abs(p.YValues(0)) < 1.0E+30 And Math.Abs(p.XValue) < 1.0E+30 Then pts.Add(Punkt(p))
                Next
                ' An empty Color gives blue for every series here, where the library takes the
                ' next palette colour for each series.
                Using pen As New Pen(If(s.Color.IsEmpty, Color.Blue, s.Color), s.BorderWidth)
                    ' Dot and DashDotDot stay solid here, unlike the library.
                    If s.BorderDashStyle = ChartDashStyle.Dash Then pen.DashStyle = DashStyle.Dash
                    If s.BorderDashStyle = ChartDashStyle.DashDot Then pen.DashStyle = DashStyle.DashDot
                    ' Spline series are joined by straight segments here, where the library draws
                    ' a smooth curve.
                    If s.ChartType <> SeriesChartType.Point And pts.Count > 1 Then g.DrawLines(pen, pts.ToArray())
                    If s.ChartType = SeriesChartType.Point Or s.MarkerStyle <> MarkerStyle.None Then
                        For Each q As PointF In pts
                            ' Every marker style, Square included, is drawn as a circle here.
                            g.DrawEllipse(pen, q.X - s.MarkerSize / 2.0F, q.Y - s.MarkerSize / 2.0F, s.MarkerSize, s.MarkerSize)
                        Next
                    End If
                End Using
            Next
        End Sub

    End Class

End Namespace
