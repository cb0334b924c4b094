' Stand-in for DevExpress XtraGrid ColumnView: the data side of every view (rows in view order, values, focus, selection, sort, filter)
' and its link to the GridControl's DataGridView. Row handle = index in the view's current row order.
Imports System.Collections
Imports System.ComponentModel
Imports System.Drawing
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns

Namespace DevExpress.XtraGrid.Views.Base

    Partial Public Class ColumnView
        Inherits BaseView

        Friend ReadOnly m_visibleCols As New List(Of GridColumn)
        Private m_ownSource As Object
        Private m_source As Object
        Private m_list As IList
        Private m_dv As DataView
        Friend m_retiredDv As DataView
        Private m_bindingList As IBindingList
        Private m_baseFilter As String = ""
        Private m_baseSort As String = ""
        Private m_props As PropertyDescriptorCollection
        Private m_focused As Integer = GridControl.InvalidRowHandle
        Private m_focusedCol As GridColumn
        Private m_layoutDirty As Boolean
        Private m_syncDepth As Integer

        ' True while the view itself changes the grid or the rows (nested: each True is undone by one False).
        Friend Property m_syncing As Boolean
            Get
                Return m_syncDepth > 0
            End Get
            Set(value As Boolean)
                m_syncDepth = If(value, m_syncDepth + 1, Math.Max(0, m_syncDepth - 1))
            End Set
        End Property
        Private m_activeFilterEnabled As Boolean = True
        Private ReadOnly m_selRows As New List(Of Integer)
        Private ReadOnly m_selCells As New List(Of GridCell)
        Private ReadOnly m_unbound As New Dictionary(Of Object, Dictionary(Of String, Object))

        Public ReadOnly Property Columns As GridColumnCollection
        Public ReadOnly Property SortInfo As GridColumnSortInfoCollection
        Public ReadOnly Property ActiveFilter As ViewFilter
        Public ReadOnly Property OptionsFind As New ColumnViewOptionsFind

        Public Event FocusedRowChanged As FocusedRowChangedEventHandler
        Public Event CellValueChanged As CellValueChangedEventHandler
        Public Event ShowingEditor As CancelEventHandler
        Public Event RowDeleted As RowDeletedEventHandler
        Public Event CustomUnboundColumnData As CustomColumnDataEventHandler
        Public Event SelectionChanged As SelectionChangedEventHandler

        Public Sub New()
            Me.New(Nothing)
        End Sub

        Public Sub New(grid As GridControl)
            MyBase.New(grid)
            Columns = New GridColumnCollection(Me)
            SortInfo = New GridColumnSortInfoCollection(Me)
            ActiveFilter = New ViewFilter(Me)
        End Sub

        Friend ReadOnly Property Dgv As DataGridView
            Get
                Return m_host
            End Get
        End Property

