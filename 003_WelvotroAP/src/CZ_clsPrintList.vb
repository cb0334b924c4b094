' Holds a print-selection list for one menu and session. ListLoad fetches candidate rows into
' DataList, and SelectedSave or BranchSave store the chosen entries. Saving either sends a single
' print ID or writes each row of DataSaved. SelectedDel removes the entries stored under this
' SessionID. Every database call goes through the shared JS_SVR object, whose command type, text
' and parameters are reset before each call.
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs

Public Class CZ_clsPrintList
    ''' <summary>
    ''' Generated once per instance and passed to both save and delete, so a delete matches what the
    ''' same instance or a clone saved.
    ''' </summary>
    Public Property SessionID As String = JS_NewID()
    Public Property MenuID As String
    Public Property ListID As String
    Public Property FilterID As String
    Public Property Except As String
    Public Property IsMultiSelect As Boolean = True
    Public Property DataList As DataTable
    Public Property DataSaved As DataTable
    Public Sub New()
        MenuID = ""
        ListID = ""
        FilterID = ""
        Except = ""
    End Sub
    Public ReadOnly Property Clone As CZ_clsPrintList
        Get
            ' MemberwiseClone is shallow, so the clone keeps the same SessionID and shares the
            ' DataList and DataSaved tables.
            Return DirectCast(MemberwiseClone(), CZ_clsPrintList)
        End Get
    End Property

    Public Sub ListLoad(where As String)
        ' An empty FilterID falls back to ListID and keeps that value for later loads.
        If FilterID.Equals("") Then FilterID = ListID
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CZ_spPrintListed_Find"
            .SqlParaClear()
            .SqlParaAdd("@FilterID", FilterID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@Where", where)
            DataList = .ReturnDataTable()
        End With
        ' DataTable.Clone copies columns only, so DataSaved starts empty and is kept across later
        ' loads.
        If DataSaved Is Nothing Then DataSaved = DataList.Clone()
    End Sub
    Public Sub SelectedDel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CZ_spPrintListed_Del"
            .SqlParaClear()
            .SqlParaAdd("@ListID", ListID)
            .SqlParaAdd("@SessionID", SessionID)
            .ExecNonTrans()
        End With
    End Sub
    Public Function SelectedSave() As Boolean
        Dim ok As Boolean = False
        If DataSaved Is Nothing Then
            ok = SelectedSave1("")
        Else
            ok = SelectedSave2()
        End If
        Return ok
    End Function
    Public Function BranchSave(printID As String) As Boolean
        Dim ok As Boolean = False
        ' "<LISTED>" in any letter case, with DataSaved present, takes the table save, while "P01"
        ' goes to SelectedSave1.
        If Not (DataSaved Is Nothing) AndAlso {"<listed>"}.Contains(printID.ToLower()) Then
            ok = SelectedSave2()
        Else
            ok = SelectedSave1(printID)
        End If
        Return ok
    End Function
    Private Function SelectedSave1(printID As String) As Boolean
        Dim ok As Boolean = False
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CZ_spPrintListed_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@ListID", ListID)
            .SqlParaAdd("@PrintID", printID)
            ok = .ExecNonTrans()
        End With
        Return ok
    End Function
    Private Function SelectedSave2() As Boolean
        Dim ok As Boolean = False
        With DataSaved
            ' AcceptChanges followed by SetAdded marks every row as Added, so TableSave sends each
            ' row to the save procedure.
            .AcceptChanges()
            For Each r As DataRow In .Rows
                r.SetAdded()
                r.EndEdit()
            Next
        End With
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CZ_spPrintListed_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@ListID", ListID)
            ' Binds @PrintID to each row's PrintID column instead of a fixed value.
            .SqlParaAdd("@PrintID", Data.SqlDbType.VarChar, 30, "PrintID")
            ok = .TableSave(DataSaved)
        End With
        Return ok
    End Function

End Class
