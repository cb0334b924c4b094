' Wraps a DevExpress search lookup editor with a popup grid laid out from GridID, keyboard
' shortcuts, and a right-click menu that report data actions to the host through events. The first
' assignment of DataSource builds the grid layout and menu, wires the row-click and key handlers,
' and then every assignment resizes the popup from the row count and the first two column widths.
' The editor instance is captured from the sender of the first KeyDown or Popup event, and
' EditValue reads and writes through it. F2, F5 and the menu hand loading to the host through
' DataAdd, DataRefresh and AftRefresh, while Popup applies Filter and prefills the search box.
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base

'''<summary>
''' Class SearchLookUp extentions
''' </summary>
<ToolboxItem(False)> _
Public Class JS_SearchX
    Inherits RepositoryItemSearchLookUpEdit

    ''' <summary>
    ''' Only the values CLI and CLO make MenuItemAdd include the add item.
    ''' </summary>
    <ToolboxItem(False), _
     Browsable(False), _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property MenuID As String
    ''' <summary>
    ''' Names the layout that JS_GridLayout applies to the popup grid, and is passed to the F6
    ''' column dialog.
    ''' </summary>
    <ToolboxItem(False), _
     Browsable(False), _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property GridID As String
    ''' <summary>
    ''' Read after the F2 events have run; a handler that sets it here gets that key selected, then
    ''' it is reset to empty.
    ''' </summary>
    <ToolboxItem(False), _
     Browsable(False), _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property AddID As String
    <ToolboxItem(False), _
     Browsable(False), _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property ShowFilterPanelMode As ShowFilterPanelMode
    <ToolboxItem(False), _
     Browsable(False), _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property ShowAutoFilterRow As Boolean
    ''' <summary>
    ''' Applied to the popup view on each popup only when it is not Nothing; the view options below
    ''' it are copied only in that case too.
    ''' </summary>
    <ToolboxItem(False), _
     Browsable(False), _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property Filter As CriteriaOperator
    <ToolboxItem(False), _
     Browsable(False), _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property IsRefresh As Boolean
    Public Property IsCanEdit As Boolean

    'Select (load) dữ liệu
    Private Property GridView As JS_GridView
    ''' <summary>
    ''' Stays Nothing until a KeyDown or Popup event supplies its sender, so EditValue has no effect
    ''' before then.
    ''' </summary>
    Private Property GridLookup As SearchLookUpEdit

    ''' <summary>
    ''' Worked out by PopupSize and kept only to build PopupFormSize.
    ''' </summary>
    Private Property PopupH As Integer
    Private Property PopupW As Integer

    Public Delegate Sub OnAftRefresh()
    Public Delegate Sub OnDataAdd()
    Public Delegate Sub OnDataFind()
    Public Delegate Sub OnDataRefresh()

    Public Event DataAdd As OnDataAdd '(Phim 'F2'): Nhập dữ liệu mới
    Public Event DataFind As OnDataFind '(Phim 'F3'): tìm lệnh
    Public Event DataRefresh As OnDataRefresh '(Phim 'F5'): cập nhật lại dữ liệu
    Public Event AftRefresh As OnAftRefresh '(Sau F5): cập nhật sau

    Public Sub New()
        MenuID = ""
        GridID = ""
        AddID = ""
        PopupH = 0
        PopupW = 0
        NullText = ""
        IsRefresh = False
        IsCanEdit = False
        IsMenuHide = False

        GridView = New JS_GridView

        PopupView = GridView
        ImmediatePopup = True
        AllowMouseWheel = True
        ShowClearButton = False
        Mask.BeepOnError = False
        ValidateOnEnterKey = True
        ShowAutoFilterRow = False
        ShowNullValuePromptWhenFocused = False
        CharacterCasing = CharacterCasing.Upper
        TextEditStyle = TextEditStyles.HideTextEditor
        AppearanceFocused.BackColor = Color.YellowGreen

        ShowFilterPanelMode = ShowFilterPanelMode.Default
        AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.True
        AllowNullInput = DevExpress.Utils.DefaultBoolean.True
        Buttons(0).ToolTip = "Nhấn chuột phải để hiện Menu"
    End Sub


    ''' <summary>
    ''' Called only from the DataSource setter while the base source is still Nothing, so the
    ''' layout, menu and handlers are set up once per empty-to-filled change.
    ''' </summary>
    Private Sub GridList()
        If GridView Is Nothing Then Exit Sub

        GridView.Columns.Clear()

        Dim gDef As New JS_GridLayout
        With gDef
            .GridID = GridID
            .GridView = GridView
            .Layout()
        End With
        With GridView.OptionsView
            .ShowAutoFilterRow = ShowAutoFilterRow
            .ShowFilterPanelMode = ShowFilterPanelMode
            .RowAutoHeight = True
        End With

        ' IsMenuHide must be set before the first DataSource assignment to have any effect here.
        MenuItemAdd()

        AddHandler GridView.RowCellClick, AddressOf GridView_RowCellClick
        AddHandler KeyDown, AddressOf Me_KeyDown
    End Sub

    ''' <summary>
    ''' Needs at least two columns because the width comes from the first two after best fit.
    ''' </summary>
    Private Sub PopupSize()
        If GridView.Columns.Count < 2 Then Exit Sub

        GridView.BestFitColumns()
        ' Below 12 rows each row adds 23 pixels to a 150 base, e.g. 5 rows give 265; 12 or more
        ' use a flat 300.
        If ItemCount < 12 Then
            PopupH = (ItemCount * 23) + 150
        Else
            PopupH = 300
        End If
        ' Sets a 200 floor, e.g. 2 rows give 196, which is raised to 200.
        If PopupH < 200 Then PopupH = 200
        ' Example: column widths 120 and 180 give 360; the result is capped at 600.
        PopupW = GridView.Columns(0).Width + GridView.Columns(1).Width + 60
        If PopupW > 600 Then PopupW = 600

        PopupFormSize = New Size(PopupW, PopupH)
    End Sub

    <ToolboxItem(False), _
  Browsable(False), _
  DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property ItemCount As Integer
        Get
            If TypeOf DataSource Is DataTable Then
                Dim d As DataTable = TryCast(DataSource, DataTable)
                If d IsNot Nothing Then Return d.Rows.Count
                Return 0
            ElseIf TypeOf DataSource Is DataView Then
                Dim d As DataView = TryCast(DataSource, DataView)
                If d IsNot Nothing Then Return d.Count
                Return 0
            End If
            Return 0
        End Get
    End Property
    <ToolboxItem(False), _
     Browsable(False), _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Overloads Property DataSource As Object
        Get
            Return MyBase.DataSource
        End Get
        Set(value As Object)
            If MyBase.DataSource Is Nothing Then
                'Name Grid
                GridList()
                If TypeOf value Is DataTable AndAlso value IsNot Nothing Then
                    ' ValueMember must already name a column of the table. Making it the primary
                    ' key fails if that column holds duplicate or null values.
                    value.PrimaryKey = New DataColumn() {value.Columns(ValueMember)}
                End If
            End If

            MyBase.DataSource = value
            ' Runs on every assignment, so a reloaded source also resizes the popup.
            PopupSize()
        End Set
    End Property
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs)
        If GridLookup Is Nothing Then GridLookup = TryCast(sender, SearchLookUpEdit)
        If e.Control Then
            If e.KeyCode = Keys.V Then
                ' The pasted text is used as the value directly, not matched against the list
                ' first.
                Me.EditValue = Clipboard.GetText
            ElseIf e.KeyCode = Keys.C Then
                Dim copyText As String = CStr(Me.EditValue)
                If Not String.IsNullOrEmpty(copyText) Then Clipboard.SetText(copyText)
            End If
        Else
            ' Clears to an empty string rather than Nothing.
            If e.KeyCode = Keys.Delete Then 'Xóa dữ liệu
                Me.EditValue = ""
            ElseIf e.KeyCode = Keys.F2 Then 'Nhập&Cập nhật dữ liệu
                ' The host runs its add step, then its reload and after-reload handlers, before
                ' any AddID is applied.
                RaiseEvent DataAdd()
                RaiseEvent DataRefresh()
                IsRefresh = False
                RaiseEvent AftRefresh()

                If Not AddID.Equals("") Then
                    Me.EditValue = AddID
                    AddID = ""
                    FireChanged()
                End If
            ElseIf e.KeyCode = Keys.F3 Then 'Tìm dữ liệu
                RaiseEvent DataFind()
                IsRefresh = False
            ElseIf e.KeyCode = Keys.F5 Then 'Cập nhật dữ liệu
                RaiseEvent DataRefresh()
                IsRefresh = False
                RaiseEvent AftRefresh()
            ElseIf e.KeyCode = Keys.F6 Then 'Chỉnh Grid
                ' Opens the column dialog for this grid layout and view; the dialog is disposed
                ' when it closes.
                Using fGricol As New AP_GridColu
                    With fGricol
                        .GridID = GridID
                        .GridView = GridView
                        .ShowDialog()
                    End With
                End Using
            End If
        End If
    End Sub

    Private Sub Me_Popup(sender As Object, e As EventArgs) Handles Me.Popup
        IsRefresh = False
        ' No search prefill or filter is applied when there is no value or when the value is ZZZ.
        If Me.EditValue Is Nothing Then Exit Sub
        If Me.EditValue.Equals("ZZZ") Then Exit Sub

        If GridLookup Is Nothing Then GridLookup = TryCast(sender, SearchLookUpEdit)
        If GridLookup Is Nothing Then Exit Sub
        If Not (Filter Is Nothing) Then
            TryCast(GridLookup.Properties.View, GridView).ActiveFilterCriteria = Filter
            TryCast(GridLookup.Properties.View, GridView).ActiveFilterEnabled = True
            GridLookup.Properties.View.OptionsView.ShowAutoFilterRow = ShowAutoFilterRow
            GridLookup.Properties.View.OptionsView.ShowFilterPanelMode = ShowFilterPanelMode
            GridLookup.Properties.View.OptionsView.RowAutoHeight = True
        End If


        ' The search box is only prefilled for lists of more than 10 rows.
        If ItemCount <= 10 Then Exit Sub
        Dim popupCtrl As DevExpress.Utils.Win.IPopupControlEx = GridLookup
        If popupCtrl Is Nothing Then Exit Sub
        Dim form As DevExpress.XtraEditors.Popup.PopupSearchLookUpEditForm = TryCast(popupCtrl.PopupWindow, DevExpress.XtraEditors.Popup.PopupSearchLookUpEditForm)
        If form Is Nothing Then Exit Sub
        ' Finds the search box by a fixed position in the popup form's control tree; only a
        ' TextEdit named teFind there is used.
        Dim teFind As TextEdit = TryCast(form.Controls(3).Controls(0).Controls("teFind"), TextEdit)
        If teFind Is Nothing Then Exit Sub
        teFind.Text = Me.EditValue
        teFind.SelectAll()
    End Sub
    Public Sub ReLoad()
        RaiseEvent DataRefresh()
        IsRefresh = False
        RaiseEvent AftRefresh()
    End Sub

    ''' <summary>
    ''' Hides the base member: returns an empty string and ignores writes until GridLookup has been
    ''' captured.
    ''' </summary>
    Public Property EditValue
        Get
            If GridLookup Is Nothing Then Return ""
            Return GridLookup.EditValue
        End Get
        Set(value)
            If GridLookup Is Nothing Then Exit Property
            GridLookup.EditValue = value
        End Set
    End Property

    Private Sub GridView_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Uses the display text of the ValueMember cell as the new value, then closes the
            ' popup.
            Me.EditValue = GridView.GetRowCellDisplayText(e.RowHandle, ValueMember)
            If GridLookup Is Nothing Then Exit Sub
            GridLookup.ClosePopup()
        End If
    End Sub