#Region " Data source and rows "

        ' The object the rows come from: the grid's data source for the grid's main view, else the source set on the view.
        Public Property DataSource As Object
            Get
                If m_ownSource IsNot Nothing Then Return m_ownSource
                If GridControl IsNot Nothing AndAlso GridControl.MainView Is Me Then Return GridControl.DataSource
                Return Nothing
            End Get
            Set(value As Object)
                m_ownSource = value
                DataSourceSet()
            End Set
        End Property

        Friend Sub DataSourceSet()
            Dim prevFocused As Integer = m_focused
            BuildList()
            If Columns.Count = 0 AndAlso OptionsBehavior.AutoPopulateColumns AndAlso m_props IsNot Nothing Then PopulateColumns()
            BindGrid()
            m_focused = If(RowCount > 0, 0, GridControl.InvalidRowHandle)
            m_selRows.Clear() : m_selCells.Clear()
            If m_focused >= 0 AndAlso OptionsSelection.MultiSelect AndAlso Not CheckSelector Then m_selRows.Add(0)
            m_syncing = True
            Try
                DoDataSourceChanged()
            Finally
                m_syncing = False
            End Try
            SyncFocusToGrid()
            ' New rows: the focused row is another row even when its handle stays the same.
            If prevFocused <> m_focused OrElse m_focused >= 0 Then RaiseFocusedRowChanged(prevFocused, m_focused)
        End Sub

        ' The options that every view kind carries; the derived views create their own kinds and shadow the properties.
        Private ReadOnly m_optBehavior As ColumnViewOptionsBehavior = CreateOptionsBehavior()
        Private ReadOnly m_optSelection As ColumnViewOptionsSelection = CreateOptionsSelection()
        Private ReadOnly m_optView As ColumnViewOptionsView = CreateOptionsView()
        Private ReadOnly m_optFilter As ColumnViewOptionsFilter = CreateOptionsFilter()

        Protected Overridable Function CreateOptionsBehavior() As ColumnViewOptionsBehavior
            Return New ColumnViewOptionsBehavior()
        End Function

        Protected Overridable Function CreateOptionsSelection() As ColumnViewOptionsSelection
            Return New ColumnViewOptionsSelection()
        End Function

        Protected Overridable Function CreateOptionsView() As ColumnViewOptionsView
            Return New ColumnViewOptionsView()
        End Function

        Protected Overridable Function CreateOptionsFilter() As ColumnViewOptionsFilter
            Return New ColumnViewOptionsFilter()
        End Function

        Public ReadOnly Property OptionsBehavior As ColumnViewOptionsBehavior
            Get
                Return m_optBehavior
            End Get
        End Property

        Public ReadOnly Property OptionsSelection As ColumnViewOptionsSelection
            Get
                Return m_optSelection
            End Get
        End Property

        Public ReadOnly Property OptionsView As ColumnViewOptionsView
            Get
                Return m_optView
            End Get
        End Property

        Public ReadOnly Property OptionsFilter As ColumnViewOptionsFilter
            Get
                Return m_optFilter
            End Get
        End Property

        Private Shared ReadOnly s_rowPredicate As Reflection.PropertyInfo = GetType(DataView).GetProperty("RowPredicate", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)

        Private Sub BuildList()
            If m_bindingList IsNot Nothing Then RemoveHandler m_bindingList.ListChanged, AddressOf List_Changed
            ' The view made on the old table is let go once the grid shows the new rows (BindGrid).
            If m_dv IsNot Nothing AndAlso m_dv IsNot m_source Then m_retiredDv = m_dv
            m_list = Nothing : m_dv = Nothing : m_bindingList = Nothing : m_props = Nothing
            m_baseFilter = "" : m_baseSort = ""
            m_unbound.Clear()
            Dim src As Object = DataSource
            Dim member As String = If(m_ownSource Is Nothing AndAlso GridControl IsNot Nothing, GridControl.DataMember, "")
            If TypeOf src Is DataSet Then
                Dim ds As DataSet = CType(src, DataSet)
                If member <> "" AndAlso ds.Tables.Contains(member) Then
                    src = ds.Tables(member)
                ElseIf ds.Tables.Count > 0 Then
                    src = ds.Tables(0)
                End If
            End If
            m_source = src
            If TypeOf src Is DataTable Then
                m_dv = New DataView(CType(src, DataTable))
            ElseIf TypeOf src Is DataView AndAlso m_detailOf IsNot Nothing Then
                ' A detail's child rows: the relation's own view, used as it is.
                m_dv = CType(src, DataView)
            ElseIf TypeOf src Is DataView Then
                Dim v As DataView = CType(src, DataView)
                m_dv = New DataView(v.Table, v.RowFilter, v.Sort, v.RowStateFilter)
                ' A view that picks its rows by a query (AsDataView) keeps that query in the copy.
                Dim query = If(s_rowPredicate Is Nothing, Nothing, s_rowPredicate.GetValue(v))
                If query IsNot Nothing Then s_rowPredicate.SetValue(m_dv, query)
                m_baseFilter = v.RowFilter : m_baseSort = v.Sort
            ElseIf TypeOf src Is BindingSource Then
                Dim bs As BindingSource = CType(src, BindingSource)
                m_list = bs
                m_baseFilter = If(bs.Filter, "") : m_baseSort = If(bs.Sort, "")
            ElseIf TypeOf src Is IListSource Then
                m_list = CType(src, IListSource).GetList()
            ElseIf TypeOf src Is IList Then
                m_list = CType(src, IList)
            ElseIf TypeOf src Is IEnumerable AndAlso Not TypeOf src Is String Then
                m_list = New ArrayList()
                For Each o As Object In CType(src, IEnumerable)
                    m_list.Add(o)
                Next
            End If
            If m_dv IsNot Nothing Then m_list = m_dv
            If m_list IsNot Nothing Then
                Try
                    m_props = ListBindingHelper.GetListItemProperties(m_list)
                Catch ex As Exception
                    m_props = Nothing
                End Try
                m_bindingList = TryCast(m_list, IBindingList)
                If m_bindingList IsNot Nothing Then AddHandler m_bindingList.ListChanged, AddressOf List_Changed
            End If
            ApplySortFilterCore(False)
        End Sub

        Private Sub List_Changed(sender As Object, e As ListChangedEventArgs)
            ScheduleFooter()
            Select Case e.ListChangedType
                Case ListChangedType.Reset, ListChangedType.ItemAdded, ListChangedType.ItemDeleted
                    If e.ListChangedType = ListChangedType.PropertyDescriptorChanged Then Return
                    ' A BindingSource given a new table resets: its rows have that table's fields.
                    If e.ListChangedType = ListChangedType.Reset AndAlso TypeOf m_list Is BindingSource Then m_props = ListBindingHelper.GetListItemProperties(m_list)
                    Dim n As Integer = RowCount
                    If m_focused >= n Then
                        Dim prev As Integer = m_focused
                        m_focused = If(n > 0, n - 1, GridControl.InvalidRowHandle)
                        If Not m_syncing Then RaiseFocusedRowChanged(prev, m_focused)
                    ElseIf m_focused < 0 AndAlso m_focused <> GridControl.NewItemRowHandle AndAlso n > 0 Then
                        m_focused = 0
                    End If
                    m_selRows.RemoveAll(Function(r) r >= n)
                    m_selCells.RemoveAll(Function(c) c.RowHandle >= n)
                Case ListChangedType.PropertyDescriptorAdded, ListChangedType.PropertyDescriptorDeleted
                    m_props = ListBindingHelper.GetListItemProperties(m_list)
            End Select
        End Sub

        ' The descriptor of a field of the source, or Nothing when the field is not in it (the column is then unbound).
        Friend Function FieldDescriptor(fieldName As String) As PropertyDescriptor
            If m_props Is Nothing OrElse String.IsNullOrEmpty(fieldName) Then Return Nothing
            Return m_props.Find(fieldName, True)
        End Function

        Friend Function IsBound(col As GridColumn) As Boolean
            Return FieldDescriptor(col.FieldName) IsNot Nothing
        End Function

        Public ReadOnly Property RowCount As Integer
            Get
                If m_list Is Nothing Then Return 0
                Return m_list.Count
            End Get
        End Property

        Public ReadOnly Property DataRowCount As Integer
            Get
                Return RowCount
            End Get
        End Property

        Public Function IsValidRowHandle(rowHandle As Integer) As Boolean
            Return rowHandle >= 0 AndAlso rowHandle < RowCount
        End Function

        ' The list item behind a handle (a DataRowView for table sources).
        Public Function GetRow(rowHandle As Integer) As Object
            If rowHandle = GridControl.NewItemRowHandle Then rowHandle = RowCount - 1
            If Not IsValidRowHandle(rowHandle) Then Return Nothing
            Return m_list(rowHandle)
        End Function

        Public Function GetDataRow(rowHandle As Integer) As DataRow
            Dim r As DataRowView = TryCast(GetRow(rowHandle), DataRowView)
            Return If(r Is Nothing, Nothing, r.Row)
        End Function

        Public Function GetFocusedDataRow() As DataRow
            Return GetDataRow(m_focused)
        End Function

        Public Function GetRowHandle(dataSourceIndex As Integer) As Integer
            If m_dv IsNot Nothing Then
                If dataSourceIndex < 0 OrElse dataSourceIndex >= m_dv.Table.Rows.Count Then Return GridControl.InvalidRowHandle
                Return FindRow(m_dv.Table.Rows(dataSourceIndex))
            End If
            Return If(IsValidRowHandle(dataSourceIndex), dataSourceIndex, GridControl.InvalidRowHandle)
        End Function

        ' The handle of a DataRow, a DataRowView or a list item; InvalidRowHandle when it is not shown.
        Public Function FindRow(row As Object) As Integer
            If m_list Is Nothing OrElse row Is Nothing Then Return GridControl.InvalidRowHandle
            For i As Integer = 0 To m_list.Count - 1
                Dim o As Object = m_list(i)
                If o Is row OrElse (TypeOf o Is DataRowView AndAlso CType(o, DataRowView).Row Is row) Then Return i
            Next
            Return GridControl.InvalidRowHandle
        End Function

        ' The key under which unbound values of a row are kept: its DataRow, or the list item.
        Private Shared Function RowKey(row As Object) As Object
            Dim drv As DataRowView = TryCast(row, DataRowView)
            Return If(drv Is Nothing, row, drv.Row)
        End Function

        Private Function ColumnOf(fieldOrName As String) As GridColumn
            Dim c As GridColumn = Columns.ColumnByFieldName(fieldOrName)
            If c Is Nothing Then c = Columns.ColumnByName(fieldOrName)
            Return c
        End Function

        Public Function GetRowCellValue(rowHandle As Integer, column As GridColumn) As Object
            If column Is Nothing Then Return Nothing
            Return GetValueCore(rowHandle, column.FieldName, column)
        End Function

        Public Function GetRowCellValue(rowHandle As Integer, fieldName As String) As Object
            Dim pd As PropertyDescriptor = FieldDescriptor(fieldName)
            If pd IsNot Nothing Then Return GetValueCore(rowHandle, fieldName, Nothing)
            Dim c As GridColumn = ColumnOf(fieldName)
            If c IsNot Nothing Then Return GetValueCore(rowHandle, c.FieldName, c)
            Return GetValueCore(rowHandle, fieldName, Nothing)
        End Function

        Private Function GetValueCore(rowHandle As Integer, fieldName As String, col As GridColumn) As Object
            Dim row As Object = GetRow(rowHandle)
            If row Is Nothing Then Return Nothing
            Dim pd As PropertyDescriptor = FieldDescriptor(fieldName)
            If pd IsNot Nothing Then Return pd.GetValue(row)
            Dim key As Object = RowKey(row)
            Dim values As Dictionary(Of String, Object) = Nothing
            Dim v As Object = Nothing
            If m_unbound.TryGetValue(key, values) Then values.TryGetValue(fieldName, v)
            If col IsNot Nothing Then
                Dim e As New CustomColumnDataEventArgs(col, row, v, True)
                RaiseEvent CustomUnboundColumnData(Me, e)
                v = e.Value
            End If
            Return v
        End Function

        Public Sub SetRowCellValue(rowHandle As Integer, column As GridColumn, value As Object)
            If column Is Nothing Then Return
            SetValueCore(rowHandle, column.FieldName, column, value, True)
        End Sub

        Public Sub SetRowCellValue(rowHandle As Integer, fieldName As String, value As Object)
            Dim c As GridColumn = ColumnOf(fieldName)
            If FieldDescriptor(fieldName) IsNot Nothing Then
                SetValueCore(rowHandle, fieldName, If(c IsNot Nothing AndAlso String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase), c, Nothing), value, True)
            ElseIf c IsNot Nothing Then
                SetValueCore(rowHandle, c.FieldName, c, value, True)
            Else
                SetValueCore(rowHandle, fieldName, Nothing, value, True)
            End If
        End Sub

        Friend Sub SetValueCore(rowHandle As Integer, fieldName As String, col As GridColumn, value As Object, raise As Boolean)
            Dim row As Object = GetRow(rowHandle)
            If row Is Nothing Then Return
            If rowHandle = GridControl.NewItemRowHandle Then rowHandle = RowCount - 1
            Dim pd As PropertyDescriptor = FieldDescriptor(fieldName)
            If pd IsNot Nothing Then
                Dim v As Object = ConvertTo(value, pd.PropertyType, TypeOf row Is DataRowView)
                pd.SetValue(row, v)
            Else
                Dim key As Object = RowKey(row)
                If Not m_unbound.ContainsKey(key) Then m_unbound(key) = New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                m_unbound(key)(fieldName) = value
                If col IsNot Nothing Then RaiseEvent CustomUnboundColumnData(Me, New CustomColumnDataEventArgs(col, row, value, False))
                If Dgv IsNot Nothing Then Dgv.Invalidate()
            End If
            If raise Then
                If col Is Nothing Then col = Columns.ColumnByFieldName(fieldName)
                RaiseCellValueChanged(New CellValueChangedEventArgs(rowHandle, col, value))
            End If
        End Sub

        ' A value in the type of the field: "" and Nothing become DBNull for table rows; text is parsed.
        Friend Shared Function ConvertTo(value As Object, t As Type, nullIsDbNull As Boolean) As Object
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return If(nullIsDbNull, CObj(DBNull.Value), Nothing)
            Dim u As Type = If(Nullable.GetUnderlyingType(t), t)
            If u Is GetType(Object) OrElse u.IsInstanceOfType(value) Then Return value
            If TypeOf value Is String AndAlso CStr(value).Trim() = "" AndAlso u IsNot GetType(String) Then Return If(nullIsDbNull, CObj(DBNull.Value), Nothing)
            Try
                If u Is GetType(Boolean) AndAlso TypeOf value Is String Then
                    Dim s As String = CStr(value).Trim()
                    Return s = "1" OrElse s.Equals("true", StringComparison.OrdinalIgnoreCase)
                End If
                If TypeOf value Is String AndAlso (u Is GetType(Decimal) OrElse u Is GetType(Double) OrElse u Is GetType(Single)) Then
                    Dim d As Decimal
                    If Decimal.TryParse(CStr(value), NumberStyles.Any, CultureInfo.CurrentCulture, d) Then Return Convert.ChangeType(d, u)
                End If
                Return Convert.ChangeType(value, u, CultureInfo.CurrentCulture)
            Catch ex As Exception
                Return value
            End Try
        End Function

        Public Property FocusedValue As Object
            Get
                If m_focusedCol Is Nothing Then Return Nothing
                If InplaceEditor IsNot Nothing Then Return InplaceEditor.EditValue
                Return GetRowCellValue(m_focused, m_focusedCol)
            End Get
            Set(value As Object)
                SetFocusedValue(value)
            End Set
        End Property

        ' Sets the focused cell; an open editor on it shows the new value.
        Public Sub SetFocusedValue(value As Object)
            If m_focusedCol Is Nothing Then Return
            If IsShown AndAlso Dgv.IsCurrentCellInEditMode Then Dgv.CancelEdit() : Dgv.EndEdit()
            SetRowCellValue(m_focused, m_focusedCol, value)
            If InplaceEditor IsNot Nothing AndAlso m_inplaceRow = m_focused AndAlso m_inplaceCol Is m_focusedCol Then
                m_syncing = True
                InplaceEditor.EditValue = value
                m_syncing = False
            End If
        End Sub

        ' The text a cell shows: its format, then the editor's text (look-ups), then CustomColumnDisplayText.
        Public Function GetRowCellDisplayText(rowHandle As Integer, column As GridColumn) As String
            If column Is Nothing Then Return ""
            Return DisplayText(rowHandle, column, GetRowCellValue(rowHandle, column))
        End Function

        Public Function GetRowCellDisplayText(rowHandle As Integer, fieldName As String) As String
            Dim c As GridColumn = ColumnOf(fieldName)
            If c Is Nothing Then Return Convert.ToString(GetRowCellValue(rowHandle, fieldName))
            Return GetRowCellDisplayText(rowHandle, c)
        End Function

        Public Function GetFocusedDisplayText() As String
            Return GetRowCellDisplayText(m_focused, m_focusedCol)
        End Function

        Friend Function DisplayText(rowHandle As Integer, column As GridColumn, value As Object) As String
            Dim text As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then
                text = ""
            ElseIf Not column.DisplayFormat.IsEmpty() Then
                text = column.DisplayFormat.GetDisplayText(value)
            ElseIf TypeOf value Is DateTime Then
                text = CDate(value).ToString("d")
            Else
                text = Convert.ToString(value)
            End If
            If column.ColumnEdit IsNot Nothing AndAlso Not TypeOf column.ColumnEdit Is DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit Then
                Try
                    text = column.ColumnEdit.GetDisplayText(If(column.DisplayFormat.IsEmpty(), Nothing, column.DisplayFormat), value)
                Catch ex As Exception
                End Try
            End If
            Return text
        End Function

