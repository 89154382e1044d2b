' Stand-in for the DevExpress XtraGrid (not served by any registry here), written from the screens'
' calls: a GridControl shows the rows of its MainView in a WinForms DataGridView. The DataGridView
' is filled by the view itself (Mono's bound DataGridView loses new rows and lookup values), and
' every edit is written straight to the data source's DataRow.
Imports System.Collections.ObjectModel
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid
    Public Class GridControl
        Inherits Panel
        Implements ISupportInitialize

        Friend ReadOnly Grid As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False,
            .AllowUserToDeleteRows = False, .MultiSelect = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect}
        ''' <summary>
        ''' Shows only GroupPanelText; columns cannot be dragged onto it to group rows as they can
        ''' in DevExpress.
        ''' </summary>
        Friend ReadOnly GroupPanel As New Label With {.Dock = DockStyle.Top, .Height = 26, .TextAlign = ContentAlignment.MiddleCenter}
        Private mainViewValue As BaseView

        Public Sub New()
            Controls.Add(Grid)
            Controls.Add(GroupPanel)
        End Sub

        Public ReadOnly Property ViewCollection As New List(Of BaseView)
        Public ReadOnly Property RepositoryItems As New List(Of RepositoryItem)

        Public Property MainView As BaseView
            Get
                Return mainViewValue
            End Get
            Set(value As BaseView)
                mainViewValue = value
                DirectCast(value, GridView).GridControl = Me
            End Set
        End Property

        ''' <summary>A DataTable or a DataView, shown through the MainView.</summary>
        Public WriteOnly Property DataSource As Object
            Set(value As Object)
                ' There is no getter, unlike DevExpress, where the grid's DataSource can be read
                ' back.
                DirectCast(MainView, GridView).SetDataSource(value)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class GridSummaryItem
    End Class

    Public Class GridGroupSummaryItem
        Inherits GridSummaryItem

        ''' <summary>
        ''' Every argument is dropped, so no group summary is computed or shown, unlike DevExpress.
        ''' </summary>
        Public Sub New(summaryType As SummaryItemType, fieldName As String, showInColumn As GridColumn, displayFormat As String)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Columns
    Public Class GridColumn
        Friend View As GridView
        Private visibleValue As Boolean
        Private columnEditValue As RepositoryItem

        Public Property Caption As String
        Public Property FieldName As String
        Public Property Name As String
        Public Property VisibleIndex As Integer = -1
        Public Property Width As Integer = 75
        Public ReadOnly Property OptionsColumn As New OptionsColumn

        Public Property Visible As Boolean
            Get
                Return visibleValue
            End Get
            Set(value As Boolean)
                visibleValue = value
                View?.ShowRows()
            End Set
        End Property

        Public Property ColumnEdit As RepositoryItem
            Get
                Return columnEditValue
            End Get
            Set(value As RepositoryItem)
                columnEditValue = value
                View?.ShowRows()
            End Set
        End Property

        ''' <summary>The DataGridView column that shows this column's cells; a lookup column shows texts.</summary>
        Friend Function NewGridColumn() As DataGridViewColumn
            Dim result As DataGridViewColumn
            If TypeOf ColumnEdit Is RepositoryItemCheckEdit Then
                result = New DataGridViewCheckBoxColumn
            Else
                result = New DataGridViewTextBoxColumn With {.ValueType = GetType(String)}
            End If
            result.HeaderText = Caption
            result.Width = Width
            result.ReadOnly = OptionsColumn.ReadOnly
            result.Tag = Me
            Return result
        End Function

        Friend Function ToCell(value As Object) As Object
            Dim lookup = TryCast(ColumnEdit, RepositoryItemLookUpEdit)
            Return If(lookup Is Nothing, value, lookup.TextOf(value))
        End Function

        Friend Function ToData(value As Object) As Object
            Dim lookup = TryCast(ColumnEdit, RepositoryItemLookUpEdit)
            If lookup IsNot Nothing Then Return lookup.ValueOf(value)
            Return If(value Is Nothing OrElse value.ToString() = "", DBNull.Value, value)
        End Function
    End Class

    Public Class OptionsColumn
        Public Property [ReadOnly] As Boolean
    End Class

    ''' <summary>The view's columns; Item(fieldName) finds a column by its FieldName.</summary>
    Public Class GridColumnCollection
        Inherits Collection(Of GridColumn)

        Private ReadOnly view As GridView

        Friend Sub New(view As GridView)
            Me.view = view
        End Sub

        Default Public Overloads ReadOnly Property Item(fieldName As String) As GridColumn
            Get
                Return Me.FirstOrDefault(Function(column) String.Equals(column.FieldName, fieldName, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property

        Public Sub AddRange(columns As GridColumn())
            For Each column In columns
                Add(column)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As GridColumn)
            item.View = view
            MyBase.InsertItem(index, item)
            view.ShowRows()
        End Sub
    End Class

    Public Class GridColumnSortInfo
        Friend ReadOnly Column As GridColumn

        ''' <summary>
        ''' The sort order is dropped, so SetDataSource sorts the grouped fields ascending only,
        ''' where DevExpress honours a descending order.
        ''' </summary>
        Public Sub New(column As GridColumn, sortOrder As ColumnSortOrder)
            Me.Column = column
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Base
    Public MustInherit Class BaseView
        Inherits Component
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' Carries no data, unlike DevExpress, whose arguments give the previous and the new focused
    ''' row handle.
    ''' </summary>
    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>
    ''' Empty in this stub, while DevExpress's arguments give the row handle and the row object.
    ''' </summary>
    Public Class RowObjectEventArgs
        Inherits EventArgs
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid
    ''' <summary>
    ''' DevExpress also has Bottom; here any value but None puts the new item row on top.
    ''' </summary>
    Public Enum NewItemRowPosition
        None
        Top
    End Enum

    ''' <summary>
    ''' Empty, so a handler cannot learn the cell or swap its editor, as DevExpress allows through
    ''' RowHandle, Column and RepositoryItem.
    ''' </summary>
    Public Class CustomRowCellEditEventArgs
        Inherits EventArgs
    End Class

    Public Class InitNewRowEventArgs
        Inherits EventArgs

        Public ReadOnly Property RowHandle As Integer

        Friend Sub New(rowHandle As Integer)
            Me.RowHandle = rowHandle
        End Sub
    End Class

    ''' <summary>
    ''' Shows the rows of a DataView. Row handles count the data rows from 0, as the DataView orders
    ''' them; the new item row, shown on top while the view is editable, has a handle of its own.
    ''' </summary>
    Public Class GridView
        Inherits BaseView

        Private Const NewItemRowHandle As Integer = -2147483647
        Private Const InvalidRowHandle As Integer = -2147483648
        Private controlValue As GridControl
        Private WithEvents grid As DataGridView
        Private rows As DataView
        Private newRow As DataRow
        Private editedRow As DataRow
        Private focused As Integer = InvalidRowHandle
        Private groupPanelTextValue As String
        ' True while the view itself fills cells, so that only the user's edits reach the rows.
        Private showing As Boolean

        Public Event FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs)
        Public Event CustomRowCellEditForEditing(sender As Object, e As CustomRowCellEditEventArgs)
        Public Event InitNewRow(sender As Object, e As InitNewRowEventArgs)
        Public Event RowUpdated(sender As Object, e As RowObjectEventArgs)
        Public Event DataSourceChanged(sender As Object, e As EventArgs)
        Public Event DoubleClick(sender As Object, e As EventArgs)
        Public Event KeyDown(sender As Object, e As KeyEventArgs)

        Public Sub New()
            Columns = New GridColumnCollection(Me)
            OptionsView = New GridOptionsView(Me)
            OptionsBehavior = New GridOptionsBehavior(Me)
        End Sub

        Public ReadOnly Property Columns As GridColumnCollection
        Public ReadOnly Property OptionsView As GridOptionsView
        Public ReadOnly Property OptionsBehavior As GridOptionsBehavior
        Public ReadOnly Property Appearance As New GridViewAppearances
        Public ReadOnly Property GroupSummary As New List(Of GridSummaryItem)
        Public ReadOnly Property SortInfo As New List(Of GridColumnSortInfo)
        ''' <summary>
        ''' In this stub it only sorts the rows by the first GroupCount SortInfo fields when a data
        ''' source is set; unlike DevExpress, no group rows are drawn.
        ''' </summary>
        Public Property GroupCount As Integer
        Public Property Name As String
        Public Property NewItemRowText As String

        Public Property GridControl As GridControl
            Get
                Return controlValue
            End Get
            Set(value As GridControl)
                controlValue = value
                grid = value.Grid
                ShowGroupPanel()
            End Set
        End Property

        Public Property GroupPanelText As String
            Get
                Return groupPanelTextValue
            End Get
            Set(value As String)
                groupPanelTextValue = value
                ShowGroupPanel()
            End Set
        End Property

        ''' <summary>The DataView shown.</summary>
        Public ReadOnly Property DataSource As Object
            Get
                Return rows
            End Get
        End Property

        Public ReadOnly Property FocusedRowHandle As Integer
            Get
                Return focused
            End Get
        End Property

        Public Function GetFocusedDataRow() As DataRow
            Return RowOf(focused)
        End Function

        Public Function GetRowCellValue(rowHandle As Integer, fieldName As String) As Object
            Dim row = RowOf(rowHandle)
            Return If(row Is Nothing, Nothing, row(fieldName))
        End Function

        Public Sub SetRowCellValue(rowHandle As Integer, column As GridColumn, value As Object)
            RowOf(rowHandle)(column.FieldName) = value
            Dim index = RowIndexOf(rowHandle)
            showing = True
            For Each shown As DataGridViewColumn In grid.Columns
                If shown.Tag Is column Then grid(shown.Index, index).Value = column.ToCell(value)
            Next
            showing = False
        End Sub

        ''' <summary>Every row is always shown, grouped rows included.</summary>
        Public Sub ExpandAllGroups()
        End Sub

        ''' <summary>The fitted widths become the columns' own, so that they outlast the grid's refills.</summary>
        Public Sub BestFitColumns()
            grid.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
            For Each shown As DataGridViewColumn In grid.Columns
                DirectCast(shown.Tag, GridColumn).Width = shown.Width
            Next
        End Sub

        Friend Sub SetDataSource(value As Object)
            rows = If(TypeOf value Is DataTable, DirectCast(value, DataTable).DefaultView, DirectCast(value, DataView))
            If GroupCount > 0 Then rows.Sort = String.Join(",", SortInfo.Take(GroupCount).Select(Function(info) info.Column.FieldName))
            newRow = Nothing
            editedRow = Nothing
            focused = InvalidRowHandle
            ShowRows()
            RaiseEvent DataSourceChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Fills the grid anew with the visible columns in VisibleIndex order and every row, and
        ''' keeps the focused row (the first one after a new data source).
        ''' </summary>
        Friend Sub ShowRows()
            If grid Is Nothing OrElse rows Is Nothing Then Return
            showing = True
            grid.Rows.Clear()
            grid.Columns.Clear()
            grid.ReadOnly = False
            For Each column In Columns.Where(Function(c) c.Visible AndAlso rows.Table.Columns.Contains(c.FieldName)).
                    OrderBy(Function(c) If(c.VisibleIndex < 0, Integer.MaxValue, c.VisibleIndex))
                grid.Columns.Add(column.NewGridColumn())
            Next
            grid.ReadOnly = Not OptionsBehavior.Editable
            If grid.Columns.Count > 0 Then
                If HasNewItemRow Then ShowValues(grid.Rows.Add(), newRow)
                For i = 0 To rows.Count - 1
                    ShowValues(grid.Rows.Add(), rows(i).Row)
                Next
            End If
            Dim index = RowIndexOf(focused)
            If index < 0 OrElse index >= grid.Rows.Count Then index = RowIndexOf(0)
            If index < grid.Rows.Count AndAlso grid.Columns.Count > 0 Then grid.CurrentCell = grid(0, index)
            showing = False
            MoveFocus(If(grid.CurrentCell Is Nothing, InvalidRowHandle, HandleOf(grid.CurrentCell.RowIndex)))
        End Sub

        Private Sub ShowValues(index As Integer, row As DataRow)
            If row Is Nothing Then Return
            For Each shown As DataGridViewColumn In grid.Columns
                Dim column As GridColumn = shown.Tag
                grid(shown.Index, index).Value = column.ToCell(row(column.FieldName))
            Next
        End Sub

        Friend Sub ShowGroupPanel()
            If controlValue Is Nothing Then Return
            controlValue.GroupPanel.Text = GroupPanelText
            controlValue.GroupPanel.Visible = OptionsView.ShowGroupPanel
        End Sub

        Private ReadOnly Property HasNewItemRow As Boolean
            Get
                Return OptionsBehavior.Editable AndAlso OptionsView.NewItemRowPosition <> NewItemRowPosition.None
            End Get
        End Property

        Private Function HandleOf(index As Integer) As Integer
            If Not HasNewItemRow Then Return index
            Return If(index = 0, NewItemRowHandle, index - 1)
        End Function

        Private Function RowIndexOf(handle As Integer) As Integer
            If handle = NewItemRowHandle Then Return If(HasNewItemRow, 0, -1)
            If handle < 0 Then Return -1
            Return If(HasNewItemRow, handle + 1, handle)
        End Function

        Private Function RowOf(handle As Integer) As DataRow
            If handle = NewItemRowHandle Then Return newRow
            If rows Is Nothing OrElse handle < 0 OrElse handle >= rows.Count Then Return Nothing
            Return rows(handle).Row
        End Function

        ''' <summary>The new item row gets its DataRow when the user starts to fill it.</summary>
        Private Sub StartNewRow()
            If newRow IsNot Nothing Then Return
            newRow = rows.Table.NewRow()
            RaiseEvent InitNewRow(Me, New InitNewRowEventArgs(NewItemRowHandle))
        End Sub

        ''' <summary>
        ''' Commits the row that the user changed; once the grid's own event has returned, RowUpdated
        ''' is raised with that row focused, and its handler may replace the data source.
        ''' </summary>
        Private Sub PostEditedRow()
            If editedRow Is Nothing Then Return
            Dim row = editedRow
            Dim added = row Is newRow
            editedRow = Nothing
            If added Then
                newRow = Nothing
                row.Table.Rows.Add(row)
            End If
            controlValue.BeginInvoke(New Action(
                Sub()
                    If added Then ShowRows()
                    Dim shown = rows
                    Dim current = focused
                    For i = 0 To rows.Count - 1
                        If rows(i).Row Is row Then focused = i
                    Next
                    RaiseEvent RowUpdated(Me, New RowObjectEventArgs())
                    If rows Is shown Then focused = current
                End Sub))
        End Sub

        ''' <summary>Leaving a changed row posts it.</summary>
        Private Sub MoveFocus(handle As Integer)
            If handle = focused Then Return
            focused = handle
            PostEditedRow()
            RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs())
        End Sub

        Private Sub grid_CurrentCellChanged(sender As Object, e As EventArgs) Handles grid.CurrentCellChanged
            If Not showing AndAlso grid.CurrentCell IsNot Nothing Then MoveFocus(HandleOf(grid.CurrentCell.RowIndex))
        End Sub

        ''' <summary>A lookup cell is not typed in: its texts drop down under it, and a pick sets the cell.</summary>
        Private Sub grid_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles grid.CellBeginEdit
            If HandleOf(e.RowIndex) = NewItemRowHandle Then StartNewRow()
            Dim lookup = TryCast(DirectCast(grid.Columns(e.ColumnIndex).Tag, GridColumn).ColumnEdit, RepositoryItemLookUpEdit)
            If lookup Is Nothing Then Return
            e.Cancel = True
            Dim list As New ContextMenuStrip
            For Each text As String In lookup.Texts()
                list.Items.Add(text, Nothing, Sub() grid(e.ColumnIndex, e.RowIndex).Value = text)
            Next
            Dim cell = grid.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False)
            list.Show(grid, cell.Left, cell.Bottom)
        End Sub

        Private Sub grid_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles grid.CellValueChanged
            If showing OrElse e.RowIndex < 0 Then Return
            If HandleOf(e.RowIndex) = NewItemRowHandle Then StartNewRow()
            Dim row = RowOf(HandleOf(e.RowIndex))
            Dim column As GridColumn = grid.Columns(e.ColumnIndex).Tag
            Dim cell = grid(e.ColumnIndex, e.RowIndex)
            Try
                row(column.FieldName) = column.ToData(cell.Value)
                cell.ErrorText = ""
            Catch ex As ArgumentException
                cell.ErrorText = ex.Message
            End Try
            editedRow = row
        End Sub

        ''' <summary>A tick reaches the data source at once, before the user leaves the cell.</summary>
        Private Sub grid_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles grid.CurrentCellDirtyStateChanged
            If grid.IsCurrentCellDirty AndAlso TypeOf grid.CurrentCell Is DataGridViewCheckBoxCell Then
                grid.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        End Sub

        Private Sub grid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid.CellClick
            ' Raised on every click of a data cell, even when the view is not editable, whereas
            ' DevExpress raises it only as an in-place editor is about to open.
            If e.RowIndex >= 0 Then RaiseEvent CustomRowCellEditForEditing(Me, New CustomRowCellEditEventArgs())
        End Sub

        Private Sub grid_DoubleClick(sender As Object, e As EventArgs) Handles grid.DoubleClick
            RaiseEvent DoubleClick(Me, e)
        End Sub

        Private Sub grid_KeyDown(sender As Object, e As KeyEventArgs) Handles grid.KeyDown
            RaiseEvent KeyDown(Me, e)
            If e.KeyCode <> Keys.Enter Then Return
            grid.EndEdit()
            PostEditedRow()
        End Sub
    End Class

    Public Class GridOptionsView
        Private ReadOnly view As GridView
        Private showGroupPanelValue As Boolean = True
        Private newItemRowPositionValue As NewItemRowPosition

        Friend Sub New(view As GridView)
            Me.view = view
        End Sub

        ''' <summary>
        ''' Only stored; unlike DevExpress, no filter row is shown.
        ''' </summary>
        Public Property ShowAutoFilterRow As Boolean

        Public Property ShowGroupPanel As Boolean
            Get
                Return showGroupPanelValue
            End Get
            Set(value As Boolean)
                showGroupPanelValue = value
                view.ShowGroupPanel()
            End Set
        End Property

        Public Property NewItemRowPosition As NewItemRowPosition
            Get
                Return newItemRowPositionValue
            End Get
            Set(value As NewItemRowPosition)
                newItemRowPositionValue = value
                view.ShowRows()
            End Set
        End Property
    End Class

    Public Class GridOptionsBehavior
        Private ReadOnly view As GridView
        Private editableValue As Boolean = True

        Friend Sub New(view As GridView)
            Me.view = view
        End Sub

        Public Property Editable As Boolean
            Get
                Return editableValue
            End Get
            Set(value As Boolean)
                editableValue = value
                view.ShowRows()
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The view never reads these, so appearance settings change nothing in this stub, unlike
    ''' DevExpress.
    ''' </summary>
    Public Class GridViewAppearances
        Public ReadOnly Property FocusedCell As New AppearanceObject
        Public ReadOnly Property FocusedRow As New AppearanceObject
        Public ReadOnly Property GroupPanel As New AppearanceObject
        Public ReadOnly Property HeaderPanel As New AppearanceObject
        Public ReadOnly Property HideSelectionRow As New AppearanceObject
        Public ReadOnly Property Row As New AppearanceObject
        Public ReadOnly Property SelectedRow As New AppearanceObject
    End Class
End Namespace
