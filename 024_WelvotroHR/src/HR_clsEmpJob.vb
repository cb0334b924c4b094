' Keeps one employee's job-assignment records (branch, department, title, level, decision number)
' in memory for a Windows Forms screen and sends changes to the database through stored
' procedures. ListLoad fills ListData for EmpRowID and binds it to ListBind. ListAdd and ListCopy
' append rows to that table. ListSave, ListDel and ListExists all act on the row that ListPosition
' resolves from the binding. Call ListWrite first so that row holds what the controls show. Saves
' and deletes touch only the database, so ListData stays stale until the next ListLoad.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Welvotro.CL.JSType
Imports Welvotro.Libs

Public Class HR_clsEmpJob
    Public Property EmpRowID As String
    Public Property EmpID As String
    Public Property EmpName As String
    Public Property iSave As Byte
    Public Property ListData As DataTable = New DataTable()
    Public Property ListBind As BindingSource = New BindingSource()
    ''' <summary>
    ''' Khởi tạo
    ''' </summary>
    Sub New()
        ListData = New DataTable()
        ListBind = New BindingSource()
    End Sub
    ''' <summary>
    ''' Load danh sách quá trình công tác
    ''' </summary>
    Public Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpJob_Get"
            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", EmpRowID)
            ' ListData is replaced by the returned table rather than refilled, so anything holding
            ' the previous DataTable stops seeing this list. EmpRowID is the only filter and must
            ' be set first.
            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With
    End Sub
    ''' <summary>
    ''' Thêm dòng
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim R As DataRow
        R = ListData.NewRow
        JS_Data.JS_FixNull(R)
        ListData.Rows.Add(R)
        ' Committing at once leaves the new row Unchanged rather than Added, so row states never
        ' flag it as unsaved. Only ListSave persists it.
        ListData.AcceptChanges()
        ' If ListBind has no sort or filter, the last position is the row just added, so
        ' ListPosition then returns it.
        ListBind.MoveLast()
        Return R
    End Function
    ''' <summary>
    ''' Copy dòng
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim R As DataRow
        R = JS_Data.JS_CopyRow(ListData, ListBind.Position)
        ' A blank RowID means the RowID<>@RowID test in ListExists excludes no saved row with a
        ' key, so the copy is checked against every dated entry of the employee.
        R("RowID") = ""
        ListBind.MoveLast
        ListRead()
        Return R
    End Function
    ''' <summary>
    ''' Xóa dòng
    ''' </summary>
    Public Function ListDel() As Boolean
        ' The delete happens only on the server. The row stays in ListData until the caller
        ' removes it or reloads the list.
        Dim R As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpJob_Del"
            .SqlParaClear()
            .SqlParaAdd("@RowID", R("RowID"))
            Return .ExecNonTrans
        End With
    End Function
    ''' <summary>
    ''' Lưu danh sách
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim R As DataRow
        R = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpJob_Save"
            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", EmpRowID)
            .SqlParaAdd("@RowID", R("RowID"))

            .SqlParaAdd("@BranchID", R("BranchID"))
            .SqlParaAdd("@DepartID", R("DepartID"))
            .SqlParaAdd("@JobTitleID", R("JobTitleID"))
            .SqlParaAdd("@JobLevel", R("JobLevel"))
            .SqlParaAdd("@DecisionNo", R("DecisionNo"))
            .SqlParaAdd("@Date1", R("Date1"))
            .SqlParaAdd("@Remark1", R("Remark1"))
            .SqlParaAdd("@Remark2", R("Remark2"))

            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            Return .ExecNonTrans
        End With

    End Function
    ''' <summary>
    ''' Kiểm tra trùng lặp - Không có trùng lặp Return false, Ngược lại Return TRUE
    ''' </summary>
    Public Function ListExists() As Boolean
        Dim R As DataRow = ListPosition()
        Dim ar As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' A duplicate is another record of the same employee with the same Date1. Excluding
            ' the current RowID lets a saved row be re-saved without matching itself. For example,
            ' with saved rows A and B on one date, editing A finds B and returns True.
            .SqlText = "SELECT EmpRowID FROM HR_tblEmpJob WHERE ((EmpRowID=@EmpRowID) AND (Date1=@Date1) AND (RowID<>@RowID))"
            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", EmpRowID)
            .SqlParaAdd("@RowID", R("RowID"))
            .SqlParaAdd("@Date1", R("Date1"))
            ar = .ReturnDataTable()
            If ar IsNot Nothing AndAlso ar.Rows.Count > 0 Then
                Return True
            End If
            Return False
        End With
    End Function
    ''' <summary>
    ''' Tra dong Position
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim R As DataRow
        ' When there is no current item, as in an empty list, a fresh row from NewRow is returned
        ' without being added to ListData.
        If ListBind.Position < 0 Then
            R = ListData.NewRow
            JS_Data.JS_FixNull(R)
        Else
            R = CType(ListBind.Current, DataRowView).Row
            ' AcceptChanges commits pending deletions and drops those rows from the table, which
            ' moves the binding. The method then calls itself to read the row that is now current.
            If R.RowState = DataRowState.Deleted OrElse R.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                R = ListPosition()
            End If
        End If
        Return R
    End Function
    ''' <summary>
    ''' Đọc dữ liệu
    ''' </summary>
    Public Sub ListRead()
        ListBind.EndEdit()
        For Each bd As Binding In ListBind.CurrencyManager.Bindings
            bd.ReadValue()
        Next
    End Sub
    ''' <summary>
    ''' Ghi dữ liệu
    ''' </summary>
    Public Sub ListWrite()
        ListBind.EndEdit()
        ' Run this before ListSave or ListExists so the bound row fields hold the on-screen
        ' values. EndEdit first commits any open edit.
        For Each bd As Binding In ListBind.CurrencyManager.Bindings
            bd.WriteValue()
        Next
    End Sub
    ''' <summary>
    ''' Đếm số dòng của bảng dữ liệu
    ''' </summary>
    Public Function ListCount() As Integer
        ' ListData holds whatever ListLoad received, so a missing table counts as 0 rows.
        If ListData Is Nothing Then
            Return 0
        Else
            Return ListData.Rows.Count
        End If
    End Function

End Class
