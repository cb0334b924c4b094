' Loads the machine run hours for one WorkDate into a DataTable bound through a BindingSource, and
' saves the whole edited table back through one stored procedure. WorkDate must be set before
' ListLoad.
Imports System.Data
Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Columns
Imports Welvotro.Libs

Public Class EM_clsMachineRun

    Public Property MenuID As String
    Public Property WorkDate As Date
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource

#Region " 数据操作(列表) "

    Public Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spMachineRun_Find"
            .SqlParaClear()
            .SqlParaAdd("@WorkDate", WorkDate)
            ListData = .ReturnDataTable
        End With
        ListBind.DataSource = ListData
    End Sub

    Public Function ListSave() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spMachineRun_Save"
            .SqlParaClear()
            ' These four parameters carry a type, size and source column name instead of a value.
            ' MenuID and CreatorID are passed as fixed values.
            .SqlParaAdd("@MachineID", SqlDbType.VarChar, 25, "MachineID")
            .SqlParaAdd("@WorkDate", SqlDbType.Date, 18, "WorkDate")
            .SqlParaAdd("@RunHour", SqlDbType.Decimal, 18, "RunHour")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 250, "Remark")
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            ' The whole table goes to TableSave, and its result is returned.
            ListSave = .TableSave(ListData)
        End With
    End Function

#End Region

End Class