#End Region

#Region " Columns "

        Public ReadOnly Property VisibleColumns As GridColumnReadOnlyCollection
            Get
                Return New GridColumnReadOnlyCollection(m_visibleCols.ToArray())
            End Get
        End Property

        ' One column for each field of the source, shown in the source's order.
        Public Sub PopulateColumns()
            BeginUpdate()
            Columns.Clear()
            If m_props IsNot Nothing Then
                For Each pd As PropertyDescriptor In m_props
                    ' Child relations are detail levels, not columns.
                    If GetType(IList).IsAssignableFrom(pd.PropertyType) Then Continue For
                    Dim c As New GridColumn() With {.FieldName = pd.Name, .Name = "col" & pd.Name, .Caption = pd.DisplayName}
                    c.Visible = True
                    Columns.Add(c)
                Next
            End If
            EndUpdate()
        End Sub

        Public Sub PopulateColumns(dataSource As Object)
            If m_ownSource Is Nothing AndAlso (GridControl Is Nothing OrElse GridControl.MainView IsNot Me) Then m_ownSource = dataSource
            If m_props Is Nothing Then BuildList()
            PopulateColumns()
        End Sub

        Friend Sub ColumnsChanged()
            LayoutChanged()
        End Sub

        Friend Function NextSortIndex(except As GridColumn) As Integer
            Dim m As Integer = -1
            For Each c As GridColumn In Columns
                If c IsNot except AndAlso c.SortIndex > m Then m = c.SortIndex
            Next
            Return m + 1
        End Function

        Public Sub ClearSorting()
            BeginUpdate()
            For Each c As GridColumn In Columns
                c.SortOrder = ColumnSortOrder.None
                c.GroupIndex = -1
            Next
            SortInfo.Clear()
            EndUpdate()
            ApplySortFilter()
        End Sub

        Public Sub ClearGrouping()
            For Each c As GridColumn In Columns
                c.GroupIndex = -1
            Next
            ApplySortFilter()
        End Sub

        Public Sub BestFitColumns()
            If Not IsShown Then Return
            If m_layoutDirty Then EnsureSynced()
            For Each c As GridColumn In m_visibleCols
                BestFitColumn(c)
            Next
        End Sub

        Friend Sub BestFitColumn(c As GridColumn)
            If Not IsShown Then Return
            Dim dc As DataGridViewColumn = GridColumnOf(c)
            If dc Is Nothing Then Return
            Dim w As Integer
            m_syncing = True
            Try
                w = dc.GetPreferredWidth(DataGridViewAutoSizeColumnMode.AllCells, True)
                ' Mono answers next to nothing here: measure the header and the first rows' text instead.
                If w < 20 Then
                    Dim g = dc.DataGridView
                    w = TextRenderer.MeasureText(dc.HeaderText, g.Font).Width
                    For Each r As DataGridViewRow In g.Rows.Cast(Of DataGridViewRow)().Take(200)
                        w = Math.Max(w, TextRenderer.MeasureText(Convert.ToString(r.Cells(dc.Index).FormattedValue), g.Font).Width)
                    Next
                    w += 12
                End If
                If c.MaxWidth > 0 Then w = Math.Min(w, c.MaxWidth)
                w = Math.Max(w, c.MinWidth)
                dc.Width = w
            Catch ex As Exception
                Return
            Finally
                m_syncing = False
            End Try
            ' The column keeps the width without rebuilding the grid's columns.
            Dim dirty As Boolean = m_layoutDirty
            m_updateCount += 1
            c.Width = w
            m_updateCount -= 1
            m_layoutDirty = dirty
        End Sub

