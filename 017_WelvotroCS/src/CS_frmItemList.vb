''' <summary>
''' Lists the items of a data source picked in a combo and lets the user tick rows to inherit them.
''' On load, the grid gets checkbox multi-select and the combo is filled. Add validates the combo
''' and loads items from a stored procedure. Save validates the ticks, then writes each ticked
''' ItemID to a selection list keyed by the session and menu. It then runs the save procedure with
''' that same SessionID, reloads the grid and runs the lot procedure. The Save button stays enabled
''' only while the grid has rows.
''' </summary>
Public Class CS_frmItemList
    Inherits Libs.JS_Form
    Private Property ListData As DataTable

    Private Sub Grid()

        dgcList.Dock = DockStyle.Fill

        Dim Gridlayout As New Libs.JS_GridLayout With {
           .GridID = MenuAllow.MenuID,
           .GridView = dgvList
        }
        Gridlayout.GridLayout()

        With dgvList
            .OptionsSelection.MultiSelect = True
            ' Ticked checkboxes are what GetSelectedRows returns, so BefSave and TempSave both
            ' work on the ticked rows.
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With

        Dim Data As New CL.CS_cmbDataList With {
            .Combo = cmbDataID
        }
        Data.DataLoad()

        'Nếu chỉ có 1 mặt hàng duy nhất thì Default ItemID = 1  
        If cmbDataID.ItemCount = 1 Then cmbDataID.ItemIndex = 0
    End Sub
    Private Sub DataLoad()
        'Dữ liệu kiểm tra trước khi Save (iStep =1 => Add/ 2 => Save)
        If Not BefSave(1) Then Exit Sub

        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CS_spItemList_Get"
            .SqlParaClear()
            .SqlParaAdd("@DataID", cmbDataID.Text)
            .SqlParaAdd("@ItemID", txtItemID.Text)
            ' Each load replaces ListData, and the DataSourceChanged handler then re-evaluates
            ' whether Save is enabled.
            ListData = .ReturnDataTable()
        End With

        dgcList.DataSource = ListData
        dgvList.BestFitColumns()
    End Sub
    Private Function DataSave()
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CS_spItemList_Save"
            .SqlParaClear()
            ' This is the same SessionID under which TempSave stored the ticked ItemIDs.
            .SqlParaAdd("@SessionID", MenuAllow.ParaFR.SessionID)
            .SqlParaAdd("@DataID", cmbDataID.Text)
            .SqlParaAdd("@CreatorID", Libs.JS_Common.JS_LoginID)
            Return .ExecNonQuery()
        End With
    End Function
    Private Function TempSave()
        Dim SelectedList As New AP.CZ_clsSelectedList With {
            .SessionID = MenuAllow.ParaFR.SessionID,
            .MenuID = MenuAllow.MenuID
        }
        ' The list is emptied first, then given one entry per ticked row, then saved in one call.
        SelectedList.DataDel()

        For Idx As Integer = 0 To dgvList.GetSelectedRows.Count - 1
            ' GetSelectedRows yields grid row handles, so each one is mapped back to its DataRow
            ' to read ItemID.
            Dim dr As DataRow = dgvList.GetDataRow(dgvList.GetSelectedRows()(Idx))

            With SelectedList
                .EntryID = CStr(dr("ItemID"))
                .DataAdd()
            End With
        Next

        If SelectedList.DataSave() Then
            Return True
        Else
            Return False
        End If
    End Function
    Private Sub LotAdd()
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemLot_Add"
            .SqlParaClear()
            .SqlParaAdd("@ItemID", "")
            .ExecNonQuery()
        End With
    End Sub
    Private Function BefSave(iStep As Byte) As Boolean
        Libs.JS_Common.JS_ErrorPro.Clear()
        JS_ActionBar1.MsgClear()

        If Libs.JS_Funs.JS_ErrorValidate(cmbDataID, "") Then Return False

        ' Any other step value, such as the 0 passed by Save, goes on to the selection check.
        If iStep = 1 Then Return True

        If dgvList.GetSelectedRows.Count <= 0 Then
            JS_ActionBar1.MsgSet = "Anh/Chị chưa chọn dữ liệu để thừa hưởng."
            ' For example, if 5 rows are shown but none are ticked, the message appears and Save
            ' stays enabled so the user can tick rows and retry.
            JS_ActionBar1.SaveEnable = dgvList.RowCount > 0
            Return False
        End If

        Return True
    End Function

#Region "Private Sub"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Grid()
        iStatus = 1
    End Sub
    Private Sub cmbDataID_TextChanged(sender As Object, e As EventArgs) Handles cmbDataID.TextChanged
        txtDataName.Text = cmbDataID.GetColumnValue("DataName")
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        JS_ActionBar1.SaveEnable = dgvList.RowCount > 0
    End Sub
#End Region

#Region "Action bar"
    Private Sub JS_ActionBar1_ClickAdd(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        DataLoad()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        'Dữ liệu kiểm tra trước khi Save (iStep =1 => Add/ 2 => Save)
        If Not BefSave(0) OrElse Not TempSave() OrElse Not DataSave() Then
            JS_ActionBar1.SaveEnable = dgvList.RowCount > 0
            Exit Sub
        End If

        ' The grid is reloaded after a successful save, before the lot procedure runs.
        DataLoad()
        LotAdd()

        Libs.JS_Funs.JS_ShowAlert(Me, "Thừa hưởng dữ liệu thành công.", "Thông báo . . .")
    End Sub

#End Region

End Class
