' Stand-in for Infragistics.Win.UltraWinGrid (the UltraGrid control), which no package registry serves.
' Only the members the program calls, built on the Windows Forms DataGridView: the grid binds to a
' DataTable or DataView, sorts the bound view by the columns whose SortIndicator is set (in the order
' they were set), keeps its own row selection (Selected.Rows, in display order) and keeps its column
' layout when it is bound to another view of the same table.
Imports System.ComponentModel

Namespace Infragistics.Win.UltraWinGrid

    Public Enum SortIndicator
        None
        Ascending
        Descending
    End Enum

    Public Enum ColumnStyle
        [Default]
        CheckBox
    End Enum

    Public Enum SelectType
        [Default]
        None
        Extended
        SingleAutoDrag
    End Enum

    Public Enum AllowAddNew
        No
    End Enum

    Public Enum AllowColMoving
        WithinBand
    End Enum

    Public Enum AllowColSizing
        Free
    End Enum

    Public Enum CellClickAction
        RowSelect
    End Enum

    Public Enum ColumnAutoSizeMode
        AllRowsInBand
    End Enum

    Public Enum HeaderClickAction
        SortMulti
    End Enum

    Public Enum RowSizing
        Fixed
    End Enum

    Public Enum RowConnectorStyle
        None
    End Enum

    Public Enum ScrollBounds
        ScrollToLastItem
    End Enum

    Public Enum ScrollStyle
        Immediate
    End Enum

    Public Enum TabNavigation
        NextControl
    End Enum

    Public Enum ViewStyle
        SingleBand
    End Enum

    Public Class DoubleClickRowEventArgs
        Inherits EventArgs
        Public ReadOnly Property Row As UltraGridRow

        Public Sub New(ByVal row As UltraGridRow)
            Me.Row = row
        End Sub
    End Class

    Public Class AfterSelectChangeEventArgs
        Inherits EventArgs
    End Class

    Public Class BeforeSortChangeEventArgs
        Inherits CancelEventArgs
    End Class

    Public Class UltraGrid
        Inherits DataGridView

        Private _dataSource As Object
        Private _syncing, _userSelecting As Boolean
        Private _dragBox As Rectangle = Rectangle.Empty
        Private ReadOnly _selectedRows As New HashSet(Of DataRow)
        Private ReadOnly _selectionOrder As New List(Of DataRow)

        Public Event DoubleClickRow(ByVal sender As Object, ByVal e As DoubleClickRowEventArgs)
        Public Event AfterSelectChange(ByVal sender As Object, ByVal e As AfterSelectChangeEventArgs)
        Public Event BeforeSortChange(ByVal sender As Object, ByVal e As BeforeSortChangeEventArgs)
        Public Event SelectionDrag(ByVal sender As Object, ByVal e As CancelEventArgs)

        Public ReadOnly Property DisplayLayout As UltraGridLayout
        Public Shadows ReadOnly Property Rows As RowsCollection
        Public ReadOnly Property Selected As SelectedCollection

        Public Sub New()
            AutoGenerateColumns = False
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            AllowUserToResizeRows = False
            AllowUserToOrderColumns = True
            [ReadOnly] = True
            RowHeadersVisible = False
            SelectionMode = DataGridViewSelectionMode.FullRowSelect
            DisplayLayout = New UltraGridLayout(Me)
            Rows = New RowsCollection(Me)
            Selected = New SelectedCollection(Me)
        End Sub

        ''' <summary>A DataTable or DataView. Columns are made once per key, so the layout survives rebinding.</summary>
        Public Shadows Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(ByVal value As Object)
                _dataSource = value
                Dim table As DataTable = If(TypeOf value Is DataView, DirectCast(value, DataView).Table, TryCast(value, DataTable))
                If table IsNot Nothing Then
                    For Each dc As DataColumn In table.Columns
                        If Columns(dc.ColumnName) Is Nothing Then
                            Dim col As DataGridViewColumn = If(dc.DataType Is GetType(Boolean), New DataGridViewCheckBoxColumn, New DataGridViewTextBoxColumn)
                            col.Name = dc.ColumnName
                            col.DataPropertyName = dc.ColumnName
                            col.HeaderText = dc.Caption
                            col.SortMode = DataGridViewColumnSortMode.Programmatic
                            Columns.Add(col)
                        End If
                    Next
                End If
                ApplySort()
                DropRemovedRowsFromSelection()
                MyBase.DataSource = value
                SyncSelection()
            End Set
        End Property

        ''' <summary>The view whose order the grid shows.</summary>
        Friend ReadOnly Property View As DataView
            Get
                If TypeOf _dataSource Is DataView Then Return DirectCast(_dataSource, DataView)
                If TypeOf _dataSource Is DataTable Then Return DirectCast(_dataSource, DataTable).DefaultView
                Return Nothing
            End Get
        End Property

        Public ReadOnly Property ActiveRow As UltraGridRow
            Get
                If CurrentRow Is Nothing OrElse View Is Nothing OrElse CurrentRow.Index >= View.Count Then Return Nothing
                Return New UltraGridRow(Me, View(CurrentRow.Index).Row)
            End Get
        End Property

        ''' <summary>Setting DataSource has already bound, sorted and shown the selection.</summary>
        Public Sub DataBind()
        End Sub

        Public Sub BeginUpdate()
            ' SuspendLayout holds back only layout, not painting, so the grid can still redraw
            ' between BeginUpdate and EndUpdate, unlike Infragistics' UltraGrid, where BeginUpdate
            ' stops painting until EndUpdate.
            SuspendLayout()
        End Sub

        Public Sub EndUpdate()
            ResumeLayout()
        End Sub

        Friend Sub ApplySort()
            If View Is Nothing Then Exit Sub
            Dim keys As New List(Of String)
            For Each c As UltraGridColumn In DisplayLayout.Bands(0).SortedColumns
                keys.Add("[" & c.Key & "]" & If(c.SortIndicator = SortIndicator.Descending, " DESC", " ASC"))
            Next
            ' Cleared first: an unchanged sort string would not re-sort rows added since.
            View.Sort = ""
            View.Sort = String.Join(", ", keys)
        End Sub

        ''' <summary>
        ''' The selected rows that the bound view shows, in display order as they were selected: a row
        ''' keeps its place among them when a change of its values moves it in the sorted view.
        ''' </summary>
        Friend Function SelectedInDisplayOrder() As List(Of UltraGridRow)
            Dim list As New List(Of UltraGridRow)
            If View Is Nothing OrElse _selectedRows.Count = 0 Then Return list
            Dim shown As New HashSet(Of DataRow)(View.Cast(Of DataRowView).Select(Function(rv) rv.Row))
            For Each r As DataRow In _selectionOrder
                If shown.Contains(r) Then list.Add(New UltraGridRow(Me, r))
            Next
            Return list
        End Function

        Friend Function IsSelected(ByVal row As DataRow) As Boolean
            Return _selectedRows.Contains(row)
        End Function

        ''' <summary>Adds or removes rows; with single-row selection, at most one row stays selected.</summary>
        Friend Sub SetSelected(ByVal rows As IEnumerable(Of DataRow), ByVal value As Boolean)
            For Each r As DataRow In rows
                If Not value Then
                    _selectedRows.Remove(r)
                    _selectionOrder.Remove(r)
                ElseIf DisplayLayout.Override.SelectTypeRow = SelectType.Extended OrElse _selectedRows.Count = 0 Then
                    If _selectedRows.Add(r) Then _selectionOrder.Add(r)
                ElseIf rows.Count = 1 Then
                    _selectedRows.Clear()
                    _selectionOrder.Clear()
                    _selectedRows.Add(r)
                    _selectionOrder.Add(r)
                End If
            Next
            SyncSelection()
            RaiseEvent AfterSelectChange(Me, New AfterSelectChangeEventArgs)
        End Sub

        Friend Sub ClearSelected()
            _selectedRows.Clear()
            _selectionOrder.Clear()
            SyncSelection()
            RaiseEvent AfterSelectChange(Me, New AfterSelectChangeEventArgs)
        End Sub

        ''' <summary>
        ''' Mono's DataGridView keeps rows it has taken out of the grid in its list of selected rows,
        ''' and then fails on them ("The row has not been added to a DataGridView control"): drop them.
        ''' </summary>
        Private Sub DropRemovedRowsFromSelection()
            Dim selected As Object = GetType(DataGridView).GetField("selected_rows", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(Me)
            If selected Is Nothing Then Exit Sub
            Dim list As ArrayList = CType(selected.GetType().GetProperty("List", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(selected), ArrayList)
            For i As Integer = list.Count - 1 To 0 Step -1
                Dim r As DataGridViewRow = CType(list(i), DataGridViewRow)
                If r.DataGridView Is Nothing OrElse r.Index < 0 OrElse r.Index >= MyBase.Rows.Count OrElse MyBase.Rows(r.Index) IsNot r Then list.RemoveAt(i)
            Next
        End Sub

        ''' <summary>Shows the grid's own selection on the DataGridView rows.</summary>
        Private Sub SyncSelection()
            If _syncing Then Exit Sub
            _syncing = True
            DropRemovedRowsFromSelection()
            Try
                For Each r As DataGridViewRow In MyBase.Rows
                    Dim rv As DataRowView = TryCast(r.DataBoundItem, DataRowView)
                    Dim want As Boolean = rv IsNot Nothing AndAlso _selectedRows.Contains(rv.Row)
                    If r.Selected <> want Then r.Selected = want
                Next
            Finally
                _syncing = False
            End Try
        End Sub

        Protected Overrides Sub OnSelectionChanged(ByVal e As EventArgs)
            MyBase.OnSelectionChanged(e)
            If _syncing Then Exit Sub
            If Not _userSelecting Then
                SyncSelection()
                Exit Sub
            End If
            _selectedRows.Clear()
            _selectionOrder.Clear()
            For Each r As DataGridViewRow In SelectedRows.Cast(Of DataGridViewRow).OrderBy(Function(x) x.Index)
                Dim rv As DataRowView = TryCast(r.DataBoundItem, DataRowView)
                If rv IsNot Nothing AndAlso _selectedRows.Add(rv.Row) Then _selectionOrder.Add(rv.Row)
            Next
            RaiseEvent AfterSelectChange(Me, New AfterSelectChangeEventArgs)
        End Sub

        Protected Overrides Sub OnDataBindingComplete(ByVal e As DataGridViewBindingCompleteEventArgs)
            MyBase.OnDataBindingComplete(e)
            SyncSelection()
        End Sub

        Protected Overrides Sub OnRowsRemoved(ByVal e As DataGridViewRowsRemovedEventArgs)
            DropRemovedRowsFromSelection()
            MyBase.OnRowsRemoved(e)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            Dim hit As HitTestInfo = HitTest(e.X, e.Y)
            ' A right click on a selected row keeps the selection, so the context menu acts on all of it.
            If e.Button = MouseButtons.Right AndAlso hit.RowIndex >= 0 AndAlso MyBase.Rows(hit.RowIndex).Selected Then
                MyBase.OnMouseDown(e)
                Exit Sub
            End If
            Dim extended As Boolean = DisplayLayout.Override.SelectTypeRow = SelectType.Extended
            ' Ctrl+click adds the row to the selection or takes it out (Mono's DataGridView clears the selection).
            If extended AndAlso e.Button = MouseButtons.Left AndAlso hit.RowIndex >= 0 AndAlso (ModifierKeys And Keys.Control) <> 0 Then
                Dim row As DataRow = View(hit.RowIndex).Row
                SetSelected({row}, Not IsSelected(row))
                Exit Sub
            End If
            _userSelecting = True
            Try
                MyBase.OnMouseDown(e)
            Finally
                _userSelecting = False
            End Try
            ' Single-row selection keeps only the clicked row (Mono's grid still extends it with Shift).
            If Not extended AndAlso e.Button = MouseButtons.Left AndAlso hit.RowIndex >= 0 Then SetSelected({View(hit.RowIndex).Row}, True)
            If e.Button = MouseButtons.Left AndAlso hit.RowIndex >= 0 AndAlso DisplayLayout.Override.SelectTypeRow = SelectType.SingleAutoDrag Then
                Dim sz As Size = SystemInformation.DragSize
                _dragBox = New Rectangle(e.X - sz.Width \ 2, e.Y - sz.Height \ 2, sz.Width, sz.Height)
            Else
                _dragBox = Rectangle.Empty
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            If _dragBox <> Rectangle.Empty AndAlso e.Button = MouseButtons.Left AndAlso Not _dragBox.Contains(e.X, e.Y) Then
                _dragBox = Rectangle.Empty
                RaiseEvent SelectionDrag(Me, New CancelEventArgs)
                Exit Sub
            End If
            _userSelecting = True
            Try
                MyBase.OnMouseMove(e)
            Finally
                _userSelecting = False
            End Try
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            _dragBox = Rectangle.Empty
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
            ' Enter reaches KeyDown (the program edits or plays with it) instead of moving the current row.
            If (keyData And Keys.KeyCode) = Keys.Enter Then Return False
            Return MyBase.ProcessDialogKey(keyData)
        End Function

        Protected Overrides Function ProcessDataGridViewKey(ByVal e As KeyEventArgs) As Boolean
            ' Enter and Delete are the program's own keys (edit, delete), not the DataGridView's.
            If e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Delete Then Return False
            _userSelecting = True
            Try
                Return MyBase.ProcessDataGridViewKey(e)
            Finally
                _userSelecting = False
            End Try
        End Function

        Protected Overrides Sub OnCellDoubleClick(ByVal e As DataGridViewCellEventArgs)
            MyBase.OnCellDoubleClick(e)
            If e.RowIndex >= 0 AndAlso View IsNot Nothing AndAlso e.RowIndex < View.Count Then
                RaiseEvent DoubleClickRow(Me, New DoubleClickRowEventArgs(New UltraGridRow(Me, View(e.RowIndex).Row)))
            End If
        End Sub

        ''' <summary>A header click sorts by that column (ascending, then descending); Ctrl adds it to the sort.</summary>
        Protected Overrides Sub OnColumnHeaderMouseClick(ByVal e As DataGridViewCellMouseEventArgs)
            MyBase.OnColumnHeaderMouseClick(e)
            Dim args As New BeforeSortChangeEventArgs
            RaiseEvent BeforeSortChange(Me, args)
            If args.Cancel Then Exit Sub
            Dim band As UltraGridBand = DisplayLayout.Bands(0)
            Dim col As UltraGridColumn = band.Columns(Columns(e.ColumnIndex).Name)
            Dim wasAscending As Boolean = col.SortIndicator = SortIndicator.Ascending
            If (ModifierKeys And Keys.Control) = 0 Then band.SortedColumns.Clear()
            col.SortIndicator = If(wasAscending, SortIndicator.Descending, SortIndicator.Ascending)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' Mono's DataGridView fails to dispose while bound rows are selected: unbind first.
            If disposing Then
                _syncing = True
                DropRemovedRowsFromSelection()
                MyBase.DataSource = Nothing
            End If
            MyBase.Dispose(disposing)
        End Sub

        Protected Overrides Sub OnCellPainting(ByVal e As DataGridViewCellPaintingEventArgs)
            MyBase.OnCellPainting(e)
            ' Text with "&": Mono draws it as a shortcut key's mark, so the cell draws its text as it is.
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso TypeOf e.FormattedValue Is String AndAlso CStr(e.FormattedValue).Contains("&") Then
                e.Paint(e.ClipBounds, e.PaintParts And Not DataGridViewPaintParts.ContentForeground)
                Dim selected As Boolean = (e.State And DataGridViewElementStates.Selected) <> 0
                TextRenderer.DrawText(e.Graphics, CStr(e.FormattedValue), e.CellStyle.Font, e.CellBounds, If(selected, e.CellStyle.SelectionForeColor, e.CellStyle.ForeColor),
                                      TextFormatFlags.NoPrefix Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
                e.Handled = True
                Exit Sub
            End If
            ' A check box column over text ("True"/"False"): Mono's check box cell draws only Booleans.
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse Not TypeOf Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn OrElse Not TypeOf e.Value Is String Then Exit Sub
            e.PaintBackground(e.ClipBounds, True)
            Dim box As New Rectangle(e.CellBounds.X + (e.CellBounds.Width - 13) \ 2, e.CellBounds.Y + (e.CellBounds.Height - 13) \ 2, 13, 13)
            Dim checked As Boolean = String.Equals(CStr(e.Value), "True", StringComparison.OrdinalIgnoreCase)
            ControlPaint.DrawCheckBox(e.Graphics, box, If(checked, ButtonState.Checked, ButtonState.Normal) Or ButtonState.Flat)
            e.Handled = True
        End Sub

        Protected Overrides Sub OnDataError(ByVal displayErrorDialogIfNoHandler As Boolean, ByVal e As DataGridViewDataErrorEventArgs)
            MyBase.OnDataError(False, e)
        End Sub

        ''' <summary>Sets the font of the cells or of the headers from an appearance's FontData.</summary>
        Friend Sub ApplyFont(ByVal appearance As Infragistics.Win.Appearance, ByVal header As Boolean)
            Dim size As Single = appearance.FontData.SizeInPoints
            If size <= 0 Then Exit Sub
            ' The FontData size is all an appearance changes here: Name and BoldAsString are
            ' ignored, headers are always bold and cells regular, and the colours are never used,
            ' unlike Infragistics, which applies every setting of CellAppearance and
            ' HeaderAppearance.
            Dim f As New Font(Font.FontFamily, size, If(header, FontStyle.Bold, FontStyle.Regular))
            If header Then
                ColumnHeadersDefaultCellStyle.Font = f
            Else
                DefaultCellStyle.Font = f
                ' Mono draws no text in a row less than 8 pixels taller than its font; the rows already listed take the new height too.
                RowTemplate.Height = f.Height + 8
                For Each r As DataGridViewRow In MyBase.Rows
                    r.Height = RowTemplate.Height
                Next
            End If
        End Sub
    End Class

    Public Class UltraGridLayout
        ''' <summary>
        ''' This and the other layout settings of this class are only stored; none changes how the
        ''' grid looks or scrolls, unlike Infragistics, where each does.
        ''' </summary>
        Public Property Appearance As Infragistics.Win.Appearance
        Public Property BorderStyle As Infragistics.Win.UIElementBorderStyle
        Public Property RowConnectorColor As Color
        Public Property RowConnectorStyle As RowConnectorStyle
        Public Property ScrollBounds As ScrollBounds
        Public Property ScrollStyle As ScrollStyle
        Public Property TabNavigation As TabNavigation
        Public Property ViewStyle As ViewStyle
        Public ReadOnly Property Override As UltraGridOverride
        Public ReadOnly Property Bands As BandsCollection

        Friend Sub New(ByVal grid As UltraGrid)
            Override = New UltraGridOverride(grid)
            Bands = New BandsCollection(grid)
        End Sub
    End Class

    Public Class UltraGridOverride
        Private ReadOnly _grid As UltraGrid
        Private _cellAppearance, _headerAppearance As Infragistics.Win.Appearance
        ''' <summary>
        ''' Starts as Extended, matching the DataGridView's default MultiSelect of True; in
        ''' Infragistics, SelectTypeRow starts at Default.
        ''' </summary>
        Private _selectTypeRow As SelectType = SelectType.Extended

        ''' <summary>
        ''' These settings are only stored. Whatever they hold, the grid stays read-only, with no
        ''' row selectors, no filter row and no new-row line, and the extra appearances are never
        ''' drawn, unlike Infragistics, where each of them changes the grid.
        ''' </summary>
        Public Property AllowAddNew As AllowAddNew
        Public Property AllowColMoving As AllowColMoving
        Public Property AllowColSizing As AllowColSizing
        Public Property AllowDelete As Infragistics.Win.DefaultableBoolean
        Public Property AllowRowFiltering As Infragistics.Win.DefaultableBoolean
        Public Property AllowUpdate As Infragistics.Win.DefaultableBoolean
        Public Property CardAreaAppearance As Infragistics.Win.Appearance
        Public Property CellClickAction As CellClickAction
        Public Property ColumnAutoSizeMode As ColumnAutoSizeMode
        Public Property HeaderClickAction As HeaderClickAction
        Public Property RowAlternateAppearance As Infragistics.Win.Appearance
        Public Property RowSelectorAppearance As Infragistics.Win.Appearance
        Public Property RowSelectors As Infragistics.Win.DefaultableBoolean
        Public Property RowSizing As RowSizing
        Public Property SelectedRowAppearance As Infragistics.Win.Appearance
        Public Property SelectTypeCell As SelectType
        Public Property SelectTypeCol As SelectType

        Friend Sub New(ByVal grid As UltraGrid)
            _grid = grid
        End Sub

        ''' <summary>Extended: many rows may be selected; SingleAutoDrag: one row, and dragging it raises SelectionDrag.</summary>
        Public Property SelectTypeRow As SelectType
            Get
                Return _selectTypeRow
            End Get
            Set(ByVal value As SelectType)
                _selectTypeRow = value
                _grid.MultiSelect = (value = SelectType.Extended)
            End Set
        End Property

        Public Property CellAppearance As Infragistics.Win.Appearance
            Get
                If _cellAppearance Is Nothing Then Me.CellAppearance = New Infragistics.Win.Appearance
                Return _cellAppearance
            End Get
            Set(ByVal value As Infragistics.Win.Appearance)
                _cellAppearance = value
                AddHandler value.FontData.Changed, Sub() _grid.ApplyFont(value, False)
                _grid.ApplyFont(value, False)
            End Set
        End Property

        Public Property HeaderAppearance As Infragistics.Win.Appearance
            Get
                If _headerAppearance Is Nothing Then Me.HeaderAppearance = New Infragistics.Win.Appearance
                Return _headerAppearance
            End Get
            Set(ByVal value As Infragistics.Win.Appearance)
                _headerAppearance = value
                AddHandler value.FontData.Changed, Sub() _grid.ApplyFont(value, True)
                _grid.ApplyFont(value, True)
            End Set
        End Property
    End Class

    Public Class BandsCollection
        Private ReadOnly _band As UltraGridBand

        Friend Sub New(ByVal grid As UltraGrid)
            _band = New UltraGridBand(grid)
        End Sub

        ''' <summary>The grid shows one band, so every index gives it.</summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraGridBand
            Get
                Return _band
            End Get
        End Property
    End Class

    Public Class UltraGridBand
        Public ReadOnly Property Columns As ColumnsCollection
        Public ReadOnly Property SortedColumns As SortedColumnsCollection

        Friend Sub New(ByVal grid As UltraGrid)
            Columns = New ColumnsCollection(grid)
            SortedColumns = New SortedColumnsCollection(grid)
        End Sub
    End Class

    Public Class ColumnsCollection
        Private ReadOnly _grid As UltraGrid
        Private ReadOnly _columns As New Dictionary(Of String, UltraGridColumn)

        Friend Sub New(ByVal grid As UltraGrid)
            _grid = grid
        End Sub

        Default Public ReadOnly Property Item(ByVal key As String) As UltraGridColumn
            Get
                If _grid.Columns(key) Is Nothing Then Throw New ArgumentException("No column has the key " & key & ".")
                If Not _columns.ContainsKey(key) Then _columns(key) = New UltraGridColumn(_grid, key)
                Return _columns(key)
            End Get
        End Property
    End Class

    Public Class SortedColumnsCollection
        Implements IEnumerable(Of UltraGridColumn)

        Private ReadOnly _grid As UltraGrid
        Friend ReadOnly List As New List(Of UltraGridColumn)

        Friend Sub New(ByVal grid As UltraGrid)
            _grid = grid
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraGridColumn
            Get
                Return List(index)
            End Get
        End Property

        Public Sub Clear()
            For Each c As UltraGridColumn In List.ToArray()
                c.ClearSort()
            Next
            List.Clear()
            _grid.ApplySort()
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of UltraGridColumn) Implements IEnumerable(Of UltraGridColumn).GetEnumerator
            Return List.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.GetEnumerator()
        End Function
    End Class

    Public Class GridColumnHeader
        Private ReadOnly _column As DataGridViewColumn

        Friend Sub New(ByVal column As DataGridViewColumn)
            _column = column
        End Sub

        Public Property VisiblePosition As Integer
            Get
                Return _column.DisplayIndex
            End Get
            Set(ByVal value As Integer)
                _column.DisplayIndex = Math.Min(value, _column.DataGridView.Columns.Count - 1)
            End Set
        End Property
    End Class

    Public Class UltraGridColumn
        Private ReadOnly _grid As UltraGrid
        Private _sortIndicator As SortIndicator
        Private _style As ColumnStyle

        Public ReadOnly Property Key As String

        Friend Sub New(ByVal grid As UltraGrid, ByVal key As String)
            _grid = grid
            Me.Key = key
        End Sub

        Private ReadOnly Property GridColumn As DataGridViewColumn
            Get
                Return _grid.Columns(Key)
            End Get
        End Property

        Public ReadOnly Property Header As GridColumnHeader
            Get
                Return New GridColumnHeader(GridColumn)
            End Get
        End Property

        Public Property Hidden As Boolean
            Get
                Return Not GridColumn.Visible
            End Get
            Set(ByVal value As Boolean)
                GridColumn.Visible = Not value
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return GridColumn.Width
            End Get
            Set(ByVal value As Integer)
                GridColumn.Width = value
            End Set
        End Property

        ''' <summary>Setting an indicator adds the column to the end of the band's sorted columns and sorts.</summary>
        Public Property SortIndicator As SortIndicator
            Get
                Return _sortIndicator
            End Get
            Set(ByVal value As SortIndicator)
                Dim sorted As SortedColumnsCollection = _grid.DisplayLayout.Bands(0).SortedColumns
                _sortIndicator = value
                If Not sorted.List.Contains(Me) AndAlso value <> SortIndicator.None Then sorted.List.Add(Me)
                If value = SortIndicator.None Then sorted.List.Remove(Me)
                _grid.ApplySort()
                GridColumn.HeaderCell.SortGlyphDirection = If(value = SortIndicator.Ascending, SortOrder.Ascending, If(value = SortIndicator.Descending, SortOrder.Descending, SortOrder.None))
            End Set
        End Property

        Friend Sub ClearSort()
            _sortIndicator = SortIndicator.None
            GridColumn.HeaderCell.SortGlyphDirection = SortOrder.None
        End Sub

        ''' <summary>CheckBox shows the column's "True"/"False" values as check boxes.</summary>
        Public Property Style As ColumnStyle
            Get
                Return _style
            End Get
            Set(ByVal value As ColumnStyle)
                _style = value
                Dim old As DataGridViewColumn = GridColumn
                If value <> ColumnStyle.CheckBox OrElse TypeOf old Is DataGridViewCheckBoxColumn Then Exit Property
                Dim cb As New DataGridViewCheckBoxColumn With {.Name = old.Name, .DataPropertyName = old.DataPropertyName,
                    .HeaderText = old.HeaderText, .Width = old.Width, .Visible = old.Visible,
                    .SortMode = DataGridViewColumnSortMode.Programmatic, .TrueValue = "True", .FalseValue = "False"}
                Dim index As Integer = old.Index, position As Integer = old.DisplayIndex
                _grid.Columns.Remove(old)
                _grid.Columns.Insert(index, cb)
                cb.DisplayIndex = position
            End Set
        End Property
    End Class

    Public Class RowsCollection
        Private ReadOnly _grid As UltraGrid

        Friend Sub New(ByVal grid As UltraGrid)
            _grid = grid
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return If(_grid.View Is Nothing, 0, _grid.View.Count)
            End Get
        End Property

        ''' <summary>Rows in display order (after sort and filter).</summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraGridRow
            Get
                ' Each read wraps the DataRow in a new UltraGridRow, so two reads of the same row
                ' give different objects, unlike Infragistics, which keeps one row object for each
                ' row.
                Return New UltraGridRow(_grid, _grid.View(index).Row)
            End Get
        End Property

        Public ReadOnly Property All As UltraGridRow()
            Get
                Dim list As New List(Of UltraGridRow)
                For i As Integer = 0 To Count - 1
                    list.Add(Item(i))
                Next
                Return list.ToArray()
            End Get
        End Property
    End Class

    Public Class SelectedCollection
        Public ReadOnly Property Rows As SelectedRowsCollection

        Friend Sub New(ByVal grid As UltraGrid)
            Rows = New SelectedRowsCollection(grid)
        End Sub
    End Class

    Public Class SelectedRowsCollection
        Private ReadOnly _grid As UltraGrid

        Friend Sub New(ByVal grid As UltraGrid)
            _grid = grid
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _grid.SelectedInDisplayOrder().Count
            End Get
        End Property

        ''' <summary>Selected rows in display order (as they were selected).</summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraGridRow
            Get
                Return _grid.SelectedInDisplayOrder()(index)
            End Get
        End Property

        Public Sub Clear()
            _grid.ClearSelected()
        End Sub

        Public Sub AddRange(ByVal rows As UltraGridRow())
            _grid.SetSelected(rows.Select(Function(r) r.DataRow).ToList(), True)
        End Sub
    End Class

    Public Class UltraGridRow
        Private ReadOnly _grid As UltraGrid
        Friend ReadOnly DataRow As DataRow

        Friend Sub New(ByVal grid As UltraGrid, ByVal row As DataRow)
            _grid = grid
            DataRow = row
        End Sub

        Public ReadOnly Property Cells(ByVal key As String) As UltraGridCell
            Get
                Return New UltraGridCell(DataRow, key)
            End Get
        End Property

        Public Property Selected As Boolean
            Get
                Return _grid.IsSelected(DataRow)
            End Get
            Set(ByVal value As Boolean)
                _grid.SetSelected({DataRow}, value)
            End Set
        End Property

        ''' <summary>Removes the bound data row; the program never asks for the confirmation prompt.</summary>
        Public Sub Delete(ByVal displayPrompt As Boolean)
            _grid.SetSelected({DataRow}, False)
            DataRow.Delete()
        End Sub

        Public Sub Update()
            DataRow.EndEdit()
        End Sub
    End Class

    Public Class UltraGridCell
        Private ReadOnly _row As DataRow
        Private ReadOnly _key As String

        Friend Sub New(ByVal row As DataRow, ByVal key As String)
            _row = row
            _key = key
        End Sub

        ''' <summary>Reads and writes the bound data row.</summary>
        Public Property Value As Object
            Get
                Return _row(_key)
            End Get
            Set(ByVal value As Object)
                _row(_key) = If(value, DBNull.Value)
            End Set
        End Property
    End Class

End Namespace