#End Region

#Region " Sort and filter "

        Public Property ActiveFilterString As String
            Get
                Return ActiveFilter.m_text
            End Get
            Set(value As String)
                ActiveFilter.m_text = If(value, "")
                ApplySortFilter()
            End Set
        End Property

        Private m_criteria As DevExpress.Data.Filtering.CriteriaOperator

        ''' <summary>
        ''' When the filter was set through ActiveFilterString, this stub gives back the last
        ''' criteria object set here (or Nothing), while DevExpress gives the criteria that the
        ''' filter string parses to.
        ''' </summary>
        Public Property ActiveFilterCriteria As DevExpress.Data.Filtering.CriteriaOperator
            Get
                Return If(ActiveFilter.m_text = "", Nothing, m_criteria)
            End Get
            Set(value As DevExpress.Data.Filtering.CriteriaOperator)
                m_criteria = value
                ActiveFilterString = If(value Is Nothing, "", value.ToString())
            End Set
        End Property

        Public Property ActiveFilterEnabled As Boolean
            Get
                Return m_activeFilterEnabled
            End Get
            Set(value As Boolean)
                m_activeFilterEnabled = value
                ApplySortFilter()
            End Set
        End Property

        Public Sub ClearColumnsFilter()
            ActiveFilter.Clear()
        End Sub

        ''' <summary>
        ''' Only bound columns whose field type is String are searched here, while the DevExpress
        ''' find filter also matches the display text of other shown columns.
        ''' </summary>
        Public Sub ApplyFindFilter(text As String)
            ' Find text matches any shown text column of the row.
            Dim parts As New List(Of String)
            If Not String.IsNullOrEmpty(text) Then
                For Each c As GridColumn In m_visibleCols
                    Dim pd As PropertyDescriptor = FieldDescriptor(c.FieldName)
                    If pd IsNot Nothing AndAlso pd.PropertyType Is GetType(String) Then parts.Add("[" & c.FieldName & "] LIKE '%" & text.Replace("'", "''").Replace("[", "[[]").Replace("%", "[%]").Replace("*", "[*]") & "%'")
                Next
            End If
            m_findFilter = String.Join(" OR ", parts)
            FindText = If(text, "")
            ApplySortFilter()
        End Sub

        Private m_findFilter As String = ""
        Friend Property FindText As String = ""

        Public Sub ClearFindFilter()
            If IsMainShown AndAlso GridControl.FilterBox.Text <> "" Then GridControl.FilterBox.Text = "" Else ApplyFindFilter("")
        End Sub

        ''' <summary>
        ''' Does nothing in this stub, unlike DevExpress, where it opens the view's find panel.
        ''' </summary>
        Public Sub ShowFindPanel()
        End Sub

        Private m_sortDirty As Boolean

        Friend Sub ApplySortFilter()
            If m_updateCount > 0 Then m_sortDirty = True : Return
            ApplySortFilterCore()
        End Sub

        ' Sorting and filtering set during BeginUpdate take effect as soon as the update ends.
        Public Overrides Sub EndUpdate()
            If m_updateCount = 1 AndAlso m_sortDirty Then
                m_updateCount = 0
                m_sortDirty = False
                ApplySortFilterCore()
                m_updateCount = 1
            End If
            MyBase.EndUpdate()
        End Sub

        ' Sorting: grouped columns first, then sorted columns in their order; filter: the source's own filter, the active filter and the find text.
        Private Sub ApplySortFilterCore(Optional raiseFocus As Boolean = True)
            m_sortDirty = False
            If m_list Is Nothing Then Return
            Dim sorts As New List(Of String)
            ' Grouped columns only take part in the sort order here, and no group rows are made,
            ' unlike DevExpress grid views, where grouping adds group rows with negative handles
            ' that RowCount counts.
            For Each c As GridColumn In Columns.Where(Function(x) x.SortOrder <> ColumnSortOrder.None OrElse x.GroupIndex >= 0).OrderBy(Function(x) If(x.GroupIndex >= 0, x.GroupIndex, 100000 + Math.Max(0, x.SortIndex)))
                If FieldDescriptor(c.FieldName) Is Nothing Then Continue For
                sorts.Add("[" & c.FieldName & "]" & If(c.SortOrder = ColumnSortOrder.Descending, " DESC", " ASC"))
            Next
            Dim sortText As String = If(sorts.Count > 0, String.Join(", ", sorts), m_baseSort)
            Dim filters As New List(Of String)
            If m_baseFilter <> "" Then filters.Add("(" & m_baseFilter & ")")
            If m_activeFilterEnabled AndAlso ActiveFilter.m_text <> "" Then filters.Add("(" & ToRowFilter(ActiveFilter.m_text) & ")")
            If m_findFilter <> "" Then filters.Add("(" & m_findFilter & ")")
            Dim filterText As String = String.Join(" AND ", filters)
            Dim prevFocused As Integer = m_focused
            m_syncing = True
            Try
                If m_dv IsNot Nothing Then
                    If m_dv.Sort <> sortText Then m_dv.Sort = sortText
                    If m_dv.RowFilter <> filterText Then
                        Try
                            m_dv.RowFilter = filterText
                        Catch ex As Exception
                            ' A filter the row filter syntax cannot read leaves the source's own filter.
                            m_dv.RowFilter = m_baseFilter
                        End Try
                    End If
                ElseIf TypeOf m_list Is BindingSource Then
                    Dim bs As BindingSource = CType(m_list, BindingSource)
                    Try
                        If bs.SupportsSorting AndAlso If(bs.Sort, "") <> sortText Then bs.Sort = sortText
                        If bs.SupportsFiltering AndAlso If(bs.Filter, "") <> filterText Then bs.Filter = filterText
                    Catch ex As Exception
                    End Try
                End If
            Finally
                m_syncing = False
            End Try
            If m_focused >= RowCount Then m_focused = If(RowCount > 0, RowCount - 1, GridControl.InvalidRowHandle)
            If m_focused = GridControl.InvalidRowHandle AndAlso RowCount > 0 Then m_focused = 0
            If prevFocused <> m_focused AndAlso m_updateCount = 0 AndAlso raiseFocus Then
                SyncFocusToGrid()
                RaiseFocusedRowChanged(prevFocused, m_focused)
            End If
        End Sub

        ' Filter text in the grid's criteria language, turned into the DataView row filter language.
        Friend Shared Function ToRowFilter(criteria As String) As String
            Dim s As String = criteria
            s = Regex.Replace(s, "Contains\(\s*(\[[^\]]+\])\s*,\s*'((?:[^']|'')*)'\s*\)", "$1 LIKE '%$2%'", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "StartsWith\(\s*(\[[^\]]+\])\s*,\s*'((?:[^']|'')*)'\s*\)", "$1 LIKE '$2%'", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "EndsWith\(\s*(\[[^\]]+\])\s*,\s*'((?:[^']|'')*)'\s*\)", "$1 LIKE '%$2'", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "(\[[^\]]+\])\s+Is\s+Null", "$1 IS NULL", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "IsNullOrEmpty\(\s*(\[[^\]]+\])\s*\)", "($1 IS NULL OR $1 = '')", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "(\[[^\]]+\])\s+Between\s*\(\s*([^,]+?)\s*,\s*([^)]+?)\s*\)", "($1 >= $2 AND $1 <= $3)", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "(?<![<>!])==", "=")
            s = s.Replace("!=", "<>")
            s = Regex.Replace(s, "#(\d{4})-(\d{2})-(\d{2})(?:[ T](\d{2}:\d{2}(?::\d{2})?))?[^#]*#", Function(m) "#" & m.Groups(2).Value & "/" & m.Groups(3).Value & "/" & m.Groups(1).Value & If(m.Groups(4).Success, " " & m.Groups(4).Value, "") & "#")
            Return s
        End Function