#Region "Right mouse click "
    Private mnuStrip As System.Windows.Forms.ContextMenuStrip

    Public Delegate Sub OnMenuItemClick(Sender As Object, e As EventArgs)
    Public Event MenuItemClick As OnMenuItemClick
    Public Property IsMenuHide As Boolean
    ''' <summary>
    ''' Every menu item reports through MenuItemClick, and the host decides the action. AftRefresh
    ''' follows only for the refresh and add items, found by the late-bound Name of the sender.
    ''' </summary>
    Private Sub MenuItem_Click(sender As Object, e As EventArgs)
        RaiseEvent MenuItemClick(sender, e)
        IsRefresh = False
        If {"mnuData", "mnuAdd"}.Contains(sender.Name) Then RaiseEvent AftRefresh()
    End Sub

    Public Sub MenuItemClear()
        If mnuStrip Is Nothing Then Exit Sub
        mnuStrip.Items.Clear()
    End Sub
    Private Sub MenuItemAdd()
        If IsMenuHide Then Exit Sub

        ' Clears first so repeated builds do not add the default items twice.
        MenuItemClear()
        MenuItemAdd("mnuData", "Cập nhật lại dữ liệu (F5)", "mnuData", My.Resources.pagenext_16x16)
        MenuItemAdd("mnuFind", "Tìm kiếm dữ liệu (F3)", "mnuFind", My.Resources.Apply_16x16)
        If New String() {"CLI", "CLO"}.Contains(MenuID) Then
            MenuItemAdd("mnuAdd", "Thêm mới dữ liệu (F2)", "mnuAdd", My.Resources.Add)
        End If
    End Sub
    ''' <summary>
    ''' Creates the menu strip on first use; the Tag is stored but not read here. Each item gets the
    ''' shared click handler.
    ''' </summary>
    Public Sub MenuItemAdd(mnuName As String, mnuText As String, mnuTag As String, Optional mnuImage As Image = Nothing)
        If mnuStrip Is Nothing Then mnuStrip = New System.Windows.Forms.ContextMenuStrip
        Dim menuItem As New ToolStripMenuItem
        With menuItem
            .Name = mnuName
            .Text = mnuText
            .Tag = mnuTag
            .Image = mnuImage
        End With
        mnuStrip.Items.Add(menuItem)
        AddHandler menuItem.Click, AddressOf MenuItem_Click

        ' Assigned again on every call so the editor always shows the current strip.
        ContextMenuStrip = mnuStrip
    End Sub

#End Region

End Class
