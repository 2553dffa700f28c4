' Stand-in for the C1.Win.C1Chart3D contour chart (the original control can't be had). It paints a
' Chart3DDataSetGrid as a coloured map: the first index along X, the second along Y, colour by value.
Namespace C1.Win.C1ChartBase
    Public Enum CompassEnum
        East
    End Enum
End Namespace

Namespace C1.Win.C1Chart3D

    Public Enum BorderStyleEnum
        Solid
    End Enum

    Public Enum AttachMethodEnum
        DataIndex
    End Enum

    Public Enum LabelCompassEnum
        East
    End Enum

    Public Enum AlignHorzEnum
        Far
    End Enum

    Public Class Chart3DDataSetGrid
        Friend ReadOnly X0, Y0, DX, DY As Double
        Friend ReadOnly Values As Double(,)

        Public Sub New(ByVal x0 As Double, ByVal y0 As Double, ByVal dx As Double, ByVal dy As Double, ByVal values As Double(,))
            Me.X0 = x0
            Me.Y0 = y0
            Me.DX = dx
            Me.DY = dy
            Me.Values = values
        End Sub
    End Class

    ''' <summary>
    ''' Paints group 0's grid as a flat coloured map with a header, axis values and a colour bar, in
    ''' place of the library's three-dimensional chart. Only the first group's data is ever drawn.
    ''' </summary>
    Public Class C1Chart3D
        Inherits Control

        Private Const PlotMargin As Integer = 50

        Public ReadOnly Property ChartGroups As New List(Of Chart3DGroup)
        Public ReadOnly Property ChartLabels As Chart3DLabels
        Public ReadOnly Property Header As New Title

        Public Sub New()
            ChartGroups.Add(New Chart3DGroup(Me))
            ChartLabels = New Chart3DLabels(Me)
            DoubleBuffered = True
            ResizeRedraw = True
            BackColor = Color.White
        End Sub

        ''' <summary>Puts the chart's picture on the clipboard, which owns it from then on: Mono reads it only when it is pasted.</summary>
        Public Sub SaveImage(ByVal format As Imaging.ImageFormat)
            Dim bmp As New Bitmap(Math.Max(Width, 1), Math.Max(Height, 1))
            DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))
            Clipboard.SetImage(bmp)
        End Sub

        Friend ReadOnly Property Grid As Chart3DDataSetGrid
            Get
                Return ChartGroups(0).ChartData.Set
            End Get
        End Property

        ''' <summary>The plot area, leaving room for the header, the axes and the colour bar.</summary>
        Friend ReadOnly Property PlotRect As Rectangle
            Get
                Return New Rectangle(PlotMargin + 20, 30, Math.Max(1, Width - 2 * PlotMargin - 80), Math.Max(1, Height - 30 - PlotMargin))
            End Get
        End Property

        ''' <summary>Data X range and Y range covered by the cells, each cell centred on its grid point.</summary>
        Friend Sub Range(ByRef xMin As Double, ByRef xMax As Double, ByRef yMin As Double, ByRef yMax As Double)
            Dim g As Chart3DDataSetGrid = Grid
            xMin = g.X0 - g.DX / 2
            xMax = g.X0 + (g.Values.GetLength(0) - 0.5) * g.DX
            yMin = g.Y0 - g.DY / 2
            yMax = g.Y0 + (g.Values.GetLength(1) - 0.5) * g.DY
        End Sub

        Private Function ValueColor(ByVal v As Double, ByVal low As Double, ByVal high As Double) As Color
            Dim f As Double = If(high > low, (v - low) / (high - low), 0)
            Dim hue As Integer = CInt(240 * (1 - f))
            ' From blue (low) through green and yellow to red (high).
            Dim h As Double = hue / 60.0
            Dim c As Integer = CInt(255 * (1 - Math.Abs(h Mod 2 - 1)))
            Select Case CInt(Math.Floor(h))
                Case 0 : Return Color.FromArgb(255, c, 0)
                Case 1 : Return Color.FromArgb(c, 255, 0)
                Case 2 : Return Color.FromArgb(0, 255, c)
                Case Else : Return Color.FromArgb(0, c, 255)
            End Select
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim gr As Graphics = e.Graphics
            Using headerFont As New Font(Font.FontFamily, 10, FontStyle.Bold)
                gr.DrawString(Header.Text, headerFont, Brushes.Black, New RectangleF(0, 5, Width, 20), New StringFormat With {.Alignment = StringAlignment.Center})
            End Using
            Dim g As Chart3DDataSetGrid = Grid
            If g Is Nothing OrElse g.Values Is Nothing OrElse g.Values.Length = 0 Then Return
            Dim nx As Integer = g.Values.GetLength(0), ny As Integer = g.Values.GetLength(1)
            Dim low As Double = Double.MaxValue, high As Double = Double.MinValue
            For Each v As Double In g.Values
                low = Math.Min(low, v)
                high = Math.Max(high, v)
            Next
            Dim r As Rectangle = PlotRect
            Dim cw As Single = CSng(r.Width / nx), ch As Single = CSng(r.Height / ny)
            For i As Integer = 0 To nx - 1
                For j As Integer = 0 To ny - 1
                    Using b As New SolidBrush(ValueColor(g.Values(i, j), low, high))
                        gr.FillRectangle(b, r.Left + i * cw, r.Bottom - (j + 1) * ch, cw + 1, ch + 1)
                    End Using
                Next
            Next
            gr.DrawRectangle(Pens.Black, r)
            Dim xMin, xMax, yMin, yMax As Double
            Range(xMin, xMax, yMin, yMax)
            For k As Integer = 0 To 4
                Dim xv As Double = xMin + k * (xMax - xMin) / 4, yv As Double = yMin + k * (yMax - yMin) / 4
                gr.DrawString(Format(xv, "0.##"), Font, Brushes.Black, r.Left + k * r.Width \ 4 - 20, r.Bottom + 4)
                gr.DrawString(Format(yv, "0.####"), Font, Brushes.Black, 2, r.Bottom - k * r.Height \ 4 - 7)
            Next
            ' Colour bar with the value range.
            Dim bar As New Rectangle(r.Right + 15, r.Top, 15, r.Height)
            For p As Integer = 0 To bar.Height - 1
                Using pen As New Pen(ValueColor(high - p * (high - low) / bar.Height, low, high))
                    gr.DrawLine(pen, bar.Left, bar.Top + p, bar.Right, bar.Top + p)
                End Using
            Next
            gr.DrawString(Format(high, "0.##"), Font, Brushes.Black, bar.Right + 2, bar.Top)
            gr.DrawString(Format(low, "0.##"), Font, Brushes.Black, bar.Right + 2, bar.Bottom - 14)
            For Each label As Chart3DLabel In ChartLabels.LabelsCollection
                Dim i As Integer = label.AttachMethodData.Column, j As Integer = label.AttachMethodData.Row
                If Not label.Visible OrElse i < 0 OrElse j < 0 OrElse i >= nx OrElse j >= ny Then Continue For
                Dim pt As New PointF(r.Left + (i + 0.5F) * cw, r.Bottom - (j + 0.5F) * ch)
                Dim size As SizeF = gr.MeasureString(label.Text, Font)
                Dim box As New RectangleF(pt.X + label.Offset, pt.Y - size.Height / 2, size.Width + 4, size.Height)
                If box.Right > Width Then box.X = pt.X - label.Offset - size.Width
                Using b As New SolidBrush(ChartLabels.DefaultStyle.BackColor)
                    gr.FillRectangle(b, box)
                End Using
                gr.DrawRectangle(Pens.Black, box.X, box.Y, box.Width, box.Height)
                gr.DrawLine(Pens.Black, pt, New PointF(If(box.X > pt.X, box.X, box.Right), pt.Y))
                gr.DrawString(label.Text, Font, Brushes.Black, box.X + 2, box.Y)
            Next
        End Sub
    End Class

    Public Class Chart3DGroup
        Public ReadOnly Property ChartData As Chart3DData

        Friend Sub New(ByVal chart As C1Chart3D)
            ChartData = New Chart3DData(chart)
        End Sub
    End Class

    Public Class Chart3DData
        Private ReadOnly mChart As C1Chart3D
        Private mSet As Chart3DDataSetGrid

        Friend Sub New(ByVal chart As C1Chart3D)
            mChart = chart
        End Sub

        Public Property [Set] As Chart3DDataSetGrid
            Get
                Return mSet
            End Get
            Set(ByVal value As Chart3DDataSetGrid)
                mSet = value
                mChart.Invalidate()
            End Set
        End Property

        ''' <summary>The time, the frequency and the grid value under the mouse; the value is 0 outside the grid.</summary>
        Public Sub CoordToDataCoord(ByVal x As Integer, ByVal y As Integer, ByRef dataX As Double, ByRef dataY As Double, ByRef dataZ As Double)
            dataX = 0 : dataY = 0 : dataZ = 0
            If mSet Is Nothing Then Return
            Dim xMin, xMax, yMin, yMax As Double
            mChart.Range(xMin, xMax, yMin, yMax)
            Dim r As Rectangle = mChart.PlotRect
            dataX = xMin + (x - r.Left) * (xMax - xMin) / r.Width
            dataY = yMin + (r.Bottom - y) * (yMax - yMin) / r.Height
            Dim i, j As Integer
            CoordToDataIndex(x, y, i, j)
            If i >= 0 Then dataZ = mSet.Values(i, j)
        End Sub

        ''' <summary>The cell's column (first index) and row (second index) under the mouse, both -1 outside the grid.</summary>
        Public Sub CoordToDataIndex(ByVal x As Integer, ByVal y As Integer, ByRef columnIndex As Integer, ByRef rowIndex As Integer)
            columnIndex = -1 : rowIndex = -1
            Dim r As Rectangle = mChart.PlotRect
            If mSet Is Nothing OrElse Not r.Contains(x, y) Then Return
            columnIndex = Math.Min(mSet.Values.GetLength(0) - 1, (x - r.Left) * mSet.Values.GetLength(0) \ r.Width)
            rowIndex = Math.Min(mSet.Values.GetLength(1) - 1, (r.Bottom - 1 - y) * mSet.Values.GetLength(1) \ r.Height)
        End Sub
    End Class

    Public Class Border
        Public Property BorderStyle As BorderStyleEnum
        Public Property Thickness As Integer
    End Class

    ''' <summary>
    ''' Border and HorizontalAlignment are never read by the drawing. Only BackColor is used, and
    ''' only from ChartLabels.DefaultStyle, whereas the library applies these settings.
    ''' </summary>
    Public Class Style
        Public ReadOnly Property Border As New Border
        Public Property BackColor As Color = Color.LightYellow
        Public Property HorizontalAlignment As AlignHorzEnum
    End Class

    Public Class Title
        Private mText As String = ""
        Friend Chart As C1Chart3D

        Public Property Text As String
            Get
                Return mText
            End Get
            Set(ByVal value As String)
                mText = value
                If Chart IsNot Nothing Then Chart.Invalidate()
            End Set
        End Property
    End Class

    Public Class Chart3DLabels
        Public ReadOnly Property DefaultStyle As New Style
        Public ReadOnly Property LabelsCollection As Chart3DLabelsCollection

        Friend Sub New(ByVal chart As C1Chart3D)
            LabelsCollection = New Chart3DLabelsCollection(chart)
            chart.Header.Chart = chart
        End Sub

        Public Function AddNewLabel() As Chart3DLabel
            AddNewLabel = New Chart3DLabel
            LabelsCollection.Add(AddNewLabel)
        End Function
    End Class

    Public Class Chart3DLabelsCollection
        Inherits ObjectModel.Collection(Of Chart3DLabel)

        Private ReadOnly mChart As C1Chart3D

        Friend Sub New(ByVal chart As C1Chart3D)
            mChart = chart
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Chart3DLabel)
            MyBase.InsertItem(index, item)
            mChart.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            mChart.Invalidate()
        End Sub
    End Class

    Public Class Chart3DAttachMethodData
        Public Property SeriesIndex As Integer
        Public Property Row As Integer
        Public Property Column As Integer
    End Class

    ''' <summary>Text drawn beside the cell it is attached to: Column is the first index, Row the second.</summary>
    Public Class Chart3DLabel
        Public Property Text As String = ""
        ''' <summary>
        ''' AttachMethod, Connected, LabelCompass, Compass and the label's own Style are ignored
        ''' here. OnPaint gives every label the shared DefaultStyle colour, a frame and a line to
        ''' its cell, and places it east of the cell unless the box would pass the control's right
        ''' edge. C1Chart3D uses each of these settings to place and style the label.
        ''' </summary>
        Public Property AttachMethod As AttachMethodEnum
        Public ReadOnly Property AttachMethodData As New Chart3DAttachMethodData
        Public Property Connected As Boolean
        Public Property LabelCompass As LabelCompassEnum
        Public ReadOnly Property Style As New Style
        Public Property Offset As Integer
        Public Property Compass As C1ChartBase.CompassEnum
        Public Property Visible As Boolean
    End Class

End Namespace