#End Region

#Region " Focus and selection "

        Public Property FocusedRowHandle As Integer
            Get
                Return m_focused
            End Get
            Set(value As Integer)
                If value >= 0 Then value = If(RowCount = 0, GridControl.InvalidRowHandle, Math.Min(value, RowCount - 1))
                If value = m_focused Then Return
                Dim prev As Integer = m_focused
                m_focused = value
                If OptionsSelection.MultiSelect AndAlso value >= 0 AndAlso Not CheckSelector Then
                    m_selRows.Clear() : m_selCells.Clear() : m_selRows.Add(value)
                    PushSelectionToGrid()
                End If
                SyncFocusToGrid()
                RaiseFocusedRowChanged(prev, value)
            End Set
        End Property

        Public Property FocusedColumn As GridColumn
            Get
                If m_focusedCol Is Nothing OrElse Not m_visibleCols.Contains(m_focusedCol) Then
                    If m_focusedCol Is Nothing OrElse m_focusedCol.View IsNot Me Then m_focusedCol = If(m_visibleCols.Count > 0, m_visibleCols(0), Nothing)
                End If
                Return m_focusedCol
            End Get
            Set(value As GridColumn)
                If value Is m_focusedCol Then Return
                m_focusedCol = value
                SyncFocusToGrid()
            End Set
        End Property

        Friend Sub RaiseFocusedRowChanged(prev As Integer, current As Integer)
            SyncCurrency()
            If IsMainShown Then GridControl.UpdateDetail()
            RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(current))
        End Sub

        ' A table source's current row (what editors bound to the same table show) follows the focused row, and back.
        Private m_cm As CurrencyManager

        Friend Sub HookCurrency()
            If m_cm IsNot Nothing Then RemoveHandler m_cm.PositionChanged, AddressOf Currency_PositionChanged
            m_cm = Nothing
            If m_dv Is Nothing OrElse m_source Is Nothing OrElse GridControl Is Nothing OrElse GridControl.BindingContext Is Nothing Then Return
            Try
                m_cm = TryCast(GridControl.BindingContext(m_source), CurrencyManager)
            Catch ex As Exception
                m_cm = Nothing
            End Try
            If m_cm IsNot Nothing Then AddHandler m_cm.PositionChanged, AddressOf Currency_PositionChanged
        End Sub

        Private Sub SyncCurrency()
            If m_cm Is Nothing OrElse m_syncing Then Return
            Dim row As DataRow = GetDataRow(m_focused)
            If row Is Nothing Then Return
            Dim i As Integer = 0
            For Each o As Object In m_cm.List
                Dim drv As DataRowView = TryCast(o, DataRowView)
                If drv IsNot Nothing AndAlso drv.Row Is row Then
                    If m_cm.Position <> i Then
                        m_syncing = True
                        Try
                            m_cm.Position = i
                        Catch ex As Exception
                        Finally
                            m_syncing = False
                        End Try
                    End If
                    Return
                End If
                i += 1
            Next
        End Sub

        Private Sub Currency_PositionChanged(sender As Object, e As EventArgs)
            If m_syncing OrElse m_cm Is Nothing OrElse m_cm.Position < 0 OrElse m_cm.Position >= m_cm.Count Then Return
            Dim drv As DataRowView = TryCast(m_cm.Current, DataRowView)
            If drv Is Nothing Then Return
            Dim h As Integer = FindRow(drv.Row)
            If h >= 0 AndAlso h <> m_focused Then FocusedRowHandle = h
        End Sub

        Public Function GetSelectedRows() As Integer()
            If Not OptionsSelection.MultiSelect Then
                Return If(m_focused >= 0, {m_focused}, New Integer() {})
            End If
            If IsShown Then ReadSelectionFromGrid()
            Dim rows As New List(Of Integer)(m_selRows)
            For Each c As GridCell In m_selCells
                If Not rows.Contains(c.RowHandle) Then rows.Add(c.RowHandle)
            Next
            Return rows.Where(Function(r) IsValidRowHandle(r)).ToArray()
        End Function

        Public ReadOnly Property SelectedRowsCount As Integer
            Get
                Return GetSelectedRows().Length
            End Get
        End Property

        Public Function IsRowSelected(rowHandle As Integer) As Boolean
            Return GetSelectedRows().Contains(rowHandle)
        End Function

        Public Sub SelectRow(rowHandle As Integer)
            If Not IsValidRowHandle(rowHandle) Then Return
            If IsShown Then ReadSelectionFromGrid()
            If Not OptionsSelection.MultiSelect Then
                FocusedRowHandle = rowHandle
                Return
            End If
            If Not m_selRows.Contains(rowHandle) Then m_selRows.Add(rowHandle)
            PushSelectionToGrid()
            RaiseSelectionChanged(New SelectionChangedEventArgs(CollectionChangeAction.Add, rowHandle))
        End Sub

        Public Sub UnselectRow(rowHandle As Integer)
            If IsShown Then ReadSelectionFromGrid()
            m_selRows.Remove(rowHandle)
            m_selCells.RemoveAll(Function(c) c.RowHandle = rowHandle)
            PushSelectionToGrid()
            RaiseSelectionChanged(New SelectionChangedEventArgs(CollectionChangeAction.Remove, rowHandle))
        End Sub

        Public Sub SelectAll()
            m_selRows.Clear() : m_selCells.Clear()
            For r As Integer = 0 To RowCount - 1
                m_selRows.Add(r)
            Next
            PushSelectionToGrid()
            RaiseSelectionChanged(New SelectionChangedEventArgs(CollectionChangeAction.Refresh, -1))
        End Sub

        Public Sub ClearSelection()
            m_selRows.Clear() : m_selCells.Clear()
            PushSelectionToGrid()
            RaiseSelectionChanged(New SelectionChangedEventArgs(CollectionChangeAction.Refresh, -1))
        End Sub

        Public Sub SelectCell(rowHandle As Integer, column As GridColumn)
            If Not IsValidRowHandle(rowHandle) OrElse column Is Nothing Then Return
            If IsShown Then ReadSelectionFromGrid()
            If Not m_selCells.Any(Function(c) c.RowHandle = rowHandle AndAlso c.Column Is column) Then m_selCells.Add(New GridCell(rowHandle, column))
            PushSelectionToGrid()
            RaiseSelectionChanged(New SelectionChangedEventArgs(CollectionChangeAction.Add, rowHandle))
        End Sub

        ' The selected cells, in row then column order; a selected row counts with all its shown columns.
        Public Function GetSelectedCells() As GridCell()
            If IsShown Then ReadSelectionFromGrid()
            Dim cells As New List(Of GridCell)(m_selCells)
            For Each r As Integer In m_selRows
                For Each c As GridColumn In m_visibleCols
                    If Not cells.Any(Function(x) x.RowHandle = r AndAlso x.Column Is c) Then cells.Add(New GridCell(r, c))
                Next
            Next
            If cells.Count = 0 AndAlso m_focused >= 0 AndAlso FocusedColumn IsNot Nothing Then cells.Add(New GridCell(m_focused, FocusedColumn))
            Return cells.Where(Function(x) IsValidRowHandle(x.RowHandle)).OrderBy(Function(x) x.RowHandle).ThenBy(Function(x) x.Column.VisibleIndex).ToArray()
        End Function

        Public Function GetSelectedCells(rowHandle As Integer) As GridColumn()
            Return GetSelectedCells().Where(Function(x) x.RowHandle = rowHandle).Select(Function(x) x.Column).ToArray()
        End Function

        Protected Overridable Sub RaiseSelectionChanged(e As SelectionChangedEventArgs)
            RaiseEvent SelectionChanged(Me, e)
        End Sub

        ' The grid's selection as rows (whole-row selection) and single cells.
        Private Sub ReadSelectionFromGrid()
            If m_syncing OrElse Not m_gridSelectionKnown Then Return
            Dim g As DataGridView = Dgv
            m_selRows.Clear() : m_selCells.Clear()
            If g.SelectionMode = DataGridViewSelectionMode.FullRowSelect Then
                For Each r As DataGridViewRow In g.SelectedRows
                    If r.Index < RowCount Then m_selRows.Add(r.Index)
                Next
                m_selRows.Sort()
            Else
                For Each c As DataGridViewCell In g.SelectedCells
                    Dim gc As GridColumn = TryCast(g.Columns(c.ColumnIndex).Tag, GridColumn)
                    If gc IsNot Nothing AndAlso c.RowIndex < RowCount Then m_selCells.Add(New GridCell(c.RowIndex, gc))
                Next
            End If
        End Sub

        Private m_gridSelectionKnown As Boolean

        Private Sub PushSelectionToGrid()
            If Not IsShown Then Return
            Dim g As DataGridView = Dgv
            m_syncing = True
            Try
                g.ClearSelection()
                For Each r As Integer In m_selRows
                    If r < g.Rows.Count Then
                        If g.SelectionMode = DataGridViewSelectionMode.FullRowSelect Then
                            g.Rows(r).Selected = True
                        Else
                            For Each c As DataGridViewCell In g.Rows(r).Cells
                                c.Selected = True
                            Next
                        End If
                    End If
                Next
                For Each gc As GridCell In m_selCells
                    Dim dc As DataGridViewColumn = GridColumnOf(gc.Column)
                    If dc IsNot Nothing AndAlso gc.RowHandle < g.Rows.Count Then g(dc.Index, gc.RowHandle).Selected = True
                Next
                m_gridSelectionKnown = g.Rows.Count = RowCount
            Catch ex As Exception
            Finally
                m_syncing = False
            End Try
        End Sub

