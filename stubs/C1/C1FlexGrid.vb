' Stand-in for the C1.Win.C1FlexGrid grid (the original control can't be had). It keeps the cell
' values itself and shows them in a DataGridView; the first Rows.Fixed rows are header rows.
Namespace C1.Win.C1FlexGrid

    ''' <summary>Keeps the grid's style definition; the view draws with its own styles.</summary>
    Public Class CellStyleCollection
        Private ReadOnly mDefinition As String

        ''' <summary>
        ''' The definition is only stored and never read, so none of its styles reach the view; the
        ''' real collection parses it into cell styles.
        ''' </summary>
        Public Sub New(ByVal definition As String)
            mDefinition = definition
        End Sub
    End Class

    Public Class C1FlexGrid
        Inherits Control
        Implements ISupportInitialize

        Friend ReadOnly View As New DataGridView
        Friend ReadOnly Values As New Dictionary(Of Point, Object)

        ''' <summary>
        ''' Only stored here; the real grid parses this string to set up its columns.
        ''' </summary>
        Public Property ColumnInfo As String
        Public Property Styles As CellStyleCollection
        Public ReadOnly Property Rows As RowCollection
        Public ReadOnly Property Cols As ColumnCollection

        Public Sub New()
            Rows = New RowCollection(Me)
            Cols = New ColumnCollection(Me)
            With View
                .Dock = DockStyle.Fill
                .VirtualMode = True
                .ReadOnly = True
                .AllowUserToAddRows = False
                .ColumnHeadersVisible = False
                .RowHeadersVisible = False
            End With
            AddHandler View.CellValueNeeded, Sub(s, e) e.Value = Item(e.RowIndex, e.ColumnIndex)
            AddHandler View.KeyDown, Sub(s, e) OnKeyDown(e)
            Controls.Add(View)
        End Sub

        Default Public Property Item(ByVal row As Integer, ByVal col As Integer) As Object
            Get
                Dim value As Object = Nothing
                Values.TryGetValue(New Point(col, row), value)
                Return value
            End Get
            Set(ByVal value As Object)
                Values(New Point(col, row)) = value
                View.Invalidate()
            End Set
        End Property

        ''' <summary>The selected cells as tab-separated lines.</summary>
        Public ReadOnly Property Clip As String
            Get
                Dim cells = View.SelectedCells.Cast(Of DataGridViewCell)()
                If Not cells.Any() Then Return ""
                Dim lines As New List(Of String)
                For r As Integer = cells.Min(Function(c) c.RowIndex) To cells.Max(Function(c) c.RowIndex)
                    Dim fields As New List(Of String)
                    For c As Integer = cells.Min(Function(x) x.ColumnIndex) To cells.Max(Function(x) x.ColumnIndex)
                        fields.Add(Convert.ToString(Item(r, c)))
                    Next
                    lines.Add(String.Join(vbTab, fields))
                Next
                Return String.Join(vbCrLf, lines)
            End Get
        End Property

        ''' <summary>Shows the kept rows and columns in the view.</summary>
        Friend Sub Relayout()
            View.RowCount = 0
            View.ColumnCount = Cols.Count
            For c As Integer = 0 To Cols.Count - 1
                View.Columns(c).Width = Math.Max(Cols(c).Width, 5)
                View.Columns(c).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            If Cols.Count = 0 Then Return
            View.RowCount = Rows.Count
            For r As Integer = 0 To Math.Min(Rows.Fixed, Rows.Count) - 1
                View.Rows(r).Frozen = True
                View.Rows(r).DefaultCellStyle.BackColor = SystemColors.Control
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RowCollection
        Private ReadOnly mGrid As C1FlexGrid
        ''' <summary>
        ''' Both start at 0 here, unlike the real grid, which starts with 50 rows and one fixed row.
        ''' </summary>
        Private mCount, mFixed As Integer

        Friend Sub New(ByVal grid As C1FlexGrid)
            mGrid = grid
        End Sub

        Public Property Count As Integer
            Get
                Return mCount
            End Get
            Set(ByVal value As Integer)
                ' Lowering the count leaves the dropped rows' values in Values, so they show again
                ' if the count grows back; the real grid discards the cells of removed rows.
                mCount = value
                mGrid.Relayout()
            End Set
        End Property

        ''' <summary>The number of header rows at the top.</summary>
        Public Property Fixed As Integer
            Get
                Return mFixed
            End Get
            Set(ByVal value As Integer)
                mFixed = value
                mGrid.Relayout()
            End Set
        End Property
    End Class

    Public Class ColumnCollection
        Inherits ObjectModel.Collection(Of Column)

        Private ReadOnly mGrid As C1FlexGrid

        Friend Sub New(ByVal grid As C1FlexGrid)
            mGrid = grid
        End Sub

        ''' <summary>Setting it to 0 removes every column and its values.</summary>
        Public Shadows Property Count As Integer
            Get
                Return MyBase.Count
            End Get
            Set(ByVal value As Integer)
                While MyBase.Count > value
                    RemoveAt(MyBase.Count - 1)
                End While
                While MyBase.Count < value
                    Add()
                End While
                For Each key As Point In mGrid.Values.Keys.Where(Function(p) p.X >= value).ToList()
                    mGrid.Values.Remove(key)
                Next
                mGrid.Relayout()
            End Set
        End Property

        Public Shadows Function Add() As Column
            Add = New Column(mGrid)
            MyBase.Add(Add)
            mGrid.Relayout()
        End Function
    End Class

    Public Class Column
        Private ReadOnly mGrid As C1FlexGrid
        Private mWidth As Integer = 85

        Friend Sub New(ByVal grid As C1FlexGrid)
            mGrid = grid
        End Sub

        Public Property DataType As Type

        Public Property Width As Integer
            Get
                Return mWidth
            End Get
            Set(ByVal value As Integer)
                mWidth = value
                Dim i As Integer = mGrid.Cols.IndexOf(Me)
                If i >= 0 AndAlso i < mGrid.View.ColumnCount Then mGrid.View.Columns(i).Width = Math.Max(value, 5)
            End Set
        End Property
    End Class

End Namespace
