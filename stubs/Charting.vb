' Stand-in for System.Windows.Forms.DataVisualization.Charting, whose Mono build is a skeleton that
' cannot be created. It holds only the members galvoRio uses and paints each series as a line
' through its points, scaled between the axes' Minimum and Maximum.
Imports System.Collections.ObjectModel

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Line
    End Enum

    Public Enum MarkerStyle
        Circle
    End Enum

    Public Class Chart
        Inherits Control
        Implements Global.System.ComponentModel.ISupportInitialize

        Public ReadOnly Property ChartAreas As New Collection(Of ChartArea)
        Public ReadOnly Property Series As New Collection(Of Series)

        Public Sub New()
            DoubleBuffered = True
            BackColor = Color.White
        End Sub

        Public Sub BeginInit() Implements Global.System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements Global.System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        ''' <summary>
        ''' Points and axes change without telling the chart, so an update repaints it whole.
        ''' </summary>
        Public Shadows Sub Update()
            Invalidate()
            MyBase.Update()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If ChartAreas.Count = 0 Then Return
            Dim area As ChartArea = ChartAreas(0)
            Dim plot As New Rectangle(40, 10, Width - 50, Height - 40)
            e.Graphics.DrawRectangle(Pens.Black, plot)
            e.Graphics.DrawString(area.AxisY.Minimum.ToString(), Font, Brushes.Black, 0, plot.Bottom - Font.Height)
            e.Graphics.DrawString(area.AxisY.Maximum.ToString(), Font, Brushes.Black, 0, plot.Top)
            For Each s As Series In Series
                Dim pts As New List(Of PointF)
                For Each p As DataPoint In s.Points
                    pts.Add(New PointF(CSng(plot.Left + plot.Width * AxisFraction(p.XValue, area.AxisX)),
                                       CSng(plot.Bottom - plot.Height * AxisFraction(p.YValues(0), area.AxisY))))
                Next
                If pts.Count > 1 Then
                    Using pen As New Pen(s.Color, s.BorderWidth)
                        e.Graphics.DrawLines(pen, pts.ToArray())
                    End Using
                End If
                For Each pt As PointF In pts
                    ' Every point gets a fixed green dot here, whatever its MarkerStyle or
                    ' MarkerColor. The real chart draws markers from those properties.
                    e.Graphics.FillEllipse(Brushes.Green, pt.X - 3, pt.Y - 3, 6, 6)
                Next
            Next
        End Sub

        Private Shared Function AxisFraction(value As Double, axis As Axis) As Double
            If axis.Maximum = axis.Minimum Then Return 0
            Return (value - axis.Minimum) / (axis.Maximum - axis.Minimum)
        End Function
    End Class

    Public Class ChartArea
        Public Property Name As String
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisX2 As New Axis
        Public ReadOnly Property AxisY As New Axis
    End Class

    Public Class Axis
        ''' <summary>
        ''' Minimum and Maximum start at 0 here and never scale themselves. The real Axis starts
        ''' them at NaN and fits them to the data.
        ''' </summary>
        Public Property Minimum As Double
        Public Property Maximum As Double
        Public Property Title As String
        Public Property Crossing As Double
        Public Property LineWidth As Integer
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property MinorTickMark As New Grid
        Public ReadOnly Property ScaleView As New AxisScaleView
        Public ReadOnly Property CustomLabels As New Collection(Of CustomLabel)
    End Class

    Public Class Grid
        Public Property Enabled As Boolean
    End Class

    Public Class AxisScaleView
        Public Property SmallScrollSize As Double
    End Class

    Public Class CustomLabel
        Public Property Text As String
    End Class

    Public Class Series
        Public Property Name As String
        Public Property ChartArea As String
        Public Property ChartType As SeriesChartType
        Public Property Color As Color
        Public Property BorderWidth As Integer = 1
        Public Property IsVisibleInLegend As Boolean
        Public ReadOnly Property Points As New Collection(Of DataPoint)
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()
        Public Property Color As Color
        Public Property MarkerColor As Color
        Public Property MarkerStyle As MarkerStyle

        Public Sub New(xValue As Double, yValue As Double)
            Me.XValue = xValue
            YValues = {yValue}
        End Sub

        Public Sub SetValueY(ParamArray yValue As Object())
            YValues = Array.ConvertAll(yValue, Function(v) Convert.ToDouble(v))
        End Sub
    End Class
End Namespace
