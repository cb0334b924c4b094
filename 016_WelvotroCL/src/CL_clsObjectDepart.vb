''' <summary>
''' Reads and saves the department settings tied to one ObjectID. ListLoad fills DataList and
''' repoints DataBind, and ListSave writes back the values held in the table. ObjectID must be set
''' before either call, since both pass it to their procedures.
''' </summary>
Public Class CL_clsObjectDepart
    Property ObjectID As String
    Property DataList As New DataTable
    Property DataBind As New BindingSource

    Public Sub ListLoad()
        With Welvotro.Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spObjectDepart_Get"
            .SqlParaClear()
            .SqlParaAdd("@ObjectID", ObjectID)
            DataList = .ReturnDataTable()
        End With
        DataBind.DataSource = DataList
    End Sub

    Public Function ListSave() As Boolean
        ' Only the first row is sent, so DataList must hold at least one row, normally from
        ' ListLoad; any further rows are ignored.
        Dim _ThisRow As DataRow = DataList.Rows(0)

        With Welvotro.Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spObjectDepart_Save"
            .SqlParaClear()
            ' ObjectID comes from the property, not the row, so the row is saved under whatever
            ' ObjectID is set at call time.
            .SqlParaAdd("@ObjectID", ObjectID)
            .SqlParaAdd("@BranchID", _ThisRow.Item("BranchID"))
            .SqlParaAdd("@SalaryAcctID", _ThisRow.Item("SalaryAcctID"))
            .SqlParaAdd("@ExpAcctID", _ThisRow.Item("ExpAcctID"))
            .SqlParaAdd("@ProjID", _ThisRow.Item("ProjID"))
            .SqlParaAdd("@JobID", _ThisRow.Item("JobID"))
            .SqlParaAdd("@CostID", _ThisRow.Item("CostID"))
            .SqlParaAdd("@iEmpMin", _ThisRow.Item("iEmpMin"))
            .SqlParaAdd("@iEmpMax", _ThisRow.Item("iEmpMax"))
            .SqlParaAdd("@iEmpAVG", _ThisRow.Item("iEmpAVG"))
            ListSave = .ExecNonQuery()
        End With

    End Function

    Public Function DataCount() As Integer
        If DataList Is Nothing Then Return 0
        Return DataList.Rows.Count
    End Function
End Class
