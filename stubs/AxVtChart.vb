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
        ''' <summary>
        ''' OcxState is only stored in this stub and never read, whereas the real AxHost-based chart
        ''' applies that saved state to the ActiveX control when the control is created.
        ''' </summary>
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

        ''' <summary>
        ''' BeginInit and EndInit do nothing in this stub, whereas AxHost uses EndInit to finish
        ''' creating the hosted control.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim values As Array = TryCast(data, Array)
            If values Is Nothing OrElse values.Rank <> 2 OrElse values.GetLength(0) < 2 OrElse values.GetLength(1) < 2 Then Return
            ' The finite (x, y) points of the column pairs (0,1) and (2,3).
            Dim series As New List(Of List(Of PointF))
            For p = 0 To Math.Min(values.GetLength(1) \ 2, 2) - 1
                Dim serie As New List(Of PointF)
                For r = 0 To values.GetLength(0) - 1
                    Dim x As Single = CSng(values.GetValue(r, 2 * p)), y As Single = CSng(values.GetValue(r, 2 * p + 1))
                    If Single.IsNaN(x) OrElse Single.IsNaN(y) OrElse Single.IsInfinity(x) OrElse Single.IsInfinity(y) Then Continue For
                    serie.Add(New PointF(x, y))
                Next
                series.Add(serie)
            Next
            Dim todos As List(Of PointF) = series.SelectMany(Function(serie) serie).ToList
            If todos.Count = 0 Then Return
            Dim minX As Single = todos.Min(Function(q) q.X), maxX As Single = todos.Max(Function(q) q.X)
            Dim minY As Single = todos.Min(Function(q) q.Y), maxY As Single = todos.Max(Function(q) q.Y)
            If maxX = minX Then maxX = minX + 1
            If maxY = minY Then maxY = minY + 1
            Dim area As New Rectangle(8, 8, Math.Max(1, Width - 16), Math.Max(1, Height - 16))
            e.Graphics.DrawRectangle(Pens.Gray, area)
            Dim colors() As Color = {Color.Blue, Color.Red}
            For p = 0 To series.Count - 1
                If series(p).Count < 2 Then Continue For
                Dim points() As PointF = series(p).Select(Function(q) New PointF(area.Left + (q.X - minX) / (maxX - minX) * area.Width, area.Bottom - (q.Y - minY) / (maxY - minY) * area.Height)).ToArray
                Using pen As New Pen(colors(p), 2)
                    e.Graphics.DrawLines(pen, points)
                End Using
            Next
        End Sub

    End Class

End Namespace
