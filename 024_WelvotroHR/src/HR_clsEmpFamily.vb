' Manages one employee's family-member rows the same way: a DataTable bound through a
' BindingSource, loaded and saved by stored procedures via JS_SVR. Row operations depend on the
' binding's current position, which is resolved by ListPosition. Columns only exist after
' ListLoad, so that call must come first.
Imports Welvotro.SVR.SqlSvr
Imports System.Data
Imports Welvotro.Libs.JS_Data
Imports Welvotro.Libs.JS_DateTime
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Message
Imports Welvotro.Libs.JS_String

Public Class HR_clsEmpFamily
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
    ''' The BindingSource is reassigned after the load because ListData now refers to a different
    ''' table object.
    ''' </summary>
    Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpFamily_Get"
            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", EmpRowID)

            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub

    ''' <summary>
    ''' The added row is accepted at once, so its RowState is Unchanged, and MoveLast selects it.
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
    ''' Clearing RowID separates the copy from the source row's key. ListRead then updates the
    ''' controls for the last position.
    ''' </summary>
    Function ListCopy() As DataRow
        Dim R As DataRow

        R = JS_CopyRow(ListData, ListBind.Position)
        R("RowID") = ""
        ListBind.MoveLast()
        ListRead()
        Return R
    End Function

    ''' <summary>
    ''' Deletes on the server by key only, without removing the row from ListData.
    ''' </summary>
    Function ListDel() As Boolean
        Dim R As DataRow
        R = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpFamily_Del"
            .SqlParaClear()
            .SqlParaAdd("@RowID", R("RowID"))
            Return .ExecNonTrans
        End With
    End Function

    ''' <summary>
    ''' Every value comes from the current row except the owner EmpRowID, the logged-in user and
    ''' iSave, which are supplied by this object and its caller.
    ''' </summary>
    Function ListSave() As Boolean
        Dim R As DataRow
        R = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpFamily_Save"
            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", EmpRowID)
            .SqlParaAdd("@RowID", R("RowID"))
            .SqlParaAdd("@FullName", R("FullName"))
            .SqlParaAdd("@RelativeID", R("RelativeID"))
            .SqlParaAdd("@Relative", R("Relative"))
            .SqlParaAdd("@BirthDay", R("BirthDay"))
            .SqlParaAdd("@IDCard", R("IDCard"))
            .SqlParaAdd("@TaxNo", R("TaxNo"))
            .SqlParaAdd("@Occupation", R("Occupation"))
            .SqlParaAdd("@Addr", R("Addr"))
            .SqlParaAdd("@Tel", R("Tel"))
            .SqlParaAdd("@IsPIT", R("IsPIT"))
            .SqlParaAdd("@BirthNo", R("BirthNo"))
            .SqlParaAdd("@BirthFile", R("BirthFile"))
            .SqlParaAdd("@WardsID", R("WardsID"))
            .SqlParaAdd("@PeriodID1", R("PeriodID1"))
            .SqlParaAdd("@PeriodID2", R("PeriodID2"))
            .SqlParaAdd("@Remark1", R("Remark1"))
            .SqlParaAdd("@Remark2", R("Remark2"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            Return .ExecNonTrans
        End With
    End Function

    ''' <summary>
    ''' A negative Position yields a blank, detached row. A current row that is Deleted or Detached
    ''' triggers AcceptChanges to drop it, and the current row is looked up again.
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

    Sub ListRead()
        Dim Bind As Binding

        ListBind.EndEdit()
        For Each Bind In ListBind.CurrencyManager.Bindings
            Bind.ReadValue()
        Next
    End Sub

    ''' <summary>
    ''' After EndEdit, each binding writes its control's value into the current row, so call this
    ''' before ListSave.
    ''' </summary>
    Sub ListWrite()
        Dim Bind As Binding

        ListBind.EndEdit()
        For Each Bind In ListBind.CurrencyManager.Bindings
            Bind.WriteValue()
        Next
    End Sub

    ''' <summary>
    ''' Returns 0 when ListData is Nothing, otherwise the table's row count.
    ''' </summary>
    Function ListCount() As Integer
        If ListData Is Nothing Then
            Return 0
        Else
            Return ListData.Rows.Count
        End If
    End Function
End Class