#End Region

#Region " Rows: add, delete, update "


        Public Sub DeleteRow(rowHandle As Integer)
            Dim row As Object = GetRow(rowHandle)
            If row Is Nothing Then Return
            Dim drv As DataRowView = TryCast(row, DataRowView)
            Dim dataRow As DataRow = If(drv Is Nothing, Nothing, drv.Row)
            m_syncing = True
            Try
                If drv IsNot Nothing Then
                    drv.Delete()
                Else
                    m_list.RemoveAt(rowHandle)
                End If
            Finally
                m_syncing = False
            End Try
            m_selRows.Remove(rowHandle)
            RaiseEvent RowDeleted(Me, New DevExpress.Data.RowDeletedEventArgs(rowHandle, If(CObj(dataRow), row)))
            Dim prev As Integer = m_focused
            If m_focused >= RowCount Then m_focused = If(RowCount > 0, RowCount - 1, GridControl.InvalidRowHandle)
            SyncFocusToGrid()
            If prev = rowHandle OrElse prev <> m_focused Then RaiseFocusedRowChanged(prev, m_focused)
        End Sub

        Public Sub DeleteSelectedRows()
            Dim rows As Integer() = GetSelectedRows()
            Dim items As New List(Of Object)
            For Each r As Integer In rows
                items.Add(GetRow(r))
            Next
            For Each o As Object In items
                Dim h As Integer = FindRow(o)
                If h >= 0 Then DeleteRow(h)
            Next
            m_selRows.Clear() : m_selCells.Clear()
        End Sub


        Public Sub RefreshData()
            If m_list Is Nothing Then
                Dim f As Integer = m_focused
                BuildList()
                BindGrid()
                m_focused = If(RowCount = 0, GridControl.InvalidRowHandle, Math.Max(0, Math.Min(f, RowCount - 1)))
            Else
                ApplySortFilterCore()
                If IsShown Then Dgv.Refresh()
            End If
            SyncFocusToGrid()
        End Sub

        Public Sub RefreshRow(rowHandle As Integer)
            If IsShown AndAlso rowHandle >= 0 AndAlso rowHandle < Dgv.Rows.Count Then Dgv.InvalidateRow(rowHandle)
        End Sub

        Public Sub UpdateSummary()
            UpdateFooter()
        End Sub

        Public Sub UpdateTotalSummary()
            UpdateFooter()
        End Sub

        ' A summary over the view's rows (Sum, Count, Min, Max, Average of a field).
        Friend Function ComputeSummary(kind As SummaryItemType, fieldName As String) As Object
            If kind = SummaryItemType.Count Then Return RowCount
            Dim values As New List(Of Object)
            For r As Integer = 0 To RowCount - 1
                Dim v As Object = GetRowCellValue(r, fieldName)
                If v IsNot Nothing AndAlso Not TypeOf v Is DBNull Then values.Add(v)
            Next
            Select Case kind
                Case SummaryItemType.Sum, SummaryItemType.Average
                    Dim s As Decimal = 0
                    For Each v As Object In values
                        Dim d As Decimal
                        If Decimal.TryParse(Convert.ToString(v, CultureInfo.CurrentCulture), NumberStyles.Any, CultureInfo.CurrentCulture, d) Then s += d
                    Next
                    If kind = SummaryItemType.Average Then Return If(values.Count = 0, CObj(Nothing), s / values.Count)
                    Return s
                Case SummaryItemType.Min
                    Return If(values.Count = 0, Nothing, values.Min())
                Case SummaryItemType.Max
                    Return If(values.Count = 0, Nothing, values.Max())
            End Select
            Return Nothing
        End Function

