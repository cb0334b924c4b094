Imports Welvotro.Libs
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports Welvotro.AP

Public Class SM_frmFrameworkSO
    Inherits Libs.JS_Form

    Public Sub New()
        '-----
        InitializeComponent()
        '*****
    End Sub

#Region "Pro-Even"

    Public Property IsChanged() As Boolean
        Get
            Return _IsChanged
        End Get
        Set(ByVal Value As Boolean)
            _IsChanged = Value
        End Set
    End Property
    Private _IsChanged As Boolean

    Private Property List() As AP_clsFramework
        Get
            Return _List
        End Get
        Set(ByVal Value As AP_clsFramework)
            _List = Value
        End Set
    End Property
    Private _List As New AP_clsFramework

#End Region

#Region "Function"

    Private Sub Grid()
        '-----
        Dim Layout As New JS_BandLayout
        '*****
        '#Kích thước lưới
        '-----
        dgcList.Dock = DockStyle.Fill
        '#Trình bày cột
        '-----
        With Layout
            .GridID = "APFRW"
            .BandGrid = dgbList
            .Layout()
        End With
        '#Thiết lập
        '-----
        With dgbList
            .OptionsSelection.MultiSelect = True
            .OptionsCustomization.AllowSort = False
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.False
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        End With
        '*****
    End Sub

    Private Sub DataLoad()
        '-----
        List.TransID = MenuAllow.MenuID
        List.DataLoad()
        '#Thiết lập nguồn dữ liệu
        '-----
        dgcList.DataSource = List.SubData
        JS_ActionBar1.DataSource = List.SubData
    End Sub

    Private Sub ListBind()
        ' Bindings are added only once. Checking one editor is enough because all five are added
        ' together, and adding a second binding to the same property would throw.
        If nudtChangeQty.DataBindings.Count > 0 Then Exit Sub
        '*****
        txtTransName.DataBindings.Add(New Binding("Text", List.ListBind, "TransName1", True))
        nudtChangeQty.DataBindings.Add(New Binding("Value", List.ListBind, "tChangeQty", True))
        nudtChangeUnit.DataBindings.Add(New Binding("Value", List.ListBind, "tChangeUnit", True))
        ' The editor limits this to 0–100, where 0 means no automatic closing.
        nudtPerClosed.DataBindings.Add(New Binding("Value", List.ListBind, "tPerClosed", True))
        nudvPrintMenu.DataBindings.Add(New Binding("Value", List.ListBind, "vPrintMenu", True))
        nudvPrintStatus.DataBindings.Add(New Binding("Value", List.ListBind, "vPrintStatus", True))
    End Sub

#End Region

#Region "Even"

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        IsChanged = False
        '-----
        Grid()
        DataLoad()
        ListBind()
        '-----
        JS_ActionBar1.EditEnable = JS_IsRootUser
    End Sub

    Private Sub dgbList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgbList.DataSourceChanged
        ' With no rows iStatus is 0, and StatusChanged then keeps Edit off.
        iStatus = IIf(List.SubData.Rows.Count > 0, 1, 0)
    End Sub

    Private Sub dgbList_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dgbList.ShowingEditor
        ' Editors open only in edit mode (iStatus above 1, set by ClickEdit).
        If iStatus <= 1 Then Exit Sub
        If dgbList.FocusedRowHandle < 0 Then Exit Sub
        '-----
        Dim iRow As DataRow = dgbList.GetDataRow(dgbList.FocusedRowHandle)
        ' A disabled row blocks every editor except the IsDisable column itself, so the row can
        ' still be re-enabled.
        If iRow.Item("IsDisable") Then
            If dgbList.FocusedColumn.Name.Equals("IsDisable") = True Then Exit Sub
            GoTo lblDisable
        End If
        Dim sCol As String = dgbList.FocusedColumn.Name
        If sCol.StartsWith("f") = False Then Exit Sub
        ' A column named "f" plus a suffix is editable only while the row's "u" column with the
        ' same suffix is true, e.g. "fQty" checks "uQty".
        Dim uCol As String = "u" & sCol.Substring(1, sCol.Length - 1)
        If Not iRow.Item(uCol) Then GoTo lblDisable
        Exit Sub
        '*****
lblDisable:
        e.Cancel = True
    End Sub

    Private Sub dgbList_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbList.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        '-----
        Dim iRow As DataRow = dgbList.GetDataRow(e.RowHandle)
        If iRow.Item("IsDisable") Then
            ' Disabled rows stay uncoloured in the first two visible columns and are grayed from
            ' the third on.
            If e.Column.VisibleIndex > 1 Then GoTo lblDisable
            Exit Sub
        End If
        '-----
        If e.Column.Name.StartsWith("f") = False Then Exit Sub
        Dim uCol As String = "u" & e.Column.Name.Substring(1, e.Column.Name.Length - 1)
        If Not iRow.Item(uCol) Then GoTo lblDisable
        Exit Sub
        '*****
lblDisable:
        e.Appearance.BackColor = Color.Gray
        e.Appearance.BackColor2 = Color.Gray
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        '-----
        If List.ListSave = False Then Exit Sub
        '#Lưu tiếp SubList
        '-----
        If List.SubSave = False Then Exit Sub
        ' Reached only when both saves succeed; if the header save fails, the grid rows are not
        ' saved.
        IsChanged = True
        ' Reloading resets the grid source, which recomputes iStatus.
        DataLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        DataLoad()
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        '-----
        JS_ActionBar1.EditEnable = (iStatus = 1 AndAlso JS_IsRootUser = True)
        With dgbList
            ' The grid is read-only unless in edit mode.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsBehavior.AllowAddRows = DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.False
            .ActiveFilter.Clear()
        End With
    End Sub

#End Region

End Class
