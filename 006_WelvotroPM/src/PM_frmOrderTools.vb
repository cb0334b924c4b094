' Shows and edits the tool lines of one order, and the header fields come from the order row held
' in List. Load fills the header, sets up the grid and lookup, and then binds List.ToolsData to
' both the grid and the action bar. The action bar status, held in iStatus, decides whether the
' grid can be edited. Changing a tool code copies its name and unit from the lookup. Save and Undo
' both end by reloading the data from List.
Option Compare Text

Imports DevExpress.XtraGrid.Views.Base
Imports Welvotro.Libs

Public Class PM_frmOrderTools
#Region "Khai báo hàm toàn cục"
    Property List As New PM_clsOrder

#End Region

#Region "Khai báo thủ tục"
    Private Sub IniGrid()
        Me.dgcItem.Dock = DockStyle.Fill

        'Grid Layout
        Dim jLayout As New JS_GridLayout
        With jLayout
            ' The layout key is the menu ID with "T" added, so menu "PM01" stores its layout under
            ' "PM01T".
            .GridID = Me.MenuAllow.MenuID & "T"
            .GridView = Me.dgvItem
            .Layout()
        End With
        'Grid Option
        With Me.dgvItem
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
        'Searchlookup
        Dim slkToolsID As New CL.CL_slkItemList
        With slkToolsID
            .SearchX = TryCast(Me.dgvItem.Columns("ToolsID").ColumnEdit, Libs.JS_SearchX)
            ' The lookup only offers JS_dtItem rows whose iItem byte is above 0, rebuilt into a
            ' table with the same shape as JS_dtItem.
            .DataSet(JS_Linq2Table((From row As DataRow In Libs.JS_Common.JS_dtItem _
                                   Where row.Field(Of Byte)("iItem") > 0 _
                                   Select row), _
                                   Libs.JS_Common.JS_dtItem))
        End With
    End Sub

    Private Sub ToolsLoad()
        'Lưới thiết bị
        List.ToolsLoad()
        With Me.dgcItem
            .DataSource = List.ToolsData
        End With

        'Trạng thái Form
        Me.iStatus = IIf(Me.dgvItem.RowCount > 0, 1, 0)

        'ActionBar
        With JS_ActionBar1
            .DataSource = List.ToolsData
            .EditEnable = Me.MenuAllow.IsEdit
        End With
    End Sub

    Private Function IsCheckDetail() As Boolean
        IsCheckDetail = True
        dgvItem.ErrorReset()
        Me.List.ToolsData.AcceptChanges()

    End Function
#End Region

#Region "Khai báo sự kiện"
    ''' <summary>
    ''' List.ListPosition must already point at the order row before the form loads. The grid is set
    ''' up before ToolsLoad so the lookup editor exists when the data is bound.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim rowI As DataRow
        rowI = Me.List.ListPosition
        Me.txtPOID.Text = rowI("OrderID")
        Me.cldPODate.DateTime = rowI("OrderDate")
        Me.txtMemo1.Text = rowI("Memo1")

        'Khai tao grid 
        IniGrid()

        'Nạp danh sách vật tư xuất đi sữa chữa
        ToolsLoad()
    End Sub


    'Cập nhật tên vật tư tương ứng
    Private Sub dgvItem_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
        ' Cell changes made while the form is only viewing, such as during binding, do not
        ' overwrite the names.
        If Me.iStatus <= Libs.JS_Status.View Then Exit Sub
        Dim rowI As DataRow = Me.dgvItem.GetDataRow(e.RowHandle)
        If rowI Is Nothing Then Exit Sub

        Select Case e.Column.Name
            Case "ToolsID"
                Dim slk As Libs.JS_SearchX = TryCast(Me.dgvItem.Columns(e.Column.Name).ColumnEdit, Libs.JS_SearchX)
                If slk Is Nothing Then Exit Sub
                Dim strItemID As String = Me.dgvItem.GetRowCellValue(e.RowHandle, e.Column.Name)
                ' If the code is not found in the lookup, the name and unit stay as they were.
                Dim rowC = slk.GetRowByKeyValue(strItemID)
                If rowC Is Nothing Then Exit Sub
                With rowI
                    .Item("ItemName1") = rowC.Item("ItemName1")
                    .Item("UMID1") = rowC.Item("UMID1")

                End With

        End Select

    End Sub

    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        Me.iStatus = Libs.JS_Status.Edit
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        With Me.dgvItem
            ' The grid is editable only when the status is above View.
            .OptionsBehavior.ReadOnly = IIf(CInt(Me.iStatus) > Libs.JS_Status.View, False, True)
            .OptionsView.ShowAutoFilterRow = True
            ' Sorting is allowed only while the form reports that it can close.
            .OptionsCustomization.AllowSort = Me.CanClose
            ' The filter and sorting are cleared on every status change, so rows show in data
            ' order.
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        'Kiểm tra dữ liệu
        If Not IsCheckDetail() Then Exit Sub
        ' The list is reloaded only when ToolsSave returns True. A failed save leaves the edited
        ' grid as it is.
        With Me.List
            'Lưu dữ liệu
            If Not .ToolsSave() Then Exit Sub
            'Load dữ liệu từ sql
            ToolsLoad()
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undo drops unsaved edits by loading the tool list again from List.
        ToolsLoad()
    End Sub
#End Region

End Class
