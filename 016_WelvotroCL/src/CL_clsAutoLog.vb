' Builds the automatic list numbers for one entry and saves them under a per-instance MRowID,
' which is created once in the constructor. The usual order is: AutoGet fills DataList with the
' AutoID's parts; AutoLast fills DataLast with the last values used for the MenuID, AutoID and
' EntryID; AutoSet writes the next ListID into each part of type 3; DataSave sends the rows.
' AutoCheck is separate and only fills DataChk for the MenuID and EntryID. All the queries run
' through the shared JS_SVR object, and each call clears that object's parameters before adding
' its own.
Option Compare Text

Public Class CL_clsAutoLog
    Sub New()
        '========================================
        '2015-06-27 Du lieu luu tam
        '========================================
        MRowID = Libs.JS_Funs.JS_NewID
    End Sub
    Property MenuID As String
    Property AutoID As String
    ''' <summary>
    ''' A new ID is made for each instance, so every object saves under its own MRowID.
    ''' </summary>
    Property MRowID As String
    Property EntryID As String
    Property DataList As DataTable
    Property DataLast As DataTable
    Property DataChk As DataTable
    Sub AutoGet()
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spAutoLog_Load"

            .SqlParaClear()
            .SqlParaAdd("@AutoID", AutoID)

            DataList = .ReturnDataTable()
        End With
    End Sub
    Sub AutoLast()
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spAutoLog_Last"

            .SqlParaClear()
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@AutoID", AutoID)
            .SqlParaAdd("@EntryID", EntryID)

            DataLast = .ReturnDataTable()
        End With
    End Sub
    Sub AutoCheck()
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spAutoLog_Chk"

            .SqlParaClear()
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@EntryID", EntryID)

            DataChk = .ReturnDataTable()
        End With
    End Sub
    Sub AutoSet()
        ' With no earlier log, every row of type 3 starts its count at 1 and is formatted with
        ' that row's iChar.
        If DataLast.Rows.Count <= 0 Then
            For Each xRow As DataRow In DataList.Rows
                Dim Auto As Object = xRow.Item("AutoType")

                If Auto = 3 Then
                    xRow.Item("ListID") = Libs.JS_Funs.JS_Num2Text(1, xRow.Item("iChar"))
                End If
            Next
        Else
            ' Rows are paired by position, so DataLast needs at least as many rows as DataList, in
            ' the same order.
            For k = 0 To DataList.Rows.Count - 1
                Dim Auto As Object = DataList.Rows(k).Item("AutoType")
                If Auto = 3 Then
                    Dim ListIDLast As Object = DataLast.Rows(k).Item("ListID")
                    ' A numeric last value goes up by one; for example, ListID "007" gives 7 + 1 =
                    ' 8, which JS_Num2Text then formats with iChar. Any value that is not numeric
                    ' restarts the count at 1.
                    If IsNumeric(ListIDLast) Then
                        DataList.Rows(k).Item("ListID") = Libs.JS_Funs.JS_Num2Text(ListIDLast + 1, DataList.Rows(k).Item("iChar"))
                    Else
                        DataList.Rows(k).Item("ListID") = Libs.JS_Funs.JS_Num2Text(1, DataList.Rows(k).Item("iChar"))
                    End If
                End If
            Next
        End If
    End Sub
    Public Function DataSave() As Boolean
        '============================================
        '2015-06-27 update status de save
        '============================================
        For k = 0 To DataList.Rows.Count - 1
            If DataList.Rows(k).RowState = DataRowState.Deleted Then Continue For
            ' Unchanged rows are marked Added, so the save procedure receives every row that is
            ' not deleted.
            If DataList.Rows(k).RowState = DataRowState.Unchanged Then DataList.Rows(k).SetAdded()
            DataList.Rows(k).EndEdit()
        Next
        '=================================================
        '2015-06-27 dung stored de luu du lieu
        '=================================================
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spAutoLog_Save"

            .SqlParaClear()
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@AutoID", AutoID)
            .SqlParaAdd("@EntryID", EntryID)
            ' The fourth argument names the DataList column that fills the parameter for each row.
            .SqlParaAdd("@ARowID", SqlDbType.VarChar, 15, "ARowID")
            .SqlParaAdd("@ListID", SqlDbType.VarChar, 15, "ListID")

            Return .TableSave(DataList)
        End With
    End Function
End Class
