' Keeps one user's print-list selection for a menu and list, loading candidate rows through a find
' procedure and writing choices back through a save procedure. SessionID is created once per
' instance and sent by both DataSave and DataDel, so a delete clears what that instance saved for
' its ListID. DataSave has two paths: when iSelected is 1 it sends one PrintID, otherwise it saves
' the selected rows of DataList, which DataLoad must fill first.
Imports System.Data.SqlDbType
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs
Imports System.Data
Imports Welvotro.Libs
Public Class CZ_clsPrintListed
    ''' <summary>
    ''' Generated once when the instance is built, so every save and delete from this object shares
    ''' one session key.
    ''' </summary>
    Public Property SessionID As String = JS_NewID()
    Public Property MenuID As String
    Public Property ListID As String
    Public Property FilterID As String
    Public Property Except As String
    Public Property IsMultiSelect As Boolean
    ''' <summary>
    ''' Defaults to 1, which makes DataSave use the single-PrintID call; any other value saves rows
    ''' from DataList.
    ''' </summary>
    Public Property iSelected As Byte
    Public Property SelectedRows As New List(Of DataRow)
    Public Property DataList As New DataTable

    Public Sub New()
        IsMultiSelect = True
        MenuID = ""
        ListID = ""
        FilterID = ""
        Except = ""
        iSelected = 1
    End Sub

    Public Sub DataLoad(_Where As String)
        ' An empty FilterID falls back to ListID before the query, as in DataDel and DataSave.
        If FilterID.Equals("") Then FilterID = ListID
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CZ_spPrintListed_Find"
            .SqlParaClear()
            .SqlParaAdd("@FilterID", FilterID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@Where", _Where)
            DataList = .ReturnDataTable
        End With
    End Sub

    Public Sub DataDel()
        If FilterID.Equals("") Then FilterID = ListID
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CZ_spPrintListed_Del"
            .SqlParaClear()
            .SqlParaAdd("@ListID", ListID)
            .SqlParaAdd("@SessionID", SessionID)
            .ExecNonQuery()
        End With
    End Sub
    Public Function DataSave(_PrintID As String) As Boolean
        Dim iRes As Boolean = False
        If FilterID.Equals("") Then FilterID = ListID
        If iSelected = 1 Then
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "CZ_spPrintListed_Save"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", SessionID)
                .SqlParaAdd("@UserID", JS_LoginID)
                .SqlParaAdd("@MenuID", MenuID)
                .SqlParaAdd("@ListID", ListID)
                .SqlParaAdd("@PrintID", _PrintID)
                .SqlParaAdd("@iSelected", iSelected)
                .SqlParaAdd("@IsSelected", 0)
                ' The affected-row count from ExecNonQuery is converted to Boolean, so any
                ' non-zero count returns True.
                iRes = .ExecNonQuery
            End With
        Else
            ' Resets every row to Unchanged first, so only rows then marked Added carry a change
            ' state; e.g. rows flagged True, False, True leave two Added.
            DataList.AcceptChanges()
            For i = 0 To DataList.Rows.Count - 1
                If DataList.Rows(i).RowState = DataRowState.Deleted Then
                    Continue For
                End If
                If DataList.Rows(i).Item("IsSelected") Then
                    DataList.Rows(i).SetAdded()
                End If
                DataList.Rows(i).EndEdit()
            Next
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "CZ_spPrintListed_Save"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", SessionID)
                .SqlParaAdd("@UserID", JS_LoginID)
                .SqlParaAdd("@MenuID", MenuID)
                .SqlParaAdd("@ListID", ListID)
                ' These two parameters are bound to DataList columns, so TableSave fills them per
                ' row rather than once.
                .SqlParaAdd("@PrintID", VarChar, 30, "PrintID")
                .SqlParaAdd("@iSelected", iSelected)
                .SqlParaAdd("@IsSelected", Bit, 2, "IsSelected")
                iRes = .TableSave(DataList)
            End With
        End If
        Return iRes
    End Function
End Class
