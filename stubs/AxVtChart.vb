' Stand-in for the chart ActiveX control (AxVtChartLib6.AxVtChart and VtChartLib6.VtChAxisId),
' a renderer that is not rebuilt here. It keeps what the form gives it and plainly draws the
' column pairs (0,1) and (2,3) of ChartData as lines; no axes, legend or more.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace Global.VtChartLib6

    Public Enum VtChAxisId
        VtChAxisIdY = 1
    End Enum

    Public Class ChartDataGrid
        Private ReadOnly labels As New Dictionary(Of String, String)
        Public Property ColumnLabel(ByVal column As Short, ByVal labelIndex As Short) As String
            Get
                Dim label As String = Nothing
                labels.TryGetValue(column & "," & labelIndex, label)
                Return label
            End Get
            Set(ByVal value As String)
                labels(column & "," & labelIndex) = value
            End Set
        End Property
    End Class

    Public Class ChartValueScale
        Public Property Auto As Boolean = True
        Public Property Minimum As Double
        Public Property Maximum As Double
    End Class

    Public Class ChartAxisTitle
        Public Property Text As String
    End Class

    Public Class ChartAxis
        Public ReadOnly Property ValueScale As New ChartValueScale
        Public ReadOnly Property AxisTitle As New ChartAxisTitle
    End Class

    Public Class ChartPlot
        Private ReadOnly axes As New Dictionary(Of VtChAxisId, ChartAxis)
        Public ReadOnly Property Axis(ByVal id As VtChAxisId) As ChartAxis
            Get
                If Not axes.ContainsKey(id) Then axes(id) = New ChartAxis
                Return axes(id)
            End Get
        End Property
    End Class

End Namespace

Namespace Global.AxVtChartLib6

    Public Class AxVtChart
        Inherits Control
        Implements ISupportInitialize

        Private data As Object
        Public Property OcxState As AxHost.State
        Public ReadOnly Property DataGrid As New VtChartLib6.ChartDataGrid
        Public ReadOnly Property Plot As New VtChartLib6.ChartPlot

        Public Sub New()
            DoubleBuffered = True
            BackColor = Color.White
        End Sub

        Public Property ChartData As Object
            Get
                Return data
            End Get
            Set(ByVal value As Object)
                data = value
                Invalidate()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim values As Array = TryCast(data, Array)
            If values Is Nothing OrElse values.Rank <> 2 OrElse values.GetLength(0) < 2 OrElse values.GetLength(1) < 2 Then Return
            Dim pairs As Integer = values.GetLength(1) \ 2
            Dim rows As Integer = values.GetLength(0)
            Dim minX, minY As Double, maxX, maxY As Double
            minX = Double.MaxValue : minY = Double.MaxValue : maxX = Double.MinValue : maxY = Double.MinValue
            For p = 0 To pairs - 1
                For r = 0 To rows - 1
                    Dim x As Double = CDbl(values.GetValue(r, 2 * p)), y As Double = CDbl(values.GetValue(r, 2 * p + 1))
                    If Double.IsNaN(x) OrElse Double.IsNaN(y) OrElse Double.IsInfinity(x) OrElse Double.IsInfinity(y) Then Continue For
                    minX = Math.Min(minX, x) : maxX = Math.Max(maxX, x)
                    minY = Math.Min(minY, y) : maxY = Math.Max(maxY, y)
                Next
            Next
            If minX > maxX Then Return
            If maxX = minX Then maxX = minX + 1
            If maxY = minY Then maxY = minY + 1
            Dim area As New Rectangle(8, 8, Math.Max(1, Width - 16), Math.Max(1, Height - 16))
            e.Graphics.DrawRectangle(Pens.Gray, area)
            Dim colors() As Color = {Color.Blue, Color.Red}
            For p = 0 To Math.Min(pairs, 2) - 1
                Dim points As New List(Of PointF)
                For r = 0 To rows - 1
                    Dim x As Double = CDbl(values.GetValue(r, 2 * p)), y As Double = CDbl(values.GetValue(r, 2 * p + 1))
                    If Double.IsNaN(x) OrElse Double.IsNaN(y) OrElse Double.IsInfinity(x) OrElse Double.IsInfinity(y) Then Continue For
                    points.Add(New PointF(CSng(area.Left + (x - minX) / (maxX - minX) * area.Width), CSng(area.Bottom - (y - minY) / (maxY - minY) * area.Height)))
                Next
                If points.Count > 1 Then
                    Using pen As New Pen(colors(p), 2)
                        e.Graphics.DrawLines(pen, points.ToArray)
                    End Using
                End If
            Next
        End Sub

    End Class

End Namespace
