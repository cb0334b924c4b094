' Holds one employee's address rows in a DataTable behind a BindingSource and exchanges them with
' SQL Server stored procedures through the shared JS_SVR object. ListLoad fills the table for
' EmpRowID. ListSave, ListDel and DataExists all act on the row that ListPosition resolves from
' the binding's current position. ListLoad must run first, because the constructor's empty table
' has no columns and R("RowID") would throw on it.
Imports Welvotro.SVR.SqlSvr
Imports System.Data
Imports Welvotro.Libs.JS_Data
Imports Welvotro.Libs.JS_DateTime
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Message
Imports Welvotro.Libs.JS_String

Public Class HR_clsEmpAddr
    Property EmpRowID As String
    Property EmpID As String
    Property EmpName As String
    Property iSave As Byte
    Property ListData As DataTable = New DataTable
    Property ListBind As BindingSource = New BindingSource

    Sub New()
        ListData = New DataTable
        ListBind = New BindingSource
    End Sub

    ''' <summary>
    ''' ListData is replaced by a new table, so the BindingSource has to be repointed afterwards or
    ''' it would keep showing the old one.
    ''' </summary>
    Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpAddr_Get"
            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", EmpRowID)

            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub

    ''' <summary>
    ''' AcceptChanges right after Add leaves the row Unchanged rather than Added, and MoveLast makes
    ''' it current.
    ''' </summary>
    Function ListAdd() As DataRow
        Dim R As DataRow

        R = ListData.NewRow
        JS_FixNull(R)
        ListData.Rows.Add(R)
        ListData.AcceptChanges()
        ListBind.MoveLast()
        Return R
    End Function

    ''' <summary>
    ''' The copy's RowID is blanked so it does not carry the source row's key, and ListRead
    ''' refreshes the controls for the row MoveLast lands on.
    ''' </summary>
    Function ListCopy() As DataRow
        Dim R As DataRow

        R = JS_CopyRow(ListData, ListBind.Position)
        R("RowID") = ""
        ListBind.MoveLast()
        ListRead()
        Return R
    End Function

    Function ListDel() As Boolean
        Dim R As DataRow
        R = ListPosition()

        ' Only the key is sent, and the row stays in ListData until the next ListLoad.
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpAddr_Del"
            .SqlParaClear()
            .SqlParaAdd("@RowID", R("RowID"))
            Return .ExecNonTrans
        End With
    End Function

    Function ListSave() As Boolean
        Dim R As DataRow
        R = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpAddr_Save"
            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", EmpRowID)
            .SqlParaAdd("@RowID", R("RowID"))
            .SqlParaAdd("@Addr", R("Addr"))
            .SqlParaAdd("@Tel", R("Tel"))
            .SqlParaAdd("@Contact", R("Contact"))
            .SqlParaAdd("@RentAmt", R("RentAmt"))
            .SqlParaAdd("@AllowanceID", R("AllowanceID"))
            .SqlParaAdd("@Date1", R("Date1"))
            .SqlParaAdd("@Remark1", R("Remark1"))
            .SqlParaAdd("@Remark2", R("Remark2"))
            .SqlParaAdd("@IsRent", R("IsRent"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            Return .ExecNonTrans
        End With
    End Function

    Function DataExists() As Boolean
        Dim R As DataRow = ListPosition()

        ' Returns True when another row of this employee has the same Date1. Excluding the current
        ' RowID keeps an edited row from matching itself.
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT EmpRowID" &
                " FROM HR_tblEmpAddr" &
                " WHERE ((EmpRowID=@EmpRowID) AND (Date1=@Date1) AND (RowID<>@RowID))"
            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", EmpRowID)
            .SqlParaAdd("@RowID", R("RowID"))
            .SqlParaAdd("@Date1", R("Date1"))

            Dim dt As DataTable = .ReturnDataTable

            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then Return True
            Return False
        End With
    End Function

    ''' <summary>
    ''' With no current row (Position -1, as on an empty list), this returns a blank row that is
    ''' never added to ListData. A Deleted or Detached current row is cleared by AcceptChanges,
    ''' which drops deleted rows, and the lookup then repeats.
    ''' </summary>
    Function ListPosition() As DataRow
        Dim R As DataRow

        If ListBind.Position < 0 Then
            R = ListData.NewRow
            JS_FixNull(R)
        Else
            R = CType(ListBind.Current, DataRowView).Row
            If R.RowState = DataRowState.Deleted OrElse R.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                R = ListPosition()
            End If
        End If
        Return R
    End Function

    ''' <summary>
    ''' EndEdit commits any pending edit before each binding reloads its control from the row.
    ''' ListWrite pushes values the other way.
    ''' </summary>
    Sub ListRead()
        Dim Bind As Binding

        ListBind.EndEdit()
        For Each Bind In ListBind.CurrencyManager.Bindings
            Bind.ReadValue()
        Next
    End Sub

    Sub ListWrite()
        Dim Bind As Binding

        ListBind.EndEdit()
        For Each Bind In ListBind.CurrencyManager.Bindings
            Bind.WriteValue()
        Next
    End Sub

    Function ListCount() As Integer
        If ListData Is Nothing Then
            Return 0
        Else
            Return ListData.Rows.Count
        End If
    End Function
End Class
