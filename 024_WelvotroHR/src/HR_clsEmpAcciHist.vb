' Edits an employee's accident history one record at a time, working on the row under ListBind.
' ListLoad fetches the records by EmpRowID. ListSave, ListDel and ListExists each take their
' fields from the row ListPosition returns. ListSave sends iSave and the login ID, and it stores
' the RowID returned in the row. After that, later saves, deletes and duplicate checks use that
' RowID.
Imports System.Data
Imports System.Data.SqlClient
Imports Welvotro.Libs
Imports Welvotro.SVR


Public Class HR_clsEmpAcciHist
    Public Property EmpRowID As String
    Public Property EmpID As String
    Public Property EmpName As String
    Public Property iSave As Byte
#Region "ListData"
    Public Property ListData As DataTable = New DataTable
    Public Property ListBind As BindingSource = New BindingSource
#End Region
    Public Sub New()
        ListData = New DataTable
        ListBind = New BindingSource
    End Sub

#Region "Function"
    Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpAcciHist_Get"
            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", EmpRowID)
            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With
    End Sub

    Function ListAdd() As DataRow
        Dim dr As DataRow
        dr = ListData.NewRow
        JS_FixNull(dr)
        ListData.Rows.Add(dr)
        ' The new row is accepted at once and sits in ListData as Unchanged. It reaches the server
        ' only when ListSave runs on it as the current row.
        ListData.AcceptChanges()
        ListBind.MoveLast()
        Return dr
    End Function

    Function ListCopy() As DataRow
        Dim dr As DataRow
        dr = JS_Data.JS_CopyRow(ListData, ListBind.Position)
        ' The copy's RowID is blanked so it does not carry the key of the record it came from.
        dr("RowID") = ""
        ListBind.MoveLast()
        ListRead()
        Return dr
    End Function

    Function ListDel() As Boolean
        Dim dr As DataRow
        ' The row to delete is the current one. Only its RowID is sent, so EmpRowID plays no part
        ' here.
        dr = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpAcciHist_Del"
            .SqlParaClear()
            .SqlParaAdd("@RowID", dr("RowID"))
            Return .ExecNonTrans()
        End With
    End Function

    Function ListSave() As Boolean
        Dim dr As DataRow
        ' ListSave does not call ListWrite before reading the row. Control edits reach the row
        ' only if something has already written them, for example ListExists, which calls
        ' ListWrite first.
        dr = ListPosition()
        ''修改插入语句
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpAcciHist_Save"
            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", EmpRowID)
            .SqlParaAdd("@RowID", dr("RowID"))
            .SqlParaAdd("@AcciType", dr("AcciType"))
            .SqlParaAdd("@AcciDate", dr("AcciDate"))
            .SqlParaAdd("@ObjectID", dr("ObjectID"))
            .SqlParaAdd("@InsurAmt", dr("InsurAmt"))
            .SqlParaAdd("@InsurDate", dr("InsurDate"))
            .SqlParaAdd("@DonateAmt", dr("DonateAmt"))
            .SqlParaAdd("@DonateDate", dr("DonateDate"))
            .SqlParaAdd("@Remark1", dr("Remark1"))
            .SqlParaAdd("@Remark2", dr("Remark2"))
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            Dim ar As DataTable
            ar = .ReturnDataTable
            ' The first result row gives the record's RowID, which is written into the current
            ' row, and an IsReturn flag, which becomes the result. If no rows come back, the
            ' result is False.
            If Not ar Is Nothing AndAlso ar.Rows.Count > 0 Then
                dr("RowID") = ar.Rows(0)("RowID")
                ' After RowID is set, the control values are copied into the row again.
                ListWrite()
                Return CBool(ar.Rows(0)("IsReturn"))
            End If
            Return False
        End With
    End Function

    Function ListExists() As Boolean
        Dim dr As DataRow
        ' Control values go into the row first, so the check uses the date just entered rather
        ' than the date last saved.
        ListWrite()
        dr = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' Looks for another record of the same employee on the same AcciDate. Excluding the
            ' current RowID stops a saved record from matching itself. For example, editing record
            ' R dated D finds a match only if some other record of that employee is also dated D.
            .SqlText = "SELECT EmpRowID FROM HR_tblEmpAcciHist WHERE ((EmpRowID=@EmpRowID) AND (AcciDate=@AcciDate) AND (RowID<>@RowID))"
            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", EmpRowID)
            .SqlParaAdd("@RowID", dr("RowID"))
            .SqlParaAdd("@AcciDate", dr("AcciDate"))
            Dim ar As DataTable
            ar = .ReturnDataTable
            If Not ar Is Nothing AndAlso ar.Rows.Count > 0 Then Return True
            Return False
        End With
    End Function

    Function ListPosition() As DataRow
        '获取当前的数据行
        Dim dr As DataRow
        If ListBind.Position < 0 Then
            dr = ListData.NewRow
            JS_FixNull(dr)
        Else
            dr = CType(ListBind.Current, DataRowView).Row
            ' Same fallback as in the allowance value list: deleted rows are cleared, and the
            ' lookup repeats until it reaches a live row or a fresh one.
            If dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                dr = ListPosition()
            End If
        End If
        Return dr
    End Function

    Sub ListRead()
        '当前数据行ListData->Control
        ListBind.EndEdit()
        Dim b As Binding
        For Each b In ListBind.CurrencyManager.Bindings
            b.ReadValue()
        Next
    End Sub

    Sub ListWrite()
        '当前Control数据->ListData
        ListBind.EndEdit()
        Dim b As Binding
        For Each b In ListBind.CurrencyManager.Bindings
            b.WriteValue()
        Next
    End Sub

    Function ListCount() As Integer
        ' Returns 0 when ListLoad has left ListData as Nothing.
        If ListData Is Nothing Then Return 0
        Return ListData.Rows.Count
    End Function

#End Region
End Class
