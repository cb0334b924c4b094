' Lets the user pick a source dataset, load its cost items from the server, tick rows and submit
' the ticked items for inheritance. Load sets up the grid and the source combo. The Add action
' fills the grid through DataLoad. Save validates, stages the ticked CostIDs with TempSave, runs
' the save procedure with DataSave, then reloads. TempSave and DataSave are linked only by the
' menu session id, so staging must finish before the save procedure runs.
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.AP

Public Class CS_frmCostList
    '----------------------------------------------------------------------------------------------------
    'Mục đích: Theo dõi khoản mục chi phí
    '----------------------------------------------------------------------------------------------------
    Private Sub Grid()
        '----------------------------------------------------------------------------------------------------
        Me.dgcList.Dock = DockStyle.Fill

        ' The saved grid layout is applied using the menu id as the grid key.
        Dim Grd As JS_GridLayout = New JS_GridLayout()
        With Grd
            .GridID = Me.MenuAllow.MenuID
            .GridView = Me.dgvList
            .GridLayout()
        End With

        With Me.dgvList
            .OptionsSelection.MultiSelect = True
            ' Checkbox selection makes GetSelectedRows return the ticked rows, which BefSave and
            ' TempSave both read.
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With

        'Đọc dữ liệu danh mục nguồn
        Dim cmbDataList As CL.CS_cmbDataList = New CL.CS_cmbDataList
        With cmbDataList
            .Combo = Me.cmbDataID
            .DataLoad()
        End With

        'Đọc dữ liệu xong thì gán
        If Me.cmbDataID.ItemCount = 1 Then Me.cmbDataID.ItemIndex = 0

    End Sub

    Private Property ListData As DataTable
    ''' <summary>
    ''' Step 1 validates only the source combo, so loading never needs ticked rows. The query result
    ''' replaces the grid source, which fires dgvList_DataSourceChanged to update the Save button.
    ''' </summary>
    Private Sub DataLoad()
        '----------------------------------------------------------------------------------------------------
        If Me.BefSave(1) = False Then Exit Sub

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CS_spCostList_Get"
            .SqlParaClear()
            .SqlParaAdd("@DataID", Me.cmbDataID.Text)
            Me.ListData = .ReturnDataTable
        End With

        Me.dgcList.DataSource = Me.ListData
        Me.dgvList.BestFitColumns()
    End Sub

    ''' <summary>
    ''' ClickSave treats the ExecNonQuery result as a Boolean. The procedure gets no row list, only
    ''' the session id under which TempSave staged the CostIDs.
    ''' </summary>
    Private Function DataSave()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CS_spCostList_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", Me.MenuAllow.ParaFR.SessionID)
            .SqlParaAdd("@DataID", Me.cmbDataID.Text)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .ExecNonQuery
        End With
    End Function

    Private Function TempSave()
        'Dữ liệu tạm thời cần Lưu
        Dim Temp As CZ_clsSelectedList = New CZ_clsSelectedList()
        With Temp
            .SessionID = Me.MenuAllow.ParaFR.SessionID
            .MenuID = Me.MenuAllow.MenuID

            'Xóa trước
            .DataDel()
            ' Loops over the handles of the ticked rows. For example, with rows 0 and 3 ticked
            ' there are two iterations, adding two CostIDs.
            For I = 0 To Me.dgvList.GetSelectedRows.Count - 1
                Dim dr As DataRow = Me.dgvList.GetDataRow(Me.dgvList.GetSelectedRows(I))
                .EntryID = dr("CostID")
                .DataAdd()
            Next

            If .DataSave = True Then
                Return True
            Else
                Return False
            End If

        End With
    End Function

    ''' <summary>
    ''' With iStep 1 only the source choice is checked; any other value also requires at least one
    ''' ticked row. The error provider and action bar message are cleared first, so errors from an
    ''' earlier attempt do not linger.
    ''' </summary>
    Private Function BefSave(iStep As Byte) As Boolean
        '----------------------------------------------------------------------------------------------------
        JS_ErrorPro.Clear()
        Me.JS_ActionBar1.MsgClear()

        If JS_ErrorValidate(Me.cmbDataID, "") = True Then
            Return False
        End If
        If iStep = 1 Then Return True

        'Chưa chọn thì cho chọn
        If Me.dgvList.GetSelectedRows.Count <= 0 Then
            Me.JS_ActionBar1.MsgSet = "Anh/Chị chưa chọn dữ liệu để thừa hưởng."
            ' With nothing ticked, Save stays enabled only while the grid still has rows to tick.
            Me.JS_ActionBar1.SaveEnable = Me.dgvList.RowCount > 0
            Return False
        End If
        Return True
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load

        '----------------------------------------------------------------------------------------------------
        Call Grid()
        Me.iStatus = 1
    End Sub

    Private Sub cmbDataID_TextChanged(sender As Object, e As EventArgs) Handles cmbDataID.TextChanged
        '----------------------------------------------------------------------------------------------------
        Me.txtDataName.Text = Me.cmbDataID.GetColumnValue("DataName")

    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        '----------------------------------------------------------------------------------------------------
        Me.JS_ActionBar1.SaveEnable = Me.dgvList.RowCount > 0
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        '----------------------------------------------------------------------------------------------------
        Call DataLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        '----------------------------------------------------------------------------------------------------
        If Me.BefSave(0) = False Then Exit Sub
        ' If either step fails, control jumps to Finish. This skips the reload and the success
        ' alert, so the grid keeps the user's ticks for a retry.
        If Not Me.TempSave() Then GoTo Finish
        If Not Me.DataSave() Then GoTo Finish

        'Đọc lại dữ liệu
        Call DataLoad()
        Call JS_ShowAlert(Me, "Thừa hưởng dữ liệu thành công.", "Thông báo . . .")
        Exit Sub

Finish:
        Me.JS_ActionBar1.SaveEnable = Me.dgvList.RowCount > 0
    End Sub

End Class