#End Region

#Region " Editing "

        Public Overrides ReadOnly Property IsEditing As Boolean
            Get
                Return InplaceEditor IsNot Nothing OrElse (IsShown AndAlso Dgv.IsCurrentCellInEditMode)
            End Get
        End Property


        Public Sub ShowEditor()
            If Not IsShown Then Return
            If m_layoutDirty Then EnsureSynced()
            Try
                If Dgv.CurrentCell IsNot Nothing AndAlso Not IsEditing Then Dgv.BeginEdit(True)
            Catch ex As Exception
            End Try
        End Sub

        Public Sub HideEditor()
            If Not IsShown Then Return
            HideInplace()
            Try
                If Dgv.IsCurrentCellInEditMode Then Dgv.CancelEdit() : Dgv.EndEdit()
            Catch ex As Exception
            End Try
        End Sub


        Public Sub CloseEditor()
            If Not IsShown Then Return
            If InplaceEditor IsNot Nothing Then
                PostInplace()
                HideInplace()
                Return
            End If
            Try
                If Dgv.IsCurrentCellInEditMode Then Dgv.EndEdit()
            Catch ex As Exception
            End Try
        End Sub

        Friend Sub RaiseCellValueChanged(e As CellValueChangedEventArgs)
            RaiseEvent CellValueChanged(Me, e)
        End Sub

        Friend Function RaiseShowingEditor() As Boolean
            Dim e As New CancelEventArgs()
            RaiseEvent ShowingEditor(Me, e)
            Return Not e.Cancel
        End Function

