' Stand-in for DevExpress XtraGrid GridView: the table view with its options, style events, clicks, hit test and row menu.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Namespace DevExpress.XtraGrid.Views.Grid

    Public Enum GridMultiSelectMode
        RowSelect = 0
        CellSelect = 1
        CheckBoxRowSelect = 2
    End Enum

    Public Enum DrawFocusRectStyle
        None = 0
        CellFocus = 1
        RowFocus = 2
        RowFullFocus = 3
    End Enum

    Public Enum GridEditingMode
        [Default] = 0
        Inplace = 1
        EditForm = 2
        EditFormInplace = 3
        EditFormInplaceHideCurrentRow = 4
    End Enum

    Public Enum GridMenuType
        User = 0
        Summary = 1
        Column = 2
        Group = 3
        Row = 4
        AutoFilter = 5
    End Enum

    Partial Public Class GridOptionsView
        Inherits ColumnViewOptionsView
        Public Property ShowGroupPanel As Boolean = True
        Public Property ShowAutoFilterRow As Boolean
        Public Property ShowFooter As Boolean
        Public Property ColumnAutoWidth As Boolean = True
        Public Property RowAutoHeight As Boolean
        Public Property AllowCellMerge As Boolean
        Public Property ShowGroupedColumns As Boolean
        Public Property ShowIndicator As Boolean = True
        Public Property ShowPreview As Boolean
        Public Property ShowQuickCustomizeButton As Boolean = True
        Public Property AutoWidth As Boolean
    End Class

    Partial Public Class GridOptionsBehavior
        Inherits ColumnViewOptionsBehavior
        Public Property EditingMode As GridEditingMode
        Public Property AutoExpandAllGroups As Boolean
        Public Property AutoHorzWidth As Boolean
        Public Property FieldAutoHeight As Boolean
    End Class

    Partial Public Class GridOptionsSelection
        Inherits ColumnViewOptionsSelection
        Public Property MultiSelectMode As GridMultiSelectMode
        Public Property ShowCheckBoxSelectorInColumnHeader As DefaultBoolean = DefaultBoolean.Default
        Public Property CheckBoxSelectorColumnWidth As Integer
        Public Property KeepSelectedOnClick As Boolean = True
    End Class

    Partial Public Class GridOptionsNavigation
        Public Property EnterMoveNextColumn As Boolean
        Public Property UseTabKey As Boolean = True
    End Class

    Partial Public Class GridOptionsCustomization
        Public Property AllowSort As Boolean = True
        Public Property AllowColumnMoving As Boolean = True
        Public Property AllowBandMoving As Boolean = True
        Public Property AllowQuickHideColumns As Boolean = True
        Public Property AllowGroup As Boolean = True
        Public Property AllowFilter As Boolean = True
    End Class

    Partial Public Class GridOptionsEditForm
        Public Property PopupEditFormWidth As Integer = 500
    End Class

    Partial Public Class GridViewAppearances
        Public ReadOnly Property Row As New AppearanceObject
        Public ReadOnly Property SelectedRow As New AppearanceObject
        Public ReadOnly Property ViewCaption As New AppearanceObject
        Public ReadOnly Property Empty As New AppearanceObject
        Public ReadOnly Property Preview As New AppearanceObject
    End Class

    Partial Public Class GridView
        Inherits ColumnView

        Private m_indicatorWidth As Integer = -1

        Public ReadOnly Property OptionsNavigation As New GridOptionsNavigation
        Public ReadOnly Property OptionsCustomization As New GridOptionsCustomization
        Public ReadOnly Property OptionsEditForm As New GridOptionsEditForm
        Public ReadOnly Property Appearance As New GridViewAppearances
        Public ReadOnly Property GroupSummary As GridGroupSummaryItemCollection
        Public Property FocusRectStyle As DrawFocusRectStyle = DrawFocusRectStyle.CellFocus
        Public Property HorzScrollVisibility As ScrollVisibility = ScrollVisibility.Auto
        Public Property VertScrollVisibility As ScrollVisibility = ScrollVisibility.Auto
        Public Property GroupPanelText As String = ""
        Public Property RowHeight As Integer = -1
        Public Property FooterPanelHeight As Integer = -1

        Public Event RowCellClick As RowCellClickEventHandler
        Public Event RowClick As RowClickEventHandler
        Public Event RowCellStyle As RowCellStyleEventHandler
        Public Event RowStyle As RowStyleEventHandler
        Public Event CustomDrawCell As RowCellCustomDrawEventHandler
        Public Event CustomDrawFooterCell As FooterCellCustomDrawEventHandler
        Public Event CustomDrawRowIndicator As RowIndicatorCustomDrawEventHandler
        Public Event CustomDrawColumnHeader As ColumnHeaderCustomDrawEventHandler
        Public Event CalcRowHeight As RowHeightEventHandler
        Public Event PopupMenuShowing As PopupMenuShowingEventHandler
        Public Event CustomRowCellEdit As CustomRowCellEditEventHandler
        Public Event MasterRowExpanded As CustomMasterRowEventHandler
        Public Event LeftCoordChanged As EventHandler

        Public Sub New()
            Me.New(Nothing)
        End Sub

        Public Sub New(ownerGrid As GridControl)
            MyBase.New(ownerGrid)
            GroupSummary = New GridGroupSummaryItemCollection(Me)
        End Sub

        Protected Overrides Function CreateOptionsBehavior() As ColumnViewOptionsBehavior
            Return New GridOptionsBehavior()
        End Function

        Protected Overrides Function CreateOptionsSelection() As ColumnViewOptionsSelection
            Return New GridOptionsSelection()
        End Function

        Protected Overrides Function CreateOptionsView() As ColumnViewOptionsView
            Return New GridOptionsView()
        End Function

        Public Shadows ReadOnly Property OptionsBehavior As GridOptionsBehavior
            Get
                Return DirectCast(MyBase.OptionsBehavior, GridOptionsBehavior)
            End Get
        End Property

        Public Shadows ReadOnly Property OptionsSelection As GridOptionsSelection
            Get
                Return DirectCast(MyBase.OptionsSelection, GridOptionsSelection)
            End Get
        End Property

        Public Shadows ReadOnly Property OptionsView As GridOptionsView
            Get
                Return DirectCast(MyBase.OptionsView, GridOptionsView)
            End Get
        End Property

        Public Property IndicatorWidth As Integer
            Get
                Return m_indicatorWidth
            End Get
            Set(value As Integer)
                m_indicatorWidth = value
                LayoutChanged()
            End Set
        End Property

        ' The first shown pixel column, when scrolled sideways.
        Public Property LeftCoord As Integer
            Get
                If IsShown Then Return Dgv.HorizontalScrollingOffset
                Return 0
            End Get
            Set(value As Integer)
                If Not IsShown Then Return
                Try
                    Dgv.HorizontalScrollingOffset = Math.Max(0, value)
                Catch ex As Exception
                End Try
                RaiseEvent LeftCoordChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ' Groups are shown as sorted rows: expanding and collapsing have nothing to do.
        Public Sub ExpandAllGroups()
        End Sub

        ' The detail area shows the focused row's children only.
        Public Function GetDetailView(rowHandle As Integer, relationIndex As Integer) As BaseView
            ' Only the focused row gives its detail view here, and relationIndex is ignored; the
            ' DevExpress GridView returns the detail view of any expanded master row for the
            ' relation asked for.
            If GridControl Is Nothing OrElse rowHandle <> FocusedRowHandle Then Return Nothing
            Return GridControl.m_detailView
        End Function

        Friend Sub RaiseMasterRowExpanded(rowHandle As Integer, relationIndex As Integer)
            RaiseEvent MasterRowExpanded(Me, New CustomMasterRowEventArgs(rowHandle, relationIndex))
        End Sub

        Public Sub InvalidateColumnHeader(column As GridColumn)
            ' The column is ignored and the whole DataGridView is repainted, where DevExpress
            ' repaints only that column's header.
            If IsShown Then Dgv.Invalidate()
        End Sub

        ' What lies under a point of the grid control: row, column, header or nothing.
        Public Function CalcHitInfo(pt As Point) As GridHitInfo
            Dim hi As New GridHitInfo()
            If Not IsShown Then Return hi
            Dim p As Point = Dgv.PointToClient(GridControl.PointToScreen(pt))
            Dim t As DataGridView.HitTestInfo = Dgv.HitTest(p.X, p.Y)
            Dim col As GridColumn = Nothing
            If t.ColumnIndex >= 0 Then col = TryCast(Dgv.Columns(t.ColumnIndex).Tag, GridColumn)
            Select Case t.Type
                Case DataGridViewHitTestType.Cell
                    hi.RowHandle = If(t.RowIndex >= RowCount, GridControl.NewItemRowHandle, t.RowIndex)
                    hi.Column = col
                    hi.HitTest = If(col Is Nothing, GridHitTest.RowIndicator, GridHitTest.RowCell)
                Case DataGridViewHitTestType.RowHeader
                    hi.RowHandle = If(t.RowIndex >= RowCount, GridControl.NewItemRowHandle, t.RowIndex)
                    hi.HitTest = GridHitTest.RowIndicator
                Case DataGridViewHitTestType.ColumnHeader
                    hi.Column = col
                    hi.HitTest = GridHitTest.Column
                Case DataGridViewHitTestType.TopLeftHeader
                    hi.HitTest = GridHitTest.ColumnPanel
                Case Else
                    hi.HitTest = If(Dgv.ClientRectangle.Contains(p), GridHitTest.EmptyRow, GridHitTest.None)
            End Select
            Return hi
        End Function

        Friend Overrides ReadOnly Property CheckSelector As Boolean
            Get
                Return OptionsSelection.MultiSelect AndAlso OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
            End Get
        End Property

        Protected Overrides ReadOnly Property AllowSortByUser As Boolean
            Get
                Return OptionsCustomization.AllowSort
            End Get
        End Property

        Friend Overrides Function EnterMovesNextColumn() As Boolean
            Return OptionsNavigation.EnterMoveNextColumn
        End Function

        Friend Overrides Sub ApplyOptions()
            MyBase.ApplyOptions()
            Dim g As DataGridView = Dgv
            Try
                If IsMainShown Then GridControl.FilterBox.Visible = OptionsView.ShowAutoFilterRow
                g.RowHeadersVisible = OptionsView.ShowIndicator
                If m_indicatorWidth >= 4 Then g.RowHeadersWidth = m_indicatorWidth
                Dim cellMulti As Boolean = OptionsSelection.MultiSelect AndAlso OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
                If Not cellMulti AndAlso (FocusRectStyle = DrawFocusRectStyle.RowFocus OrElse FocusRectStyle = DrawFocusRectStyle.RowFullFocus OrElse
                        (OptionsSelection.MultiSelect AndAlso OptionsSelection.MultiSelectMode = GridMultiSelectMode.RowSelect)) Then
                    g.SelectionMode = DataGridViewSelectionMode.FullRowSelect
                Else
                    g.SelectionMode = DataGridViewSelectionMode.CellSelect
                End If
                g.AllowUserToOrderColumns = OptionsCustomization.AllowColumnMoving
                g.AutoSizeColumnsMode = If(OptionsView.ColumnAutoWidth, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
                g.AutoSizeRowsMode = If(OptionsView.RowAutoHeight, DataGridViewAutoSizeRowsMode.AllCells, DataGridViewAutoSizeRowsMode.None)
                g.DefaultCellStyle.WrapMode = If(OptionsView.RowAutoHeight, DataGridViewTriState.True, DataGridViewTriState.False)
                ' The vertical bar is kept whatever VertScrollVisibility says, so Never does not
                ' hide it as it does in DevExpress.
                g.ScrollBars = If(HorzScrollVisibility = ScrollVisibility.Never, ScrollBars.Vertical, ScrollBars.Both)
                If Appearance.Row.IsFontSet Then g.DefaultCellStyle.Font = Appearance.Row.Font
                If Not Appearance.Row.GetBackColor().IsEmpty Then g.DefaultCellStyle.BackColor = Appearance.Row.GetBackColor()
                If Not Appearance.Row.GetForeColor().IsEmpty Then g.DefaultCellStyle.ForeColor = Appearance.Row.GetForeColor()
                If RowHeight > 0 Then g.RowTemplate.Height = RowHeight
            Catch ex As Exception
            End Try
        End Sub

        Friend Overrides Sub StyleCell(rowHandle As Integer, column As GridColumn, value As Object, ByRef text As String, app As AppearanceObject)
            Dim rs As New RowStyleEventArgs(rowHandle, app)
            RaiseEvent RowStyle(Me, rs)
            Dim cs As New RowCellStyleEventArgs(rowHandle, column, value, app)
            RaiseEvent RowCellStyle(Me, cs)
        End Sub

        Friend Overrides Function PaintHeader(e As DataGridViewCellPaintingEventArgs, column As GridColumn) As Boolean
            If CustomDrawColumnHeaderEvent Is Nothing Then Return False
            Dim hd As New ColumnHeaderCustomDrawEventArgs(column, New AppearanceObject()) With {
                .Graphics = e.Graphics, .Bounds = e.CellBounds, .Cache = New DevExpress.Utils.Drawing.GraphicsCache(e.Graphics)}
            hd.Info.Bounds = e.CellBounds
            hd.Info.Caption = column.GetCaption()
            hd.Painter.DrawAction = Sub() e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            hd.DefaultDrawAction = hd.Painter.DrawAction
            RaiseEvent CustomDrawColumnHeader(Me, hd)
            Return hd.Handled
        End Function

        ' CustomDrawCell while the grid paints a cell: handlers change the appearance or text, draw, or call DefaultDraw.
        Friend Overrides Function PaintCell(e As DataGridViewCellPaintingEventArgs, rowHandle As Integer, column As GridColumn) As Boolean
            If CustomDrawCellEvent Is Nothing Then Return False
            Dim app As New AppearanceObject()
            If e.CellStyle IsNot Nothing Then
                app.BackColor = e.CellStyle.BackColor
                app.ForeColor = e.CellStyle.ForeColor
            End If
            Dim text As String = Convert.ToString(e.FormattedValue)
            Dim cd As New RowCellCustomDrawEventArgs(rowHandle, column, GetRowCellValue(rowHandle, column), text, app) With {
                .Graphics = e.Graphics, .Bounds = e.CellBounds, .Cache = New DevExpress.Utils.Drawing.GraphicsCache(e.Graphics)}
            Dim painted As Boolean = False
            Dim paint As Action = Sub()
                                      If painted Then Return
                                      painted = True
                                      If Not app.GetBackColor().IsEmpty Then e.CellStyle.BackColor = app.GetBackColor()
                                      If Not app.GetForeColor().IsEmpty Then e.CellStyle.ForeColor = app.GetForeColor()
                                      If app.IsFontSet Then e.CellStyle.Font = app.Font
                                      If TypeOf Dgv.Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn Then
                                          ' Mono hands the raw field value (e.g. 1) to the check box painter: draw the tick from the column's checked value.
                                          e.Paint(e.ClipBounds, DataGridViewPaintParts.All And Not DataGridViewPaintParts.ContentForeground)
                                          Dim r As New Rectangle(e.CellBounds.X + (e.CellBounds.Width - 13) \ 2, e.CellBounds.Y + (e.CellBounds.Height - 13) \ 2, 13, 13)
                                          ControlPaint.DrawCheckBox(e.Graphics, r, If(IsChecked(column, e.Value), ButtonState.Checked, ButtonState.Normal) Or ButtonState.Flat)
                                      ElseIf cd.DisplayText = text OrElse TypeOf e.FormattedValue IsNot String Then
                                          e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
                                      Else
                                          e.Paint(e.ClipBounds, DataGridViewPaintParts.All And Not DataGridViewPaintParts.ContentForeground)
                                          Dim selected As Boolean = (e.State And DataGridViewElementStates.Selected) <> 0
                                          TextRenderer.DrawText(e.Graphics, cd.DisplayText, If(e.CellStyle.Font, Dgv.Font), e.CellBounds,
                                              If(selected, e.CellStyle.SelectionForeColor, e.CellStyle.ForeColor), TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
                                      End If
                                  End Sub
            cd.DefaultDrawAction = paint
            RaiseEvent CustomDrawCell(Me, cd)
            If Not cd.Handled Then paint()
            Return True
        End Function

        Friend Overrides Sub UpdateFooter()
            If Not IsMainShown Then Return
            Dim parts As New List(Of String)
            If OptionsView.ShowFooter Then
                For Each c As GridColumn In m_visibleCols
                    For Each si As GridColumnSummaryItem In c.Summary
                        If si.SummaryType = SummaryItemType.None Then Continue For
                        Dim text As String = si.GetDisplayText(si.SummaryValue)
                        If text <> "" Then parts.Add(c.GetCaption & ": " & text)
                    Next
                Next
            End If
            Dim f As Label = GridControl.Footer
            f.Text = String.Join("     ", parts)
            f.Visible = parts.Count > 0
        End Sub

        Friend Overrides Function RowIndicatorText(rowHandle As Integer) As String
            ' Handlers get no Graphics to draw with here; only the DisplayText they set is used,
            ' and Grid_RowPostPaint draws it right-aligned in the row header.
            Dim e As New RowIndicatorCustomDrawEventArgs(rowHandle)
            RaiseEvent CustomDrawRowIndicator(Me, e)
            Return e.Info.DisplayText
        End Function

        Friend Overrides Sub OnRowCellClick(rowHandle As Integer, column As GridColumn, button As MouseButtons, clicks As Integer, location As Point)
            Dim hi As GridHitInfo = CalcHitInfo(location)
            If column IsNot Nothing Then
                RaiseEvent RowCellClick(Me, New RowCellClickEventArgs(button, clicks, location.X, location.Y, 0, rowHandle, column, GetRowCellValue(rowHandle, column), hi))
            End If
            RaiseEvent RowClick(Me, New RowClickEventArgs(button, clicks, location.X, location.Y, 0, rowHandle, hi))
        End Sub

        Protected Overridable Sub RaisePopupMenuShowing(e As PopupMenuShowingEventArgs)
            RaiseEvent PopupMenuShowing(Me, e)
        End Sub

        Friend Overrides Sub ShowContextMenu(location As Point)
            Dim p As Point = GridControl.PointToClient(Dgv.PointToScreen(location))
            Dim hi As GridHitInfo = CalcHitInfo(p)
            ' Only Row, Column or User is chosen here; DevExpress also reports Summary, Group and
            ' AutoFilter for the footer, group panel and auto filter row.
            Dim kind As GridMenuType = GridMenuType.User
            If hi.InRow Then
                kind = GridMenuType.Row
            ElseIf hi.InColumn Then
                kind = GridMenuType.Column
            End If
            Dim menu As New DevExpress.XtraGrid.Menu.GridViewMenu(Me)
            Dim e As New PopupMenuShowingEventArgs(kind, menu, hi, p)
            RaisePopupMenuShowing(e)
            ' The menu starts with no items, so nothing shows unless handlers add some, whereas
            ' DevExpress fills its column header menu with its own items.
            If Not e.Allow OrElse e.Menu Is Nothing OrElse e.Menu.Items.Count = 0 Then Return
            e.Menu.ShowPopup(GridControl, p)
        End Sub

        ' The editor of a cell: CustomRowCellEdit handlers may give another than the column's.
        Friend Overrides Function EditorFor(rowHandle As Integer, column As GridColumn) As DevExpress.XtraEditors.Repository.RepositoryItem
            Dim e As New CustomRowCellEditEventArgs(rowHandle, column, column.ColumnEdit)
            RaiseEvent CustomRowCellEdit(Me, e)
            Return e.RepositoryItem
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Menu

    ' The menu a grid view offers on right click; handlers add and hide its items.
    Partial Public Class GridViewMenu
        Inherits DevExpress.Utils.Menu.DXPopupMenu

        Public Sub New(view As DevExpress.XtraGrid.Views.Grid.GridView)
            Me.View = view
        End Sub

        Public ReadOnly Property View As DevExpress.XtraGrid.Views.Grid.GridView
    End Class

End Namespace
