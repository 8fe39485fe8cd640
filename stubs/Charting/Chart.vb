' Stand-in for System.Windows.Forms.DataVisualization.Charting, whose Chart throws in BeginInit
' under Mono. It holds only the members that OESaleAnal calls and hands the drawing to ZedGraph:
' a Line series is drawn as a line over its points' X labels.

Public Enum SeriesChartType
    Pie
    Line
End Enum

Public Class ChartArea
    Public Property Name As String
End Class

Public Class Legend
    Public Property Name As String
End Class

''' <summary>The points of a series: Y is the value, Tag the X label.</summary>
Public Class DataPointCollection
    Inherits PointPairList

    Public Sub AddXY(ByVal xValue As Object, ByVal yValue As Object)
        Add(New PointPair(Count + 1, Val(yValue), CStr(xValue)))
    End Sub
End Class

Public Class Series
    Public Property Name As String
    Public Property ChartArea As String
    Public Property Legend As String
    Public Property ChartType As SeriesChartType
    Public ReadOnly Property Points As New DataPointCollection
End Class

Public Class Chart
    Inherits ZedGraphControl
    Implements System.ComponentModel.ISupportInitialize

    Public ReadOnly Property ChartAreas As New List(Of ChartArea)
    Public ReadOnly Property Legends As New List(Of Legend)
    Public ReadOnly Property Series As New List(Of Series)

    Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        GraphPane.Title.IsVisible = False
        GraphPane.XAxis.Title.IsVisible = False
        GraphPane.YAxis.Title.IsVisible = False
        GraphPane.XAxis.Type = AxisType.Text
    End Sub

    ' The curves are built from the series on each paint, so points added since show up.
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        GraphPane.CurveList.Clear()
        For Each s As Series In Series
            If s.ChartType = SeriesChartType.Line Then
                GraphPane.AddCurve(s.Name, s.Points, Color.RoyalBlue, SymbolType.Circle)
                GraphPane.XAxis.Scale.TextLabels = s.Points.Select(Function(p) CStr(p.Tag)).ToArray()
            End If
        Next
        AxisChange()
        MyBase.OnPaint(e)
    End Sub
End Class
