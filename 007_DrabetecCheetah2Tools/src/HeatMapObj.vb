Imports System.Drawing
Imports ZedGraph

''' <summary>
''' Efficiency heat map of a fan's operating area, drawn behind the curves of a pressure pane.
''' Each cell is a rectangle in scale units holding the efficiency at its centre. Colours come from
''' the palette bitmap, left to right from the lowest to the highest efficiency, or without one
''' from blue to red. Fan and Speed record what the map was made for, so DrawPane can reuse it.
''' </summary>
<Serializable()>
Public Class HeatMapObj
    Inherits GraphObj

    Public Structure Cell
        Dim X As Double
        Dim Y As Double
        Dim Width As Double
        Dim Height As Double
        Dim Efficiency As Double
    End Structure

    Public Fan As Fan
    Public Speed As Double
    Public Cells As New List(Of Cell)
    Public Palette As Bitmap
    Public MinimumEfficiency As Double
    Public MaximumEfficiency As Double

    Public Sub New(ByVal Fan As Fan, ByVal Speed As Double, ByVal Palette As Bitmap)
        Me.Fan = Fan
        Me.Speed = Speed
        Me.Palette = Palette
        Me.ZOrder = ZOrder.E_BehindCurves
        Me.IsClippedToChartRect = True
    End Sub

    ''' <summary>
    ''' The fraction of the efficiency span picks the colour, clamped to 0..1.
    ''' </summary>
    Public Function CellColor(ByVal Efficiency As Double) As Color
        Dim Fraction As Double = If(MaximumEfficiency > MinimumEfficiency, (Efficiency - MinimumEfficiency) / (MaximumEfficiency - MinimumEfficiency), 1)
        Fraction = Math.Max(0, Math.Min(1, Fraction))
        If Palette IsNot Nothing Then Return Palette.GetPixel(CInt(Fraction * (Palette.Width - 1)), Palette.Height \ 2)
        Return Color.FromArgb(CInt(255 * Fraction), 0, CInt(255 * (1 - Fraction)))
    End Function

    Public Overrides Sub Draw(ByVal g As Graphics, ByVal pane As PaneBase, ByVal scaleFactor As Single)
        Dim Graph As GraphPane = TryCast(pane, GraphPane)
        If Graph Is Nothing Then Return
        For Each c As Cell In Cells
            Dim x1 As Single = Graph.XAxis.Scale.Transform(c.X)
            Dim x2 As Single = Graph.XAxis.Scale.Transform(c.X + c.Width)
            Dim y1 As Single = Graph.YAxis.Scale.Transform(c.Y)
            Dim y2 As Single = Graph.YAxis.Scale.Transform(c.Y + c.Height)
            Using Brush As New SolidBrush(CellColor(c.Efficiency))
                g.FillRectangle(Brush, Math.Min(x1, x2), Math.Min(y1, y2), Math.Abs(x2 - x1) + 1, Math.Abs(y2 - y1) + 1)
            End Using
        Next
    End Sub

    Public Overrides Sub GetCoords(ByVal pane As PaneBase, ByVal g As Graphics, ByVal scaleFactor As Single, ByRef shape As String, ByRef coords As String)
        Dim Rect As RectangleF = CType(pane, GraphPane).Chart.Rect
        shape = "rect"
        coords = String.Format("{0:f0},{1:f0},{2:f0},{3:f0}", Rect.Left, Rect.Top, Rect.Right, Rect.Bottom)
    End Sub

End Class
