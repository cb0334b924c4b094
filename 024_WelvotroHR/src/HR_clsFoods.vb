' Backs a food-entry screen with a master list of records bound through ListBind and an employee
' detail table, EmpData, for the current record. Every database call goes through the shared
' JS_SVR object: the code sets a stored procedure name, clears the parameters, adds new ones, then
' executes. ListPosition supplies the current master row to the edit, delete, save and employee
' methods. ListRead pushes row values into the bound controls, and ListWrite pulls control values
' back into the row. EmpSave sends whatever EmpLoad or EmpGet last put in EmpData. SessionID is
' passed to the save, employee save and print procedures.
Imports System.Windows.Forms
Imports Welvotro.Libs
Imports Welvotro.FR
Public Class HR_clsFoods
    Public Property SessionID As String
    Public Property MenuID As String
    Public Property iSave As Byte
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource
    Public Property EmpData As New DataTable

    ''' <summary>
    ''' When IsTemp is set, only the first returned row is merged into the current row, matched on
    ''' MRowID, and the rest of the list and its binding stay as they are. Otherwise ListData is
    ''' replaced and rebound. An empty temp result changes nothing.
    ''' </summary>
    Private Sub ListQuery(where As String, IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spFoods_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@Where", where)
            If IsTemp Then
                Dim tblReturn = .ReturnDataTable
                If tblReturn IsNot Nothing Then
                    If tblReturn.Rows.Count > 0 Then
                        JS_UpdateRow(tblReturn.Rows(0), ListPosition, "MRowID")
                    End If
                End If
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Public Sub ListLoad(where As String)
        ListQuery(where, False)
    End Sub
    Public Sub ListEdit()
        Dim row = ListPosition()
        ' Single quotes in the key are doubled so the value stays inside the SQL literal, for
        ' example a'b becomes 'a''b'.
        Dim where = " WHERE (H.MRowID='" & row.Item("MRowID").ToString().Replace("'", "''") & "')"
        ListQuery(where, True)
    End Sub
    Public Function ListAdd() As DataRow
        Dim row = ListData.NewRow
        JS_FixNull(row)
        With row
            .Item("PeriodID") = JS_PeriodID
        End With
        ' Moving to the last position makes the appended row current, and ListRead then shows it
        ' in the controls.
        ListData.Rows.Add(row)
        ListBind.MoveLast()
        ListRead()
        Return row
    End Function
    Public Function ListCopy() As DataRow
        Dim row = JS_CopyRow(ListData, ListBind.Position)
        ' RowID and MRowID are cleared so ListSave creates a new record.
        row.Item("RowID") = ""
        row.Item("MRowID") = ""
        ' The cleared copy is made current and shown through the last position, in the same way
        ' ListAdd shows its new row.
        ListBind.MoveLast()
        ListRead()
        Return row
    End Function
    Public Function ListDel() As Boolean
        Dim row = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spFoods_Del"
            .SqlParaClear()
            ' On an empty list ListPosition returns a blank unattached row, so the key sent is
            ' whatever JS_FixNull left in it.
            .SqlParaAdd("@MRowID", row.Item("MRowID"))
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans
        End With
    End Function
    Public Function ListSave() As Boolean
        Dim row = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spFoods_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", row.Item("MRowID"))
            .SqlParaAdd("@BranchID", row.Item("BranchID"))
            .SqlParaAdd("@DepartID", row.Item("DepartID"))
            .SqlParaAdd("@PeriodID", row.Item("PeriodID"))
            .SqlParaAdd("@Memo1", row.Item("Memo1"))
            .SqlParaAdd("@Memo2", row.Item("Memo2"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@SessionID", SessionID)
            Dim tblReturn = .ReturnDataTable
            If tblReturn IsNot Nothing Then
                If tblReturn.Rows.Count > 0 Then
                    ' Writing back the returned key gives a new record its MRowID, so later edits
                    ' and deletes target the stored record. IsReturn supplies the result, and a
                    ' missing or empty result returns False.
                    row.Item("MRowID") = tblReturn.Rows(0).Item("MRowID")
                    Return tblReturn.Rows(0).Item("IsReturn")
                End If
            End If
            Return False
        End With
    End Function
    ''' <summary>
    ''' With no current position, the method returns a fresh row that is never added to ListData, so
    ''' callers can read fields safely but changes to it are lost. A current row that is deleted or
    ''' detached triggers AcceptChanges, and the method then calls itself to get the row now at the
    ''' current position.
    ''' </summary>
    Public Function ListPosition() As DataRow
        If ListBind.Position < 0 Then
            ' nếu không có dòng nào thì tạo dòng trống
            Dim row = ListData.NewRow
            JS_FixNull(row)
            Return row
        Else
            Dim row = CType(ListBind.Current, DataRowView).Row
            If row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached Then
                ' tình huống trong lưới grid check bỏ chọn sẽ xóa dòng của datatable
                ' sau đó mới click vào nút hủy thì posotion sẽ bị xóa -> khắc phục đoạn này
                ' cập nhật lại list và lấy lại vị trí row là được
                ListData.AcceptChanges()
                Return ListPosition()
            Else
                Return row
            End If
        End If
    End Function
    Public Sub ListRead()
        ' EndEdit commits pending edits first. Then each binding copies from the data source into
        ' its control.
        ListBind.EndEdit()
        For Each ctl As Binding In ListBind.CurrencyManager.Bindings
            ctl.ReadValue()
        Next
    End Sub
    Public Sub ListWrite()
        ' This is the reverse of ListRead: each binding copies its control's value into the data
        ' source.
        ListBind.EndEdit()
        For Each ctl As Binding In ListBind.CurrencyManager.Bindings
            ctl.WriteValue()
        Next
    End Sub
    Public Function ListCount() As Integer
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function
    Public Sub ListPrint()
        ' The report, chosen by MenuID, opens only after the procedure succeeds for this session
        ' and output name.
        If RunSP() = False Then Return
        Dim frmPara As New JS_ParaFR
        frmPara.ReportID = MenuID
        FR_MenuFR.ReportShow(frmPara)
    End Sub
    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_prtFoods"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonTrans
        End With
    End Function
#Region "Employee"
    Public Sub EmpLoad()
        Dim row = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spFoodsEmp_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", row.Item("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            ' Loads the employees saved under the current record's MRowID, replacing EmpData.
            EmpData = .ReturnDataTable
        End With
    End Sub
    Public Sub EmpGet()
        Dim row = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spFoodsEmp_Get"
            .SqlParaClear()
            .SqlParaAdd("@BranchID", row.Item("BranchID"))
            .SqlParaAdd("@DepartID", row.Item("DepartID"))
            .SqlParaAdd("@PeriodID", row.Item("PeriodID"))
            ' Fetches employees by the current row's branch, department and period instead of by
            ' saved key, and replaces EmpData.
            EmpData = .ReturnDataTable
        End With
    End Sub
    Public Function EmpSave() As Boolean
        ' Unchanged rows are marked Added so TableSave sends them along with edited rows. Modified
        ' rows keep their state, and deleted rows are skipped.
        For Each row As DataRow In EmpData.Rows
            If row.RowState = DataRowState.Deleted Then
                Continue For
            End If
            If row.RowState = DataRowState.Unchanged Then
                row.SetAdded()
            End If
            row.EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spFoodsEmp_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' The last argument of each parameter names the EmpData column that feeds it for each
            ' row.
            .SqlParaAdd("@EmpRowID", SqlDbType.VarChar, 20, "EmpRowID")
            .SqlParaAdd("@FoodsID", SqlDbType.VarChar, 20, "FoodsID")
            .SqlParaAdd("@WorkDate", SqlDbType.Date, 15, "WorkDate")
            .SqlParaAdd("@Quantity", SqlDbType.Decimal, 18, "Quantity")
            .SqlParaAdd("@Amount", SqlDbType.Decimal, 18, "Amount")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 200, "Remark")
            Return .TableSave(EmpData)
        End With
    End Function
    Public Function EmpNew() As DataRow
        Dim row = EmpData.NewRow
        JS_FixNull(row)
        With row
            ' A new employee line defaults to a quantity of 1.
            .Item("Quantity") = 1
        End With
        EmpData.Rows.Add(row)
        Return row
    End Function
#End Region
End Class
