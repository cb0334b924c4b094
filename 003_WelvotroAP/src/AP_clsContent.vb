' Manages an editable list of content rows for one MRowID, held in ListData and shown through
' ListBind. ListLoad fills the list. ListAdd, ListDel and ListSave all act on the row that
' ListPosition reports as current, so the binding position decides which row is changed. Server
' calls go through the shared JS_SVR object.
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Data

Public Class AP_clsContent
    Public Property TransID As String
    Public Property MRowID As String
    Public Property DocID As String
    Public Property ListData As DataTable = New DataTable
    Public Property ListBind As BindingSource = New BindingSource
    Public Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spContent_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", MRowID)
            ' Replaces the table object instead of refilling it, so the BindingSource must be
            ' pointed at the new one.
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub
    Public Function ListAdd() As DataRow
        ' Read before the new row exists, so its defaults come from the row the user was on, or
        ' from a blank row when none is current.
        Dim CurrentRow As DataRow = ListPosition()
        ListAdd = ListData.NewRow
        JS_FixNull(ListAdd)
        With ListAdd
            .Item("MRowID") = MRowID
            .Item("TransID") = TransID
            .Item("IsDefault") = CurrentRow!IsDefault
            ' With an empty list the current row is only a blank, so Remark starts empty instead
            ' of being copied.
            .Item("Remark") = IIf(ListCount() > 0, CurrentRow!Remark, "")
            .Item("iPosition") = 2
            ' Counted before Rows.Add, so when there are three rows the new one gets iRow 4.
            .Item("iRow") = ListCount() + 1
        End With
        ListData.Rows.Add(ListAdd)
        ' Makes the new row current, so a following ListSave or ListDel acts on it.
        ListBind.MoveLast()
    End Function
    Public Function ListDel() As Boolean
        Dim CurrentRow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spContentDetail_Del"
            .SqlParaClear()
            ' Deletes the row on the server only. ListData is left unchanged by this method.
            .SqlParaAdd("@iRowID", CurrentRow!iRowID)
            Return .ExecNonTrans
        End With
    End Function
    Public Function ListSave() As Boolean
        Dim CurrentRow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spContentDetail_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@TransID", TransID)
            .SqlParaAdd("@Remark", CurrentRow!Remark)
            .SqlParaAdd("@iRowID", CurrentRow!iRowID)
            .SqlParaAdd("@MsgTitle", CurrentRow!MsgTitle)
            .SqlParaAdd("@MsgText", CurrentRow!MsgText)
            .SqlParaAdd("@iPosition", CurrentRow!iPosition)
            .SqlParaAdd("@iRow", CurrentRow!iRow)
            Return .ExecNonTrans
        End With
    End Function
    Public Function DefaultSet() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spContent_Set"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", MRowID)
            ' Always sends 1, so this method can only set the flag, never clear it.
            .SqlParaAdd("@IsDefault", 1)
            Return .ExecNonTrans
        End With
    End Function

    Public Function ListPosition() As DataRow
        If ListBind.Position < 0 Then
            ' With no current row, this returns a detached row with its nulls fixed, so callers
            ' can read its fields without checking for Nothing. That row is never added to
            ' ListData.
            ListPosition = ListData.NewRow
            JS_FixNull(ListPosition)
        Else
            ListPosition = CType(ListBind.Current, DataRowView).Row
            If ListPosition.RowState = DataRowState.Deleted OrElse ListPosition.RowState = DataRowState.Detached Then
                ' Drops deleted rows so the current row is a live one. The recursive call
                ' repeats until it does or Position falls below zero.
                ListData.AcceptChanges()
                ListPosition = ListPosition()
            End If
        End If
    End Function
    Public Sub ListRead()
        ListBind.EndEdit()
        ' ReadValue pulls each bound value from the data source into its control. ListWrite does
        ' the reverse, pushing control values into the row with WriteValue.
        For Each CurrentBinding As Binding In ListBind.CurrencyManager.Bindings
            CurrentBinding.ReadValue()
        Next
    End Sub
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each CurrentBinding As Binding In ListBind.CurrencyManager.Bindings
            CurrentBinding.WriteValue()
        Next
    End Sub

    Public Function ListCount() As Integer
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function
End Class
