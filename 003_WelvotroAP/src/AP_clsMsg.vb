' Holds one message and its recipients and moves them to and from the database through stored
' procedures run by the shared JS_SVR helper. Each method sets the command type and procedure
' name, clears the helper's parameters and adds its own before executing. MRowID is generated when
' the object is created and is sent by both MsgSave and UserSave, which ties the saved recipient
' rows to the saved message. UserList and MsgList are replaced by each load, and MsgLoad rebinds
' MsgBind to the new table.
Imports System.Windows.Forms
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class AP_clsMsg
    ''' <summary>
    ''' A fresh id from JS_NewID is taken once per instance, so each new object saves as a new
    ''' message unless MRowID is assigned first.
    ''' </summary>
    Public Property MRowID As String = JS_NewID()
    Public Property PRowID As String = ""
    Public Property MenuID As String
    Public Property RMRowID As String
    Public Property EntryID As String
    Public Property CreatorID As String
    Public Property SubjText As String
    Public Property MsgText As String
    Public Property UserList As New DataTable
    Public Property MsgList As New DataTable
    Public Property MsgBind As New BindingSource

    Public Sub UserLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spMsgRec_User"
            .SqlParaClear()
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@PRowID", PRowID)
            .SqlParaAdd("@CreatorID", CreatorID)
            ' The returned table replaces UserList outright, so any unsaved edits to the old rows
            ' are dropped.
            UserList = .ReturnDataTable
        End With
    End Sub

    Public Sub MsgLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spMsg_Get"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@LangID", JS_LangID)
            MsgList = .ReturnDataTable
            ' MsgList is a new table after each load, so the binding source must be pointed at it
            ' again or bound controls would keep showing the old table.
            MsgBind.DataSource = MsgList
        End With
    End Sub
    ''' <summary>
    ''' Counts rows whose IsReaded flag is False; Field(Of Boolean) throws if that column holds
    ''' DBNull, and before MsgLoad the empty table gives 0.
    ''' </summary>
    Public Function MsgCount() As Integer
        Return (From row In MsgList _
            Where Not row.Field(Of Boolean)("IsReaded") _
            Select row).Count
    End Function
    Public Function MsgSave() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spMsg_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@PRowID", PRowID)
            .SqlParaAdd("@SenderID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@RMRowID", RMRowID)
            .SqlParaAdd("@EntryID", EntryID)
            .SqlParaAdd("@SubjText", SubjText)
            .SqlParaAdd("@MsgText", MsgText)
            MsgSave = .ExecNonTrans
        End With
    End Function
    ''' <summary>
    ''' Passes a recipient row id and a byte flag straight to AP_spMsgRec_Up and returns what
    ''' ExecNonTrans reports.
    ''' </summary>
    Public Function MsgUp(ByVal _iRowID As Integer, _
            ByVal _IsCol As Byte) As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spMsgRec_Up"
            .SqlParaClear()
            .SqlParaAdd("@iRowID", _iRowID)
            .SqlParaAdd("@IsCol", _IsCol)
            MsgUp = .ExecNonTrans
        End With
    End Function

    Public Function UserSave() As Boolean
        Dim n As Integer
        ' Every row that is not deleted ends up with a pending change for TableSave; for example,
        ' rows that are Unchanged, Modified and Deleted become Added, stay Modified, and are
        ' skipped.
        For n = 0 To UserList.Rows.Count - 1
            If UserList.Rows(n).RowState = DataRowState.Deleted Then
                Continue For
            Else
                ' SetAdded only works on a row in the Unchanged state, which is why the state is
                ' checked first.
                If UserList.Rows(n).RowState = DataRowState.Unchanged Then
                    UserList.Rows(n).SetAdded()
                End If
            End If
            ' EndEdit commits any edit still open on the row, such as a grid cell being changed,
            ' so its value reaches the save.
            UserList.Rows(n).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spMsgRec_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", MRowID)
            ' These parameters name source columns instead of values, so TableSave fills them from
            ' each row's UserID and Selected.
            .SqlParaAdd("@RecipientID", _
                SqlDbType.VarChar, _
                20, _
                "UserID")
            .SqlParaAdd("@Selected", _
                SqlDbType.Bit, _
                8, _
                "Selected")
            UserSave = .TableSave(UserList)
        End With
    End Function
    ''' <summary>
    ''' Sends the recipient rows through AP_spMsg_Default with the menu and login user instead of
    ''' the message id; unlike UserSave, row states are left as they are.
    ''' </summary>
    Public Function UserDefault() As Boolean
        Dim n As Integer
        For n = 0 To UserList.Rows.Count - 1
            UserList.Rows(n).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spMsg_Default"
            .SqlParaClear()
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@RecipientID", _
                SqlDbType.VarChar, _
                20, _
                "UserID")
            .SqlParaAdd("@Selected", _
                SqlDbType.Bit, _
                8, _
                "Selected")
            UserDefault = .TableSave(UserList)
        End With
    End Function
End Class