#End Region

#Region " Export and print "

        ' The shown columns and rows as text, as the grid shows them.
        Friend Function ExportTable() As DataTable
            Dim t As New DataTable("Grid")
            For Each c As GridColumn In m_visibleCols
                Dim name As String = c.GetCaption
                Dim n As Integer = 1
                While t.Columns.Contains(name)
                    n += 1 : name = c.GetCaption & n
                End While
                t.Columns.Add(name, GetType(String))
            Next
            For r As Integer = 0 To RowCount - 1
                Dim values As New List(Of Object)
                For Each c As GridColumn In m_visibleCols
                    values.Add(GetRowCellDisplayText(r, c))
                Next
                t.Rows.Add(values.ToArray())
            Next
            Return t
        End Function

        Public Sub ExportToXlsx(filePath As String)
            GridExport.WriteXlsx(ExportTable(), filePath)
        End Sub

        Public Sub ExportToPdf(filePath As String)
            GridExport.WritePdf(ExportTable(), filePath)
        End Sub

        Public Sub ShowPrintPreview()
            GridExport.ShowPreview(ExportTable(), If(ViewCaption = "", Name, ViewCaption))
        End Sub

        ''' <summary>
        ''' Opens the print preview in this stub, unlike DevExpress, where Print sends the view
        ''' straight to the printer without a preview.
        ''' </summary>
        Public Sub Print()
            ShowPrintPreview()
        End Sub

#End Region



    End Class

End Namespace
