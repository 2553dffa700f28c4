' Stand-in for the C1.Win.C1Chart 2-D chart (the original control can't be had). It keeps the chart's
' settings and hands the drawing, the zoom and the coordinate maps on to ZedGraph.
Imports ZedGraph

Namespace C1.Win.C1Chart

    ''' <summary>
    ''' Each enum here has only one or two members, far fewer than the library's enums of the same
    ''' names.
    ''' </summary>
    Public Enum SymbolShapeEnum
        None
        Box
    End Enum

    Public Enum LinePatternEnum
        None
        Solid
    End Enum

    Public Enum BorderStyleEnum
        Solid
    End Enum

    Public Enum AttachMethodEnum
        DataIndex
    End Enum

    Public Enum LabelCompassEnum
        East
    End Enum

    Public Enum CoordinateFocusEnum
        YCoord
    End Enum

    Public Enum AlignHorzEnum
        General
    End Enum

    Public Class C1Chart
        Inherits ZedGraphControl

        Private mDirty As Boolean = True
        ' Corners of the zoom rectangle while the left button is dragged.
        Private mDragStart As Point?
        Private mDragEnd As Point

        Public ReadOnly Property ChartGroups As ChartGroupsCollection
        Public ReadOnly Property ChartArea As Area
        Public ReadOnly Property Header As New Title
        Public ReadOnly Property Style As New Style
        Public ReadOnly Property ChartLabels As ChartLabels

        Public Sub New()
            ChartGroups = New ChartGroupsCollection(Me)
            ChartArea = New Area(Me)
            ChartLabels = New ChartLabels(Me)
            IsShowContextMenu = False
            ' ZedGraph draws its own zoom frame through gdi32, which Mono lacks: the drag is done here.
            IsEnableHZoom = False
            IsEnableVZoom = False
            PanModifierKeys = Keys.Shift
            GraphPane.XAxis.Title.IsVisible = False
            GraphPane.YAxis.Title.IsVisible = False
            GraphPane.Legend.IsVisible = False
            GraphPane.XAxis.Scale.MagAuto = False
            GraphPane.YAxis.Scale.MagAuto = False
        End Sub

        ''' <summary>ZedGraph hides Control.MouseUp behind an event of its own; this one is raised on every release.</summary>
        Public Shadows Custom Event MouseUp As MouseEventHandler
            AddHandler(ByVal value As MouseEventHandler)
                AddHandler DirectCast(Me, Control).MouseUp, value
            End AddHandler
            RemoveHandler(ByVal value As MouseEventHandler)
                RemoveHandler DirectCast(Me, Control).MouseUp, value
            End RemoveHandler
            RaiseEvent(ByVal sender As Object, ByVal e As MouseEventArgs)
            End RaiseEvent
        End Event

        ''' <summary>Brings back the full view after a zoom or a move.</summary>
        Public Sub Reset()
            GraphPane.ZoomStack.Clear()
            For Each s As Scale In {GraphPane.XAxis.Scale, GraphPane.YAxis.Scale}
                s.MinAuto = True
                s.MaxAuto = True
            Next
            Touch()
        End Sub

        ''' <summary>Puts the chart's picture on the clipboard.</summary>
        Public Sub SaveImage(ByVal format As Imaging.ImageFormat)
            Clipboard.SetImage(MasterPane.GetImage())
        End Sub

        Friend Sub Touch()
            mDirty = True
            Invalidate()
        End Sub

        ''' <summary>Rebuilds ZedGraph's curves and labels from the series, when something changed.</summary>
        Friend Sub Sync()
            If Not mDirty Then Return
            mDirty = False
            Dim pane As GraphPane = GraphPane
            pane.CurveList.Clear()
            For Each series As ChartDataSeries In ChartGroups(0).ChartData.SeriesList
                Dim shape As SymbolType = If(series.SymbolStyle.Shape = SymbolShapeEnum.Box, SymbolType.Square, SymbolType.None)
                Dim curve As LineItem = pane.AddCurve(series.Label, series.X.Values, series.Y.Values, series.LineStyle.Color, shape)
                curve.Line.IsVisible = series.LineStyle.Pattern = LinePatternEnum.Solid
                curve.Symbol.Fill = New Fill(series.SymbolStyle.Color)
                curve.Symbol.Size = 3 * series.SymbolStyle.Size
            Next
            pane.YAxis.Scale.IsReverse = ChartArea.AxisY.Reversed
            pane.Chart.Fill = New Fill(ChartArea.PlotArea.BackColor)
            pane.AxisChange()

            pane.GraphObjList.Clear()
            Dim dxPerPixel As Double = 0
            If pane.Chart.Rect.Width > 0 Then dxPerPixel = (pane.XAxis.Scale.Max - pane.XAxis.Scale.Min) / pane.Chart.Rect.Width
            Dim seriesList As ChartDataSeriesCollection = ChartGroups(0).ChartData.SeriesList
            For Each label As Label In ChartLabels.LabelsCollection
                If Not label.Visible OrElse label.AttachMethodData.SeriesIndex >= seriesList.Count Then Continue For
                Dim series As ChartDataSeries = seriesList(label.AttachMethodData.SeriesIndex)
                Dim i As Integer = label.AttachMethodData.PointIndex
                If i < 0 OrElse i >= series.X.Values.Length Then Continue For
                Dim text As New TextObj(label.Text.Replace(vbCr, ""), series.X.Values(i) + label.Offset * dxPerPixel, series.Y.Values(i), CoordType.AxisXYScale, AlignH.Left, AlignV.Center)
                text.FontSpec.Size = 9
                text.FontSpec.Fill = New Fill(ChartLabels.DefaultLabelStyle.BackColor)
                pane.GraphObjList.Add(text)
            Next
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Sync()
            GraphPane.Title.Text = Header.Text
            MyBase.OnPaint(e)
            If mDragStart.HasValue Then
                Using pen As New Pen(Color.Gray) With {.DashStyle = Drawing2D.DashStyle.Dash}
                    Dim a As Point = mDragStart.Value
                    e.Graphics.DrawRectangle(pen, Math.Min(a.X, mDragEnd.X), Math.Min(a.Y, mDragEnd.Y), Math.Abs(a.X - mDragEnd.X), Math.Abs(a.Y - mDragEnd.Y))
                End Using
            End If
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button = MouseButtons.Left AndAlso ModifierKeys = Keys.None AndAlso GraphPane.Chart.Rect.Contains(e.Location) Then
                mDragStart = e.Location
                mDragEnd = e.Location
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If mDragStart.HasValue Then
                mDragEnd = e.Location
                Invalidate()
            End If
        End Sub

        ''' <summary>A left-button drag zooms to the dragged rectangle.</summary>
        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            If mDragStart.HasValue Then
                Dim a As Point = mDragStart.Value
                mDragStart = Nothing
                If Math.Abs(e.X - a.X) > 3 AndAlso Math.Abs(e.Y - a.Y) > 3 Then
                    Dim x1, y1, x2, y2 As Double
                    GraphPane.ZoomStack.Push(GraphPane, ZoomState.StateType.Zoom)
                    GraphPane.ReverseTransform(a, x1, y1)
                    GraphPane.ReverseTransform(e.Location, x2, y2)
                    GraphPane.XAxis.Scale.Min = Math.Min(x1, x2)
                    GraphPane.XAxis.Scale.Max = Math.Max(x1, x2)
                    GraphPane.YAxis.Scale.Min = Math.Min(y1, y2)
                    GraphPane.YAxis.Scale.Max = Math.Max(y1, y2)
                    GraphPane.AxisChange()
                End If
                Invalidate()
            End If
            MyBase.OnMouseUp(e)
        End Sub
    End Class

    Public Class ChartGroupsCollection
        Public ReadOnly Property Group0 As ChartGroup

        Friend Sub New(ByVal chart As C1Chart)
            Group0 = New ChartGroup(chart)
        End Sub

        ''' <summary>
        ''' Any index gives Group0 in this stub. C1Chart instead keeps a second chart group at index
        ''' 1, so ChartGroups(1) here reads and changes the first group's data.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As ChartGroup
            Get
                Return Group0
            End Get
        End Property
    End Class

    Public Class ChartGroup
        Private ReadOnly mChart As C1Chart

        Public ReadOnly Property ChartData As New ChartData

        Friend Sub New(ByVal chart As C1Chart)
            mChart = chart
            ChartData.SeriesList.Chart = chart
        End Sub

        ''' <summary>Maps a mouse position to data X and Y.</summary>
        Public Sub CoordToDataCoord(ByVal x As Integer, ByVal y As Integer, ByRef dataX As Double, ByRef dataY As Double)
            mChart.Sync()
            mChart.GraphPane.ReverseTransform(New PointF(x, y), dataX, dataY)
        End Sub

        ''' <summary>Gives in pointIndex the index of the series-0 point nearest the mouse, -1 when none is near.</summary>
        Public Sub CoordToDataIndex(ByVal x As Integer, ByVal y As Integer, ByVal focus As CoordinateFocusEnum, ByRef seriesIndex As Integer, ByRef pointIndex As Integer, ByRef distance As Integer)
            ' The focus argument is ignored and only the first curve (series 0) is searched within
            ' ZedGraph's nearest-point tolerance, so seriesIndex always comes back 0 and distance
            ' 0. The library's method considers every series and reports the nearest point's
            ' distance in pixels.
            mChart.Sync()
            seriesIndex = 0
            distance = 0
            pointIndex = -1
            Dim nearest As CurveItem = Nothing
            If mChart.GraphPane.CurveList.Count = 0 OrElse Not mChart.GraphPane.FindNearestPoint(New PointF(x, y), mChart.GraphPane.CurveList(0), nearest, pointIndex) Then pointIndex = -1
        End Sub
    End Class

    Public Class ChartData
        Public ReadOnly Property SeriesList As New ChartDataSeriesCollection
    End Class

    Public Class ChartDataSeriesCollection
        Inherits ObjectModel.Collection(Of ChartDataSeries)

        Friend Chart As C1Chart

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As ChartDataSeries)
            MyBase.InsertItem(index, item)
            item.LineStyle.Chart = Chart
            item.SymbolStyle.Chart = Chart
            Chart.Touch()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Chart.Touch()
        End Sub
    End Class

    Public Class ChartDataSeries
        Public Property Label As String
        Public ReadOnly Property LineStyle As New ChartLineStyle
        Public ReadOnly Property SymbolStyle As New ChartSymbolStyle
        Public ReadOnly Property X As New ChartDataArray
        Public ReadOnly Property Y As New ChartDataArray
    End Class

    Public Class ChartDataArray
        Friend Values As Double() = {}

        Public Sub CopyDataIn(ByVal data As Double())
            Values = CType(data.Clone(), Double())
        End Sub
    End Class

    ''' <summary>Line settings; a change redraws the chart that shows them.</summary>
    Public Class ChartLineStyle
        Private mColor As Color = Color.Black
        Private mPattern As LinePatternEnum = LinePatternEnum.Solid
        Friend Chart As C1Chart

        Public Property Visible As Boolean

        Public Property Color As Color
            Get
                Return mColor
            End Get
            Set(ByVal value As Color)
                mColor = value
                If Chart IsNot Nothing Then Chart.Touch()
            End Set
        End Property

        Public Property Pattern As LinePatternEnum
            Get
                Return mPattern
            End Get
            Set(ByVal value As LinePatternEnum)
                mPattern = value
                If Chart IsNot Nothing Then Chart.Touch()
            End Set
        End Property
    End Class

    Public Class ChartSymbolStyle
        Private mShape As SymbolShapeEnum = SymbolShapeEnum.Box
        Private mColor As Color = Color.Black
        Private mSize As Integer = 1
        Friend Chart As C1Chart

        Public Property Shape As SymbolShapeEnum
            Get
                Return mShape
            End Get
            Set(ByVal value As SymbolShapeEnum)
                mShape = value
                If Chart IsNot Nothing Then Chart.Touch()
            End Set
        End Property

        Public Property Color As Color
            Get
                Return mColor
            End Get
            Set(ByVal value As Color)
                mColor = value
                If Chart IsNot Nothing Then Chart.Touch()
            End Set
        End Property

        Public Property Size As Integer
            Get
                Return mSize
            End Get
            Set(ByVal value As Integer)
                mSize = value
                If Chart IsNot Nothing Then Chart.Touch()
            End Set
        End Property
    End Class

    Public Class Area
        Public ReadOnly Property AxisX As Axis
        Public ReadOnly Property AxisY As Axis
        Public ReadOnly Property PlotArea As New PlotArea

        Friend Sub New(ByVal chart As C1Chart)
            AxisX = New Axis(chart, True)
            AxisY = New Axis(chart, False)
        End Sub
    End Class

    Public Class PlotArea
        Public Property BackColor As Color = Color.White
    End Class

    Public Class Axis
        Private ReadOnly mChart As C1Chart
        Private ReadOnly mIsX As Boolean

        ''' <summary>
        ''' AnnotationRotation, GridMajor, GridMinor, Thickness and Font are kept but never read
        ''' when drawing, while C1Chart applies them to its axes. Of these axis settings, only
        ''' Reversed reaches ZedGraph, and only for the Y axis, in Sync.
        ''' </summary>
        Public Property AnnotationRotation As Integer
        Public ReadOnly Property GridMajor As New ChartLineStyle
        Public ReadOnly Property GridMinor As New ChartLineStyle
        Public Property Thickness As Integer
        Public Property Font As Font
        Public Property Reversed As Boolean

        Friend Sub New(ByVal chart As C1Chart, ByVal isX As Boolean)
            mChart = chart
            mIsX = isX
        End Sub

        Private ReadOnly Property Scale As Scale
            Get
                mChart.Sync()
                If mIsX Then Return mChart.GraphPane.XAxis.Scale
                Return mChart.GraphPane.YAxis.Scale
            End Get
        End Property

        ''' <summary>The lower end of the visible range, which follows the zoom.</summary>
        Public ReadOnly Property Min As Double
            Get
                Return Scale.Min
            End Get
        End Property

        Public ReadOnly Property Max As Double
            Get
                Return Scale.Max
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Border and Style (including Header.Style) only store their settings, and no drawing code
    ''' reads them. C1Chart uses them for the look of the control and its title.
    ''' </summary>
    Public Class Border
        Public Property BorderStyle As BorderStyleEnum
        Public Property Thickness As Integer
    End Class

    Public Class Style
        Public ReadOnly Property Border As New Border
        Public Property BackColor As Color
        Public Property HorizontalAlignment As AlignHorzEnum
        Public Property Font As Font
    End Class

    Public Class Title
        Public Property Text As String = ""
        Public ReadOnly Property Style As New Style
    End Class

    Public Class ChartLabels
        Public ReadOnly Property DefaultLabelStyle As New Style
        Public ReadOnly Property LabelsCollection As LabelsCollection

        Friend Sub New(ByVal chart As C1Chart)
            LabelsCollection = New LabelsCollection(chart)
        End Sub
    End Class

    Public Class LabelsCollection
        Inherits ObjectModel.Collection(Of Label)

        Private ReadOnly mChart As C1Chart

        Friend Sub New(ByVal chart As C1Chart)
            mChart = chart
        End Sub

        Public Function AddNewLabel() As Label
            AddNewLabel = New Label
            Add(AddNewLabel)
        End Function

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Label)
            MyBase.InsertItem(index, item)
            mChart.Touch()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            mChart.Touch()
        End Sub
    End Class

    Public Class AttachMethodData
        Public Property GroupIndex As Integer
        Public Property SeriesIndex As Integer
        Public Property PointIndex As Integer
    End Class

    ''' <summary>Text drawn beside the data point it is attached to.</summary>
    Public Class Label
        Public Property Text As String = ""
        ''' <summary>
        ''' AttachMethod, Connected and Compass are never read. Sync always puts the text to the
        ''' right of its point, Offset pixels away, with no connecting line. C1Chart uses these
        ''' settings to place the label and draw its connector.
        ''' </summary>
        Public Property AttachMethod As AttachMethodEnum
        Public ReadOnly Property AttachMethodData As New AttachMethodData
        Public Property Connected As Boolean
        Public Property Offset As Integer
        Public Property Compass As LabelCompassEnum
        Public Property Visible As Boolean
    End Class

End Namespace
