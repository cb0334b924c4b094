' Manages login account records through stored procedures run on the shared JS_SVR object.
' ListLoad fills ListData with a filtered list and binds it to ListBind, so form controls follow
' the current row. ListSave and ListExists read that current row through ListPosition. ListDel,
' PassReset and VerifiedPass instead use the LoginID and LoginPass properties, which must be set
' first. Because JS_SVR is shared, each call sets its command type and text and clears old
' parameters before adding its own.
Imports System.Windows.Forms
Imports System.Data
Imports Welvotro.SVR
Imports Welvotro.Libs
Imports System.Data.SqlClient
Imports RestSharp
Imports Newtonsoft.Json
Public Class EV_clsLoginList
    Public Property LoginID As String
    Public Property LoginPass As String
    Public Property iSave As Byte
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource
    Public Sub ListLoad(ByVal where As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EV_spLoginList_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", where)
            ' Replaces ListData with a fresh table, so rows added with ListAdd but not saved are
            ' lost. The binding source is then pointed at the new table.
            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With
    End Sub
    Public Function ListAdd() As DataRow
        Dim row As DataRow = ListData.NewRow
        JS_FixNull(row)
        ListData.Rows.Add(row)
        Return row
    End Function
    Public Function ListDel() As Boolean
        Dim rt As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EV_spLoginList_Del"
            .SqlParaClear()
            .SqlParaAdd("@LoginID", LoginID)
            rt = .ExecNonTrans
        End With
        Return rt
    End Function
    Public Function ListSave() As Boolean
        ' Every field except the password comes from the current bound row. The password comes
        ' from the LoginPass property, and the creator comes from JS_LoginID.
        Dim row As DataRow = ListPosition()
        Dim rt As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EV_spLoginList_Save"
            .SqlParaClear()
            .SqlParaAdd("@LoginID", row!LoginID)
            .SqlParaAdd("@LoginName", row!LoginName)
            .SqlParaAdd("@LoginPass", LoginPass)
            .SqlParaAdd("@LoginEmail", row!LoginEmail)
            .SqlParaAdd("@ObjectID", row!ObjectID)
            .SqlParaAdd("@IsMailSend", row!IsMailSend)
            .SqlParaAdd("@IsLocked", row!IsLocked)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            rt = .ExecNonTrans()
        End With
        Return rt
    End Function
    Public Function PassReset(ByVal _LoginName As String) As Boolean
        Dim rt As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EV_spLoginList_Reset"
            .SqlParaClear()
            .SqlParaAdd("@LoginID", LoginID)
            .SqlParaAdd("@LoginName", _LoginName)
            .SqlParaAdd("@PassText", LoginPass)
            rt = .ExecNonTrans()
        End With
        Return rt
    End Function
    Public Function VerifiedPass() As Boolean
        Dim rt As DataTable
        With JS_SVR
            .SqlText = "EV_spLoginList_Veri"
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()
            .SqlParaAdd("@LoginID", LoginID)
            .SqlParaAdd("@PassText", LoginPass)
        End With
        ' If the procedure returns rows, the first row's LoginID overwrites the property and its
        ' IsVerified value is the result. An empty result gives False.
        rt = JS_SVR.ReturnDataTable()
        If rt.Rows.Count > 0 Then
            LoginID = rt.Rows(0)!LoginID
            Return rt.Rows(0)!IsVerified
        End If
        Return False
    End Function
    Public Function ListExists() As Boolean
        Dim dt As DataTable
        ' The lookup runs only when iSave equals 2; any other value returns False without
        ' querying.
        If iSave = 2 Then
            Dim row As DataRow = ListPosition()
            With JS_SVR
                .SqlCmdType = CommandType.Text
                .SqlText = "SELECT LoginID FROM EV_tblLoginList WHERE (LoginID=@LoginID)"
                .SqlParaClear()
                .SqlParaAdd("@LoginID", row!LoginID)
                dt = .ReturnDataTable()
            End With
            ' A Nothing result falls through to the final False.
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    Return True
                Else
                    Return False
                End If
            End If
        End If
        Return False
    End Function
    Public Sub ListRead()
        ' Commits any pending edit, then refreshes every bound control from the data source.
        ' ListWrite does the reverse and pushes control values into the source.
        ListBind.EndEdit()
        For Each b As Binding In ListBind.CurrencyManager.Bindings
            b.ReadValue()
        Next
    End Sub
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each b As Binding In ListBind.CurrencyManager.Bindings
            b.WriteValue()
        Next
    End Sub
    Public Function ListPosition() As DataRow
        ' With no current position, such as an empty list, a new row that is not in the table is
        ' returned, so callers read only its default values.
        If ListBind.Position < 0 Then
            Return ListData.NewRow
        End If
        Dim row As DataRow = CType(ListBind.Current, DataRowView).Row
        ' AcceptChanges commits the table and drops deleted rows. The current row is then looked
        ' up again, so callers are not handed a deleted row.
        If row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            row = ListPosition()
        End If
        Return row
    End Function
    Public Function ListCount() As Integer
        ' Returns 0 before any load, when ListData is Nothing.
        If ListData Is Nothing Then
            Return 0
        End If
        Return ListData.Rows.Count
    End Function
    Public Sub ListPrint()
        FR.FR_MenuFR.ReportShow(New JS_ParaFR With {.ReportID = "EVU"})
    End Sub

End Class
