' Keeps a table of marital-status entries loaded by a stored procedure and bound through ListBind,
' and sends the current row to the database to save, delete or check for an existing ID. ListLoad
' must run first, since it supplies the columns that ListAdd, ListCopy and ListSave use.
' ListPosition picks the row that every database call here sends, and ListRead and ListWrite move
' values between the bound controls and that row.
Option Strict Off
Option Explicit On

Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Data

Public Class CL_clsMaritalList
    Property iSave As Byte		                '-- 0:無異動; 1:已異動; 2:新增; 3:已異動未儲存
    Property ListData As New DataTable			    '-- 資料
    Property ListBind As New BindingSource		    '-- BindingSource

    Sub New()
        '-- 初始化
        ListData = New DataTable
        ListBind = New BindingSource
    End Sub
    '-- ListLoad --------------------------------------------------------------------------------------------------------------------
    Sub ListLoad(ByVal _Where As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spMaritalList_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)
            ' Each load swaps in a new table and rebinds ListBind to it, so any unsaved rows in
            ' the old table are dropped.
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub
    '-- ListAdd ---------------------------------------------------------------------------------------------------------------------
    Function ListAdd() As DataRow
        ' NewRow takes the loaded schema, and the fields are filled so the controls and ListSave
        ' see empty strings and 0 rather than DBNull.
        Dim NewRow As DataRow = ListData.NewRow
        With NewRow
            .Item("MaritalID") = ""
            .Item("MaritalName1") = ""
            .Item("MaritalName2") = ""
            .Item("IsLocked") = 0
        End With
        ListData.Rows.Add(NewRow)
        ' MoveLast makes the appended row current, so ListPosition returns it to ListSave or
        ' ListExists.
        ListBind.MoveLast()
        ListRead()
        Return NewRow
    End Function
    '-- ListCopy --------------------------------------------------------------------------------------------------------------
    Function ListCopy() As DataRow
        ' Copies the row at the current position; only IsLocked is reset here, and every other
        ' field stays as JS_CopyRow returned it.
        Dim NewRow As DataRow = JS_CopyRow(ListData, ListBind.Position)
        With NewRow
            .Item("IsLocked") = 0
        End With
        ListBind.MoveLast()
        ListRead()
        Return NewRow
    End Function
    '-- ListDel ---------------------------------------------------------------------------------------------------------------------
    Function ListDel() As Boolean
        ' Only the server record is deleted; ListData is not touched, so the local row stays until
        ' it is removed or reloaded.
        Dim DrTmp As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spMaritalList_Del"
            .SqlParaClear()
            .SqlParaAdd("@MaritalID", DrTmp.Item("MaritalID"))
            Return .ExecNonQuery()   '[執行資料庫--DeleteMaritalList]
        End With
    End Function
    '-- ListSave --------------------------------------------------------------------------------------------------------------------
    Function ListSave() As Boolean
        ' Nothing here branches on iSave, so added and edited rows go through the same procedure,
        ' stamped with the current JS_LoginID.
        Dim DrTmp As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spMaritalList_Save"
            .SqlParaClear()
            .SqlParaAdd("@MaritalID", DrTmp.Item("MaritalID"))
            .SqlParaAdd("@MaritalName1", DrTmp.Item("MaritalName1"))
            .SqlParaAdd("@MaritalName2", DrTmp.Item("MaritalName2"))
            .SqlParaAdd("@IsLocked", DrTmp.Item("IsLocked"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .ExecNonQuery '[執行資料庫--SaveMaritalList]
        End With
    End Function
    '-- ListExists ---------------------------------------------------------------------------------------------------------------
    Function ListExists() As Boolean
        ' Only a row flagged 2 is checked, and other rows return False without a query. Example: a
        ' new row with MaritalID "S" returns True when the table already holds an "S" row.
        If iSave <> 2 Then Return False
        Dim DrTmp As DataRow = ListPosition()
        Dim DtTmp As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT MaritalID FROM CL_tblMaritalList WHERE (MaritalID=@MaritalID)"
            .SqlParaClear()
            .SqlParaAdd("@MaritalID", DrTmp.Item("MaritalID"))
            DtTmp = .ReturnDataTable
        End With
        If DtTmp.Rows.Count > 0 Then Return True Else Return False
    End Function
    '-- ListRead --------------------------------------------------------------------------------------------------------------------
    Sub ListRead()
        ListBind.EndEdit()
        'ListBind讀取到畫面上
        For Each TmpBind As Binding In ListBind.CurrencyManager.Bindings
            TmpBind.ReadValue()
        Next
    End Sub
    '-- ListWrite --------------------------------------------------------------------------------------------------------------------
    Sub ListWrite()
        ' WriteValue copies each control's value into the current row, which is the row ListSave
        ' reads, so this runs before a save.
        ListBind.EndEdit()
        '畫面寫入到ListBind
        For Each TmpBind As Binding In ListBind.CurrencyManager.Bindings
            TmpBind.WriteValue()
        Next
    End Sub
    '-- ListPosition ---------------------------------------------------------------------------------------------------------------------
    Function ListPosition() As DataRow
        ' The blank row comes from NewRow and is never added to ListData, so ListSave or ListDel
        ' on an empty table send that row's default values.
        If ListData.Rows.Count <= 0 Then '-- 無資料，則新增一空白列
            Return ListData.NewRow
        Else
            Dim DrTmp As DataRow = CType(ListBind.Current, DataRowView).Row
            If DrTmp.RowState = DataRowState.Deleted OrElse DrTmp.RowState = DataRowState.Detached Then
                ' AcceptChanges drops deleted rows and also marks every remaining row Unchanged.
                ' The recursive call then reads the new current row, or ends in the first branch
                ' if the table is now empty.
                ListData.AcceptChanges()    '-- 已刪除的資料，則做AcceptChanges()動作後，重新取得正確的資料列
                DrTmp = ListPosition()
            End If
            Return DrTmp
        End If
    End Function
    '-- ListCount ---------------------------------------------------------------------------------------------------------------
    Function ListCount() As Integer
        ' Counts the rows the binding shows, which leave out deleted rows and can differ from
        ' ListData.Rows.Count.
        Return ListBind.Count
    End Function
    '-- ListPrint ---------------------------------------------------------------------------------------------------------------
    Sub ListPrint()
        Dim MyFR As New JS_ParaFR With {
            .ReportID = "CLHM"
        }
        ' Only the report ID is passed; neither ListData nor the load filter goes with it.
        FR.MenuFR.ReportShow(MyFR)
    End Sub
End Class
