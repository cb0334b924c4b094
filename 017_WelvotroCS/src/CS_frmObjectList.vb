' Loads the objects for a chosen data ID through a stored procedure, lets the user select grid
' cells and assign a staff member and a payment, then saves each selected row through a second
' stored procedure. On form load the grid layout, its two lookup editors and the data-ID combo are
' prepared. The Add button loads rows. Save validates, writes, then reloads the grid. BefSave(1)
' checks only the data ID, while BefSave(0) also checks every selected row for missing staff or
' payment values.
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid


Public Class CS_frmObjectList
    Inherits JS_Form

#Region "PROPERTY & FUNCTION"

    ''' <summary>
    ''' Holds the table from the last load, which is also bound to the grid; BefSave reads its
    ''' HasErrors after flagging cells, so saving works only on this loaded table.
    ''' </summary>
    Private Property ListData As DataTable

    ''' <summary>
    ''' DEFINE GRID
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill

        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With

        With dgvList
            .IsCustomSelection = True
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
        End With

        ' The staff lookup is filled only with employees and the payment lookup only with unlocked
        ' payments, which limits what a row can be assigned.
        Dim cboStaffID As JS_ComboX = TryCast(dgvList.Columns("StaffID").ColumnEdit, JS_ComboX)
        With New CL.CL_cmbObjectList
            .ComboX = cboStaffID
            .Where = " WHERE (IsEmployee=1)"
            .DataLoad()
        End With

        Dim cboPaymentID As JS_ComboX = TryCast(dgvList.Columns("PaymentID").ColumnEdit, JS_ComboX)
        With New CL.CL_cmbPaymentList
            .ComboX = cboPaymentID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        With New CL.CS_cmbDataList
            .Combo = cmbDataID
            .DataLoad()
        End With

        ' When exactly one data ID exists it is preselected, so the user can load without picking.
        If cmbDataID.ItemCount = 1 Then cmbDataID.ItemIndex = 0

    End Sub

    ''' <summary>
    ''' DEFINE DATALOAD
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DataLoad()
        ' Step 1 only requires a data ID, so loading does not need any row selection.
        If Not BefSave(1) Then Exit Sub

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CS_spObjectList_Get"
            .SqlParaClear()

            .SqlParaAdd("@DataID", cmbDataID.Text)
            ListData = .ReturnDataTable()

        End With

        dgcList.DataSource = ListData
        dgvList.BestFitColumns()
    End Sub

    ''' <summary>
    ''' DEFINE DATASAVE
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function DataSave()
        ' Each selected row is sent in its own call. The first failed call stops the loop and
        ' returns False, and rows sent before it stay saved.
        For Each drSel As DataRow In dgvList.CheckSelection.SelectedRows
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "CS_spObjectList_Save"
                .SqlParaClear()

                .SqlParaAdd("@DataID", cmbDataID.Text)
                .SqlParaAdd("ObjectID", drSel("ObjectID"))
                .SqlParaAdd("StaffID", drSel("StaffID"))
                .SqlParaAdd("PaymentID", drSel("PaymentID"))
                .SqlParaAdd("@CreatorID", JS_LoginID)

                If Not .ExecNonQuery() Then Return False
            End With
        Next

        Return True
    End Function

    ''' <summary>
    ''' DEFINE BEFSAVE
    ''' </summary>
    ''' <param name="iStep"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function BefSave(iStep As Byte) As Boolean
        ' Errors left from an earlier attempt are cleared first, so only this run's problems are
        ' reported.
        JS_ErrorPro.Clear()
        dgvList.ErrorReset()
        JS_ActionBar1.MsgClear()

        If JS_Funs.JS_ErrorValidate(cmbDataID, "") Then Return False
        ' Step 1 ends here. Any other step goes on to the row checks.
        If iStep = 1 Then Return True

        If dgvList.CheckSelection.SelectedCount <= 0 Then
            JS_ActionBar1.MsgSet = "Anh/Chị chưa chọn dữ liệu để thừa hưởng."
            ' Save stays enabled while rows exist, so the user can select some and try again.
            JS_ActionBar1.SaveEnable = dgvList.RowCount > 0
            Return False
        End If

        For intRow As Integer = 0 To dgvList.CheckSelection.SelectedCount - 1
            Dim drSel As DataRow = dgvList.CheckSelection.SelectedRows(intRow)

            With drSel
                ' SelectedIndex gives the grid row handle for the i-th selected row. Blank display
                ' text marks the cell in error, and the column is shown so the user can see the
                ' flagged cell.
                If dgvList.GetRowCellDisplayText(dgvList.CheckSelection.SelectedIndex(intRow), "StaffID").Equals("") Then
                    .SetColumnError("StaffID", "Ô (Cell) này bắt buộc nhập.")
                    dgvList.Columns("StaffID").Visible = True

                End If

                If dgvList.GetRowCellDisplayText(dgvList.CheckSelection.SelectedIndex(intRow), "PaymentID").Equals("") Then
                    .SetColumnError("PaymentID", "Ô (Cell) này bắt buộc nhập.")
                    dgvList.Columns("PaymentID").Visible = True
                End If

                ' A row with any flagged cell also gets a row-level message.
                If .HasErrors Then .RowError = "Dòng này có Ô (Cell) bị báo lỗi"

            End With
        Next

        ' Cell errors set above make the table report errors, so one empty cell in any selected
        ' row blocks the whole save.
        If ListData.HasErrors Then
            JS_ActionBar1.MsgSet = "Danh sách dữ liệu Ô (Cell) bị báo lỗi."
            Return False
        End If

        Return True
    End Function

#End Region

#Region "EVENTS"
    ''' <summary>
    ''' EVENT LOAD FORM
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Grid()

        iStatus = 1
        JS_ActionBar1.IsAllow = False
    End Sub

    ''' <summary>
    ''' EVENT CHANGE DATA ID
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbDataID_TextChanged(sender As Object, e As EventArgs) Handles cmbDataID.TextChanged
        ' Shows the name column of the chosen data ID next to the combo.
        txtDataName.Text = cmbDataID.GetColumnValue("DataName")

    End Sub

    ''' <summary>
    ''' EVENT CHANCE GRID VIEW
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        JS_ActionBar1.SaveEnable = dgvList.RowCount > 0
    End Sub

    ''' <summary>
    ''' EVENT CLICK ADD
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub JS_ActionBar1_ClickAdd(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        DataLoad()
    End Sub

    ''' <summary>
    ''' EVENT CLICK SAVE
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' Both failures jump to SaveSet to reset the Save button. On success the grid is reloaded
        ' to show the saved assignments before the alert.
        If Not BefSave(0) Then GoTo SaveSet

        If Not DataSave() Then GoTo SaveSet
        DataLoad()
        JS_Funs.JS_ShowAlert(Me, "Thừa hưởng dữ liệu thành công.", "Thông báo . . .")
        Exit Sub

SaveSet:
        JS_ActionBar1.SaveEnable = dgvList.RowCount > 0

    End Sub

#End Region
End Class
