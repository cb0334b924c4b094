' Loads the rows for the data ID chosen in cmbDataID into a checkbox multi-select grid, and saves
' the rows the user ticks. Loading runs the CS_spItemUM_Get stored procedure only after the combo
' passes validation. Saving runs in a fixed order. BefSave validates first, then TempSave stores
' the UMID of every ticked row under the menu's SessionID and MenuID. Only if that succeeds does
' DataSave run CS_spItemUM_Save with the same SessionID. A successful save reloads the grid and
' shows an alert.
Imports System.Data.SqlClient

Imports Welvotro.Libs

Imports Welvotro.AP
Imports Welvotro.CL


Public Class CS_frmItemUM : Inherits JS_Form

#Region "Declare Of variable"

    ''' <summary>
    ''' Holds the latest result of DataLoad and is replaced on every load; it is the grid's data
    ''' source.
    ''' </summary>
    Dim WithEvents ListData As DataTable

#End Region

#Region "Private functions, subs"

    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill

        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With

        With dgvList
            .OptionsSelection.MultiSelect = True
            ' CheckBoxRowSelect makes GetSelectedRows return the ticked rows, which BefSave counts
            ' and TempSave reads.
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With

        With New CS_cmbDataList
            .Combo = cmbDataID
            .DataLoad()
        End With

        'Gán value cho combo
        If cmbDataID.ItemCount = 1 Then cmbDataID.ItemIndex = 0
    End Sub

    Private Sub DataLoad()
        ' Step 1 checks only the combo, so loading needs no ticked rows.
        If Me.BefSave(1) = False Then Exit Sub
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CS_spItemUM_Get"
            .SqlParaClear()
            .SqlParaAdd("@DataID", cmbDataID.Text)
            ListData = .ReturnDataTable()
        End With

        dgcList.DataSource = ListData
        dgvList.BestFitColumns()
    End Sub

    Private Function DataSave()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CS_spItemUM_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", MenuAllow.ParaFR.SessionID)
            .SqlParaAdd("@DataID", cmbDataID.Text)
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            Return .ExecNonQuery()
        End With
    End Function

    Private Function TempSave()
        Dim NewItem As New CZ_clsSelectedList
        With NewItem
            .SessionID = MenuAllow.ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .DataDel()

            'Thực hiện lưu lại danh sách chọn
            For iRowPos As Integer = 0 To dgvList.GetSelectedRows.Count - 1
                ' GetSelectedRows returns row handles, and GetDataRow maps each handle to its
                ' DataRow so the UMID column can be read.
                Dim SelRow As DataRow = dgvList.GetDataRow(dgvList.GetSelectedRows(iRowPos))
                .EntryID = SelRow.Item("UMID")
                .DataAdd()
            Next

            ' A False result stops ClickSave before CS_spItemUM_Save runs.
            If .DataSave = False Then Return False
        End With

        Return True
    End Function

    Private Function BefSave(ByVal iStep As Byte) As Boolean
        JS_Common.JS_ErrorPro.Clear()
        JS_ActionBar1.MsgClear()

        If JS_Funs.JS_ErrorValidate(cmbDataID, "") = True Then
            Return False
        End If

        ' Any other step value, such as 0 from ClickSave, also requires at least one ticked row.
        If iStep = 1 Then Return True

        If dgvList.GetSelectedRows.Count <= 0 Then
            JS_ActionBar1.MsgSet = "Anh/Chị chưa chọn dữ liệu để thừa hưởng."
            ' Save stays enabled while rows exist, so the user can tick rows and retry.
            JS_ActionBar1.SaveEnable = dgvList.RowCount > 0
            Return False
        End If

        Return True
    End Function

#End Region

#Region "Raise events"

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call Grid()
        iStatus = 1
    End Sub

    Private Sub cmbDataID_TextChanged(sender As Object, e As EventArgs) Handles cmbDataID.TextChanged
        txtDataName.Text = cmbDataID.GetColumnValue("DataName")
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' An empty result from CS_spItemUM_Get disables Save.
        JS_ActionBar1.SaveEnable = dgvList.RowCount > 0
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        Call DataLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Me.BefSave(0) = False Then GoTo LaySave
        If Not TempSave() Then GoTo LaySave
        If Not DataSave() Then GoTo LaySave

        ' Reloading rebinds the grid, which fires DataSourceChanged and resets SaveEnable.
        Call DataLoad()

        JS_Funs.JS_ShowAlert(Me, "Thừa hưởng dữ liệu thành công.", "Thông báo . . .")
        Exit Sub

LaySave:
        ' Every failed step jumps here and leaves Save enabled only if the grid still has rows.
        JS_ActionBar1.SaveEnable = dgvList.RowCount > 0
    End Sub


#End Region

End Class
