' Stand-in for System.Windows.Forms.DataVisualization.Charting (Mono's assembly is empty): only the members Form1 uses; draws one bar per point.
Imports System.Collections
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace Global.System.Windows.Forms.DataVisualization.Charting
    Public Enum ChartValueType
        Auto
        [Double]
        Int32
        [String]
    End Enum

    Public Class Axis
        Public Property Minimum As Double
        ''' <summary>
        ''' Both start at 0 here and are never worked out from the data, whereas the library's Axis
        ''' scales from the data when they are left unset.
        ''' </summary>
        Public Property Maximum As Double
    End Class

    Public Class ChartArea
        Public Property Name As String
        Public ReadOnly Property AxisY As New Axis()
    End Class

    Public Class Legend
        Public Property Name As String
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()
        Public Property AxisLabel As String

        Public Sub New(x As Double, y As Double)
            XValue = x
            YValues = {y}
        End Sub
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)
        Friend Owner As Control

        ' Replaces all points: label from the text of each x value, y from the first y sequence.
        Public Sub DataBindXY(xValue As IEnumerable, ParamArray yValues As IEnumerable())
            Clear()
            Dim ys = yValues(0).GetEnumerator()
            For Each x In xValue
                ys.MoveNext()
                Add(New DataPoint(Count + 1, CDbl(ys.Current)) With {.AxisLabel = CStr(x)})
            Next
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
    End Class

    Public Class Series
        Public Property Name As String
        Public Property ChartArea As String
        Public Property Legend As String
        Public Property LabelAngle As Integer
        Public Property XValueType As ChartValueType
        Public Property YValueType As ChartValueType
        Public ReadOnly Property Points As New DataPointCollection()
    End Class

    Public Class SeriesCollection
        Inherits Collection(Of Series)
        Friend Owner As Control

        Protected Overrides Sub InsertItem(index As Integer, item As Series)
            item.Points.Owner = Owner
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As New Collection(Of ChartArea)()
        Public ReadOnly Property Legends As New Collection(Of Legend)()
        Public ReadOnly Property Series As New SeriesCollection() With {.Owner = Me}

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>
        ''' Draws only the first series of the first area, as bars from each point's first y value;
        ''' the library's Chart draws every series by its chart type, while here legends, label
        ''' angle and value types are stored but never used.
        ''' </summary>
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Series.Count = 0 OrElse ChartAreas.Count = 0 Then Return
            Dim pts = Series(0).Points, ax = ChartAreas(0).AxisY
            Dim w = ClientSize.Width / pts.Count, h = ClientSize.Height - Font.Height - 4
            Using sf As New StringFormat() With {.Alignment = StringAlignment.Center}
                For i = 0 To pts.Count - 1
                    Dim v = Math.Max(ax.Minimum, Math.Min(ax.Maximum, pts(i).YValues(0)))
                    Dim bh = CSng((v - ax.Minimum) / (ax.Maximum - ax.Minimum) * h)
                    e.Graphics.FillRectangle(Brushes.SteelBlue, CSng(i * w + w / 4), h - bh, CSng(w / 2), bh)
                    e.Graphics.DrawString(If(pts(i).AxisLabel, pts(i).XValue.ToString()), Font, Brushes.Black, New RectangleF(CSng(i * w), h + 2, CSng(w), Font.Height), sf)
                Next
            End Using
        End Sub
    End Class
End Namespace
