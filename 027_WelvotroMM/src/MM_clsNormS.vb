' Loads, edits and saves a list of rows through stored procedures on the shared JS_SVR object,
' keeping them in DataList. DataLoad or Excel_Load fills DataList, DataNewRow appends default rows
' to it, and DataSave renumbers the rows and passes the table back, so DataList must be loaded
' before the other methods run. Each database call clears the JS_SVR parameters and adds its own.
Imports System.Data.SqlClient
Imports System.Data.SqlDbType
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class MM_clsNormS
    Property MRowID As String
    Property SessionID As String
    Property DataList As DataTable
    Public Sub DataLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spNormS_Get"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@IsTemp", 0)
            DataList = .ReturnDataTable()
        End With
    End Sub
    Public Function DataSave() As Boolean
        ' Unchanged rows are marked Added so TableSave receives every live row, not only edited
        ' ones, while deleted rows are skipped because their fields can't be written.
        For i = 0 To DataList.Rows.Count - 1
            If DataList.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If DataList.Rows(i).RowState = DataRowState.Unchanged Then DataList.Rows(i).SetAdded()
            ' iRow follows the loop index, so deleted rows still take a number: with three rows
            ' where the second is deleted, the live rows get 1 and 3.
            DataList.Rows(i)("iRow") = i + 1
            DataList.Rows(i).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spNormS_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@RowID", VarChar, 15, "RowID")
            .SqlParaAdd("@SItemID", VarChar, 25, "SItemID")
            .SqlParaAdd("@SColorID", VarChar, 25, "SColorID")
            .SqlParaAdd("@SSizeID", VarChar, 25, "SSizeID")
            .SqlParaAdd("@ScrapPer", [Decimal], 18, "ScrapPer")
            .SqlParaAdd("@ScrapID", VarChar, 18, "ScrapID")
            .SqlParaAdd("@Remark1", NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", NVarChar, 250, "Remark2")
            .SqlParaAdd("@iRow", Int, 8, "iRow")

            Return .TableSave(DataList)
        End With
    End Function
    Public Function DataNewRow() As DataRow
        Dim dr As DataRow = DataList.NewRow
        With dr
            .Item("RowID") = ""
            .Item("SItemID") = ""
            .Item("SColorID") = ""
            .Item("SSizeID") = ""
            .Item("ScrapPer") = 0
            .Item("ScrapID") = "UM1"
            .Item("Remark1") = ""
            .Item("Remark2") = ""
            ' The count is read before Add and includes deleted rows still in the collection.
            .Item("iRow") = DataList.Rows.Count + 1
            .Item("iDecUM1") = 0
            .Item("iDecUM2") = 0
            .Item("IsColor") = 0
            .Item("IsSize") = 0
        End With
        DataList.Rows.Add(dr)
        Return dr
    End Function
    Public Sub Excel_Load()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spNormS_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            ' This replaces DataList, so unsaved edits to the previous table are lost.
            DataList = .ReturnDataTable()
        End With
    End Sub
End Class
