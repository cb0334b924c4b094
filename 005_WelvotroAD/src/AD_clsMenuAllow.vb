' Loads and saves one user's menu permissions for a module, with one row per branch and menu
' holding flag columns. It also copies permissions between users and branches. All calls go
' through the shared JS_Common.JS_SVR connection, and DataSave sends the table loaded by DataLoad
' back through TableSave.
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class AD_clsMenuAllow
    Public Property UserID As String
    Public Property ModuleID As String
    Public Property DataList As New DataTable
    Public Property DataBind As New BindingSource
    ''' <summary>
    ''' Used only by AllowCopy; DataSave takes each row's own MenuID column instead.
    ''' </summary>
    Public Property MenuID As String = "ADP"
    ''' <summary>
    ''' Filters by module, the logged-in administrator, the target user and the current language.
    ''' </summary>
    Public Sub DataLoad()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spMenuAllow_Load"
            .SqlParaClear()
            .SqlParaAdd("@ModuleID", ModuleID)
            .SqlParaAdd("@AdminID", JS_Common.JS_LoginID)
            .SqlParaAdd("@UserID", UserID)
            .SqlParaAdd("@LangID", JS_Common.JS_LangID)
            DataList = .ReturnDataTable()
            DataBind.DataSource = DataList
        End With
    End Sub
    Public Function DataSave() As Boolean
        Dim iRow As Integer
        Dim rowView As DataRow
        ' EndEdit commits edits still pending on each row, such as a grid cell not yet left, so
        ' they are included in the saved table.
        For iRow = 0 To DataList.Rows.Count - 1
            rowView = DataList.Rows(iRow)
            rowView.EndEdit()
        Next iRow
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spMenuAllow_Save"
            .SqlParaClear()
            .SqlParaAdd("@UserID", UserID)
            .SqlParaAdd("@BranchID", SqlDbType.VarChar, 10, "BranchID")
            .SqlParaAdd("@MenuID", SqlDbType.VarChar, 10, "MenuID")
            .SqlParaAdd("@IsRun", SqlDbType.Bit, 2, "IsRun")
            .SqlParaAdd("@IsAdd", SqlDbType.Bit, 2, "IsAdd")
            .SqlParaAdd("@IsEdit", SqlDbType.Bit, 2, "IsEdit")
            .SqlParaAdd("@IsDel", SqlDbType.Bit, 2, "IsDel")
            .SqlParaAdd("@IsPrt", SqlDbType.Bit, 2, "IsPrt")
            .SqlParaAdd("@IsAP", SqlDbType.Bit, 2, "IsAP")
            .SqlParaAdd("@IsRL", SqlDbType.Bit, 2, "IsRL")
            .SqlParaAdd("@IsCL", SqlDbType.Bit, 2, "IsCL")
            .SqlParaAdd("@IsOP", SqlDbType.Bit, 2, "IsOP")
            .SqlParaAdd("@iSPC", SqlDbType.TinyInt, 8, "iSPC")
            ' @UserID and @CreatorID are single values for all rows; the typed parameters read the
            ' named column of each row.
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            Return .TableSave(DataList)
        End With
    End Function
    ''' <summary>
    ''' No return type is declared, so the Boolean from ExecNonTrans is returned as Object. Passes
    ''' both user and branch pairs, MenuID and the login to the copy procedure.
    ''' </summary>
    Public Function AllowCopy(sessionID As String, user1 As String, user2 As String, bran1 As String, bran2 As String)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spMenuAllow_Copy"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", sessionID)
            .SqlParaAdd("@User1ID", user1)
            .SqlParaAdd("@User2ID", user2)
            .SqlParaAdd("@Branch1ID", bran1)
            .SqlParaAdd("@Branch2ID", bran2)
            .SqlParaAdd("@LoginID", JS_Common.JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans
        End With
    End Function

End Class
