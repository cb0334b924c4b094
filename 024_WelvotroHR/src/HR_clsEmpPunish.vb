' Keeps one employee's disciplinary records (number, date, amount, allowance) bound to a form and
' persists them through stored procedures. ListLoad queries by EmpRowID and rebinds ListBind to
' the returned table. Later calls work on the row that ListPosition picks from the binding:
' ListSave and ListDel send it to the server, and ListExists checks it for a clashing date.
' ListWrite moves control values into that row beforehand, and ListRead moves row values back into
' the controls. The server calls never change ListData, so reload to reflect them.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Welvotro.CL.JSType
Imports Welvotro.Libs

Public Class HR_clsEmpPunish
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
    ''' Load danh sách kỷ luật
    ''' </summary>
    Public Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpPunish_Get"
            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", EmpRowID)
            ' The table is replaced, not merged, so bindings are pointed at the new instance on
            ' the next line.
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
        ' AcceptChanges right after Add makes the blank row look already committed to the table.
        ' ListSave is the only path that writes it out.
        ListData.AcceptChanges()
        ListBind.MoveLast()
        Return R
    End Function
    ''' <summary>
    ''' Copy dòng
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim R As DataRow
        R = JS_Data.JS_CopyRow(ListData, ListBind.Position)
        ' The copied row loses its key. ListSave therefore sends an empty @RowID, and ListExists
        ' compares the copy with all keyed rows of the employee.
        R("RowID") = ""
        ListBind.MoveLast
        ' After MoveLast, reading values back refreshes the bound controls so they show the copy.
        ListRead()
        Return R
    End Function
    ''' <summary>
    ''' Xóa dòng
    ''' </summary>
    Public Function ListDel() As Boolean
        ' Only the server record is removed. ListData still holds the row until reload.
        Dim R As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpPunish_Del"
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
            .SqlText = "HR_spEmpPunish_Save"
            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", EmpRowID)
            .SqlParaAdd("@RowID", R("RowID"))

            .SqlParaAdd("@PunishNo", R("PunishNo"))
            .SqlParaAdd("@PunishDate", R("PunishDate"))
            .SqlParaAdd("@PunishAmt", R("PunishAmt"))
            .SqlParaAdd("@AllowanceID", R("AllowanceID"))
            .SqlParaAdd("@Remark1", R("Remark1"))
            .SqlParaAdd("@Remark2", R("Remark2"))

            ' The logged-in user's ID is recorded with each save.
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
            ' This returns True when another record of the same employee shares PunishDate. The
            ' RowID<>@RowID clause stops a row already saved from matching itself.
            .SqlText = "SELECT EmpRowID FROM HR_tblEmpPunish WHERE ((EmpRowID=@EmpRowID) AND (PunishDate=@PunishDate) AND (RowID<>@RowID))"
            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", EmpRowID)
            .SqlParaAdd("@RowID", R("RowID"))

            .SqlParaAdd("@PunishDate", R("PunishDate"))

            ar = .ReturnDataTable()
            ' A Nothing result is treated as no duplicate.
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
        ' A negative position means nothing is current, so a detached placeholder row is returned
        ' and ListData is left unchanged.
        If ListBind.Position < 0 Then
            R = ListData.NewRow
            JS_Data.JS_FixNull(R)
        Else
            R = CType(ListBind.Current, DataRowView).Row
            ' Deleted rows are purged by AcceptChanges, and the recursive call re-reads whatever
            ' the binding now points at.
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
        ' ReadValue copies each data-source value into its bound control property.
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
        For Each bd As Binding In ListBind.CurrencyManager.Bindings
            bd.WriteValue()
        Next
    End Sub
    ''' <summary>
    ''' Đếm số dòng của bảng dữ liệu
    ''' </summary>
    Public Function ListCount() As Integer
        ' This guards against ListLoad having stored Nothing.
        If ListData Is Nothing Then
            Return 0
        Else
            Return ListData.Rows.Count
        End If
    End Function

End Class
