' A search lookup editor built on DevExpress SearchLookUpEdit that turns the first data source it
' receives into a laid-out popup grid, sizes the popup from the row count and the first two column
' widths, and exposes key and context-menu shortcuts that raise add, find and refresh events for
' the host form. Setting DataSource first runs GridList, which lays out columns, builds the menu
' and hooks the popup and click handlers, then runs PopupSize on every assignment.
' Properties.ValueMember must be set before DataSource, because the primary key, the sorted
' lookups and the row-click selection all read it. IsRefresh is set back to False after each
' refresh, find, menu or popup action.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports DevExpress.Utils.Win
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Popup
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Data
Imports DevExpress.Data.Filtering


Public Class JS_Search
    Inherits DevExpress.XtraEditors.SearchLookUpEdit

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), ToolboxItem(False)> Public Property MenuID As String = ""
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), ToolboxItem(False)> Public Property GridID As String = ""
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), ToolboxItem(False)> Public Property AddID As String = ""
    ''' <summary>
    ''' Re-applied to the popup grid's ActiveFilterCriteria each time the popup opens, so a filter
    ''' changed between openings takes effect on the next one.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), ToolboxItem(False)> Public Property Filter As CriteriaOperator
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), ToolboxItem(False)> Public Property ShowFilterPanelMode As ShowFilterPanelMode
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), ToolboxItem(False)> Public Property ShowAutoFilterRow As Boolean = False
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), ToolboxItem(False)> Public Property IsRefresh As Boolean = False
    ''' <summary>
    ''' Stays Nothing unless the popup view is a JS_GridView when GridList runs; PopupSize and the
    ''' grid hooks are then skipped.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), ToolboxItem(False)> Private Property GridView As JS_GridView
    ''' <summary>
    ''' DataTable sources count all rows, while DataView sources count only the rows passing the
    ''' view's filter; any other source type counts as 0, which also gives the minimum popup height.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), ToolboxItem(False)> Public ReadOnly Property ItemCount As Integer
        Get
            If TypeOf Me.Properties.DataSource Is DataTable Then
                Dim tab As DataTable = TryCast(Me.Properties.DataSource, DataTable)
                If tab IsNot Nothing Then Return tab.Rows.Count Else Return 0
            ElseIf TypeOf Me.Properties.DataSource Is DataView Then
                Dim tab As DataView = TryCast(Me.Properties.DataSource, DataView)
                If tab IsNot Nothing Then Return tab.Count Else Return 0
            Else
                Return 0
            End If
        End Get
    End Property
    ''' <summary>
    ''' For a DataView the first row follows the view's current sort and filter; an empty or
    ''' unsupported source yields "".
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), ToolboxItem(False)> Public ReadOnly Property ItemFisrt As String
        Get
            If ItemCount <= 0 Then Return ""
            If TypeOf Me.Properties.DataSource Is DataTable Then
                Dim tab As DataTable = TryCast(Me.Properties.DataSource, DataTable)
                Return CStr(tab.Rows(0)(Me.Properties.ValueMember))
            ElseIf TypeOf Me.Properties.DataSource Is DataView Then
                Dim tab As DataView = TryCast(Me.Properties.DataSource, DataView)
                Return CStr(tab(0)(Me.Properties.ValueMember))
            Else
                Return ""
            End If
        End Get
    End Property
    ''' <summary>
    ''' Default property, so callers can write ctl("Col") or ctl("Col", fallback); the selected row
    ''' object is indexed late-bound by column name, and fallback is returned when no row matches
    ''' the current value.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), ToolboxItem(False)> Default Public ReadOnly Property GetColumnValue(ByVal colName As String, Optional ByVal noValue As Object = Nothing) As Object
        Get
            Dim obj As Object = GetSelectedDataRow()
            If obj Is Nothing Then
                Return noValue
            Else
                Return obj.Item(colName)
            End If
        End Get
    End Property
    ''' <summary>
    ''' A DataTable gets a fresh DataView sorted on ValueMember on each call, so Find always
    ''' searches the key column. A DataView is searched with its own Sort, so it must already be
    ''' sorted on the key; DataView.Find throws when no sort is set.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), ToolboxItem(False)> Public ReadOnly Property GetRowByKeyValue(ByVal KeyID As String) As DataRow
        Get
            If TypeOf Me.Properties.DataSource Is DataTable Then
                Dim tab As DataTable = TryCast(Me.Properties.DataSource, DataTable)
                If tab IsNot Nothing Then
                    Dim dv As New DataView(tab)
                    dv.Sort = Me.Properties.ValueMember
                    Dim i As Integer = dv.Find(KeyID)
                    If i < 0 Then
                        Return Nothing
                    Else
                        Return dv(i).Row
                    End If
                Else
                    Return Nothing
                End If
            ElseIf TypeOf Me.Properties.DataSource Is DataView Then
                Dim dv As DataView = TryCast(Me.Properties.DataSource, DataView)
                If dv IsNot Nothing Then
                    Dim i As Integer = dv.Find(KeyID)
                    If i < 0 Then
                        Return Nothing
                    Else
                        Return dv(i).Row
                    End If
                Else
                    Return Nothing
                End If
            Else
                Return Nothing
            End If

        End Get
    End Property
    ''' <summary>
    ''' Grid setup and the primary key run only when no source has been set yet. Later assignments
    ''' just swap the data and resize. The PrimaryKey line is late-bound on Object and needs
    ''' ValueMember to name an existing column.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), ToolboxItem(False)> Public Shadows Property DataSource As Object
        Get
            Return Me.Properties.DataSource
        End Get
        Set(value As Object)
            If Me.Properties.DataSource Is Nothing Then
                GridList()
                If TypeOf value Is DataTable AndAlso value IsNot Nothing Then
                    value.PrimaryKey = New DataColumn() {value.Columns(Me.Properties.ValueMember)}
                End If
            End If
            Me.Properties.DataSource = value
            PopupSize()
        End Set
    End Property
    ''' <summary>
    ''' Last popup height and width computed by PopupSize.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), ToolboxItem(False)>
    Private Property PopupH As Integer = 0
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), ToolboxItem(False)>
    Private Property PopupW As Integer = 0
    ''' <summary>
    ''' Assigning a key that has no matching row clears the value to "" rather than keeping stale
    ''' text. The single binding is then written back at once. The shared JS_Combo.IsWriting flag
    ''' stops a nested write while one is running, and Finally clears it even if WriteValue throws.
    ''' </summary>
    Public Shadows Property Text As String
        Get
            Return MyBase.Text
        End Get
        Set(value As String)
            Dim r As DataRow = GetRowByKeyValue(value)
            If r IsNot Nothing Then
                Me.EditValue = value
            Else
                Me.EditValue = ""
            End If
            If Me.DataBindings.Count = 1 AndAlso Not JS_Combo.IsWriting Then
                JS_Combo.IsWriting = True
                Try
                    Me.DataBindings(0).WriteValue()
                Finally
                    JS_Combo.IsWriting = False
                End Try
            End If
        End Set
    End Property
    Public Property IsCanEdit As Boolean = False
    Public Property IsMenuHide As Boolean = False
    Public Event DataAdd As OnDataAdd
    Public Event DataFind As OnDataFind
    Public Event DataRefresh As OnDataRefresh
    Public Event AftRefresh As OnAftRefresh

    Public Sub New()
        Me.EnterMoveNextControl = True
        Me.Properties.NullText = ""
        Me.Properties.ImmediatePopup = True
        Me.Properties.ShowClearButton = False
        Me.Properties.AllowMouseWheel = True
        Me.Properties.Mask.BeepOnError = False
        Me.Properties.ValidateOnEnterKey = True
        Me.Properties.ShowNullValuePromptWhenFocused = False
        Me.Properties.TextEditStyle = TextEditStyles.Standard
        Me.Properties.AppearanceFocused.BackColor = Color.YellowGreen
        Me.Properties.AllowDropDownWhenReadOnly = DefaultBoolean.True
        Me.Properties.AllowNullInput = DefaultBoolean.True
        Me.Properties.CharacterCasing = CharacterCasing.Upper
        Me.ShowFilterPanelMode = ShowFilterPanelMode.Default
        Me.DataBindings.DefaultDataSourceUpdateMode = DataSourceUpdateMode.OnPropertyChanged
        ' Tooltip says "Right-click to open the menu".
        Me.Properties.Buttons(0).ToolTip = "Nhấn chuột phải để gọi Menu"
    End Sub
    ''' <summary>
    ''' Order matters: columns are cleared before JS_GridLayout applies the layout for GridID, and
    ''' the view options are set afterwards so the layout does not override them.
    ''' </summary>
    Private Sub GridList()
        GridView = TryCast(Me.Properties.PopupView, JS_GridView)
        If GridView Is Nothing Then Return
        GridView.Columns.Clear()
        With New JS_GridLayout
            .GridID = GridID
            .GridView = GridView
            .Layout()
        End With
        With GridView.OptionsView
            .ShowAutoFilterRow = ShowAutoFilterRow
            .ShowFilterPanelMode = Me.ShowFilterPanelMode
            .RowAutoHeight = True
        End With

        MenuItemAdd()
        AddHandler GridView.RowCellClick, AddressOf GridView_RowCellClick
        ' The popup handler is attached here, so the search-box prefill and the Filter only act
        ' after a data source has been set.
        AddHandler Me.Popup, AddressOf Me_Popup
    End Sub
    ''' <summary>
    ''' Height is 23 pixels per row plus 150, fixed at 300 from 12 rows, and never below 200. For
    ''' example, 5 rows gives 265, 2 rows gives 196 which is raised to 200, and 0 rows gives 200.
    ''' Width is the two best-fit column widths plus 60, capped at 600. Fewer than two columns
    ''' leaves the popup size unchanged.
    ''' </summary>
    Private Sub PopupSize()
        If GridView Is Nothing Then Return
        If GridView.Columns.Count < 2 Then Return
        GridView.BestFitColumns()
        If ItemCount < 12 Then
            PopupH = (ItemCount * 23) + 150
        Else
            PopupH = 300
        End If
        If PopupH < 200 Then PopupH = 200
        PopupW = GridView.Columns(0).Width + GridView.Columns(1).Width + 60
        If PopupW > 600 Then PopupW = 600
        Me.Properties.PopupFormSize = New Size(PopupW, PopupH)
    End Sub
    ''' <summary>
    ''' Same sequence as F5, for callers reloading the list in code.
    ''' </summary>
    Public Sub ReLoad()
        RaiseEvent DataRefresh()
        IsRefresh = False
        RaiseEvent AftRefresh()
    End Sub
    Protected Overrides Sub OnGotFocus(e As EventArgs)
        MyBase.OnGotFocus(e)
        ' Selecting all on focus makes typing replace the current key instead of appending to it.
        Me.SelectAll()
    End Sub
    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        If e.Control Then
            If e.KeyCode = Keys.V Then
                ' Paste writes EditValue directly and bypasses the Text setter, so no key lookup
                ' or binding write happens here.
                MyBase.EditValue = Clipboard.GetText()
            ElseIf e.KeyCode = Keys.C Then
                Dim s As String = Convert.ToString(MyBase.EditValue)
                ' The empty check matters because Clipboard.SetText throws on an empty string.
                If s <> "" Then Clipboard.SetText(s)
            End If
        Else
            If e.KeyCode = Keys.Delete Then
                ' Goes through the shadowed Text setter, so the cleared value is written to the
                ' binding as well.
                Text = ""
                Me.ClosePopup()
            ElseIf e.KeyCode = Keys.F2 Then
                RaiseEvent DataAdd()
                RaiseEvent DataRefresh()
                IsRefresh = False
                RaiseEvent AftRefresh()
                ' A DataAdd or refresh handler may put the new record's key in AddID. The key is
                ' selected, cleared so it is used only once, and Return is sent so the editor
                ' commits and moves on.
                If Not AddID.Equals("") Then
                    Me.EditValue = AddID
                    AddID = ""
                    Me.SendKey(New KeyEventArgs(Keys.Return))
                End If
            ElseIf e.KeyCode = Keys.F3 Then
                ' Find raises no AftRefresh, matching the find menu item.
                RaiseEvent DataFind()
                IsRefresh = False
            ElseIf e.KeyCode = Keys.F5 Then
                RaiseEvent DataRefresh()
                IsRefresh = False
                RaiseEvent AftRefresh()
            End If
        End If
    End Sub
    Private Sub Me_Popup(ByVal sender As Object, ByVal e As EventArgs)
        IsRefresh = False
        ' A text of "ZZZ" opens the popup without applying Filter or prefilling the search box.
        If Me.Text.Equals("ZZZ") Then
            Return
        Else
            If Not Filter Is Nothing Then GridView.ActiveFilterCriteria = Filter
            ' Lists of 10 rows or fewer open without the current text being copied into the search
            ' box.
            If ItemCount <= 10 Then Exit Sub
            Dim popupControl As IPopupControlEx = Me
            If popupControl IsNot Nothing Then
                Dim p As PopupSearchLookUpEditForm = TryCast(popupControl.PopupWindow, PopupSearchLookUpEditForm)
                If p IsNot Nothing Then
                    ' The search box is reached by its position in the popup form's control tree
                    ' and its name "teFind". TryCast yields Nothing when the control found is not
                    ' a TextEdit.
                    Dim t As TextEdit = TryCast(p.Controls(3).Controls(0).Controls("teFind"), TextEdit)
                    If t IsNot Nothing Then
                        t.Text = Me.Text
                        t.SelectAll()
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub GridView_RowCellClick(sender As Object, e As RowCellClickEventArgs)
        If e.Button <> MouseButtons.Left Then Exit Sub
        ' The key is taken as the cell's display text, so EditValue becomes a string even for
        ' non-string key columns. Only left clicks select, which leaves right clicks free for the
        ' context menu.
        Me.EditValue = GridView.GetRowCellDisplayText(e.RowHandle, Me.Properties.ValueMember)
        Me.ClosePopup()
    End Sub
    Private Sub Me_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles Me.ButtonClick
        Select Case e.Button.Kind
            Case ButtonPredefines.Right
                ' The right-kind button clears the value to "", the same empty value used by the
                ' Text setter and by Delete.
                Me.EditValue = ""
        End Select
    End Sub
    Public Event MenuItemClick As OnMenuItemClick
    Private Sub MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent MenuItemClick(sender, e)
        IsRefresh = False
        ' Only the refresh and add items are followed by AftRefresh, matching F5 and F2;
        ' sender.Name is read late-bound from the clicked item.
        If {"mnuData", "mnuAdd"}.Contains(sender.Name) Then RaiseEvent AftRefresh()
    End Sub
    Public Sub MenuItemClear()
        If mnuStrip Is Nothing Then Exit Sub
        ' Removes the items but keeps the strip attached as the editor's ContextMenuStrip.
        mnuStrip.Items.Clear()
    End Sub
    Private Sub MenuItemAdd()
        ' With IsMenuHide set, no strip is created, so no context menu appears unless the caller
        ' adds items.
        If IsMenuHide Then Exit Sub
        MenuItemClear()
        MenuItemAdd("mnuData", "Cập nhật lại dữ liệu (F5)", "mnuData", My.Resources.pagenext_16x16)
        MenuItemAdd("mnuFind", "Tìm kiếm dữ liệu (F3)", "mnuFind", My.Resources.Apply_16x16)
        ' The add item appears only when MenuID is "CLI" or "CLO".
        If {"CLI", "CLO"}.Contains(MenuID) Then
            MenuItemAdd("mnuAdd", "Thêm mới dữ liệu (F2)", "mnuAdd", My.Resources.Add)
        End If
    End Sub
    Private mnuStrip As ContextMenuStrip
    ''' <summary>
    ''' The strip is created lazily and reassigned on each call. Every item, default or added by a
    ''' caller, routes its click to MenuItem_Click, which raises MenuItemClick.
    ''' </summary>
    Public Sub MenuItemAdd(ByVal mnName As String, ByVal mnText As String, ByVal mnTag As String, Optional ByVal mnImage As Image = Nothing)
        If mnuStrip Is Nothing Then mnuStrip = New ContextMenuStrip
        Dim mnuItem As New ToolStripMenuItem With {.Name = mnName, .Text = mnText, .Tag = mnTag, .Image = mnImage}
        mnuStrip.Items.Add(mnuItem)
        AddHandler mnuItem.Click, AddressOf MenuItem_Click
        Me.ContextMenuStrip = mnuStrip
    End Sub
    Public Delegate Sub OnAftRefresh()
    Public Delegate Sub OnDataAdd()
    Public Delegate Sub OnDataFind()
    Public Delegate Sub OnDataRefresh()
    Public Delegate Sub OnMenuItemClick(ByVal Sender As Object, ByVal e As EventArgs)
End Class
