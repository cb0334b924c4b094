' Keeps a list of credit records in a DataTable exposed through a BindingSource, and loads, saves,
' deletes and imports those records through stored procedures on the shared JS_SVR connection.
' Every row-level operation (copy, save, delete, exists check) starts from ListPosition, so they
' all act on whichever row the binding source currently points at. ListAdd and ListCopy append a
' row, move to it and refresh the bound controls with ListRead. ListLoad and ListExcel replace
' ListData with a new table and rebind it.
Imports Welvotro.CL
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports System.Data
Imports System.Windows.Forms

Public Class DM_clsCredit
    Property iSave As Byte
    Private Property TransID As String
    Property ListData As DataTable
    Property ListBind As BindingSource
    Sub New()
        ListData = New DataTable
        ListBind = New BindingSource
        TransID = "DMC"
    End Sub

    ''' <summary>
    ''' The filter text goes to the procedure as given; ListData becomes a new table, so any
    ''' reference to the old table no longer tracks the grid.
    ''' </summary>
    Public Sub ListLoad(where As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "DM_spCredit_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", where)
            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With
    End Sub

    Public Function ListAdd() As DataRow
        Dim NewRow = ListData.NewRow
        JS_FixNull(NewRow)
        With NewRow
            ' A new credit row defaults OrglID to "VND"; other columns keep whatever JS_FixNull
            ' left.
            .Item("OrglID") = "VND"
        End With
        ListData.Rows.Add(NewRow)
        ' The row is added before MoveLast, so the last position is the new row; ListRead then
        ' shows it in the bound controls.
        ListBind.MoveLast()
        ListRead()
        Return NewRow
    End Function

    Public Function ListCopy() As DataRow
        Dim CopyRow = ListPosition()
        Dim NewRow1 = ListData.NewRow
        JS_CopyRow(CopyRow, NewRow1)
        With NewRow1
            ' The key is blanked so the copy is not saved under the source row's CreditID.
            .Item("CreditID") = ""
        End With
        ListData.Rows.Add(NewRow1)
        ListBind.MoveLast()
        ListRead()
        Return NewRow1
    End Function

    Public Function ListPosition() As DataRow
        Dim DataRow As DataRow
        ' With no current row (Position -1, e.g. an empty list) a fresh row that is never added to
        ' ListData is returned, so callers read blank values instead of failing.
        If ListBind.Position < 0 Then
            DataRow = ListData.NewRow()
            JS_FixNull(DataRow)
        Else
            DataRow = CType(ListBind.Current, DataRowView).Row
            ' AcceptChanges drops rows marked deleted and commits every other pending change in
            ' ListData, then the recursive call rereads the current row after the list shifts.
            If DataRow.RowState = DataRowState.Deleted OrElse DataRow.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                DataRow = ListPosition()
            End If
        End If
        Return DataRow
    End Function

    Public Sub ListRead()
        ' EndEdit commits any pending edit first, so ReadValue refreshes the controls from the
        ' committed row.
        ListBind.EndEdit()
        Dim sp As Binding
        For Each sp In ListBind.CurrencyManager.Bindings
            sp.ReadValue()
        Next
    End Sub

    Public Sub ListWrite()
        ListBind.EndEdit()
        Dim sp As Binding
        For Each sp In ListBind.CurrencyManager.Bindings
            ' Pushes each bound control's value into the current row; call this before ListSave so
            ' the saved row matches the screen.
            sp.WriteValue()
        Next
    End Sub


    Public Function ListDel() As Boolean
        Dim DelRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "DM_spCredit_Del"
            .SqlParaClear()
            .SqlParaAdd("@MenuID", TransID)
            ' With no current row this is the CreditID of the blank row from ListPosition.
            .SqlParaAdd("@CreditID", DelRow("CreditID"))
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            Return .ExecNonTrans()
        End With
    End Function

    Public Function ListSave() As Boolean
        Dim AddRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "DM_spCredit_Save"
            .SqlParaClear()
            .SqlParaAdd("@CreditID", AddRow("CreditID"))
            .SqlParaAdd("@AcctID", AddRow("AcctID"))
            .SqlParaAdd("@BankID", AddRow("BankID"))
            .SqlParaAdd("@OrglID", AddRow("OrglID"))
            .SqlParaAdd("@OrglAmt", AddRow("OrglAmt"))
            .SqlParaAdd("@Date1", AddRow("Date1"))
            .SqlParaAdd("@Date2", AddRow("Date2"))
            .SqlParaAdd("@Memo1", AddRow("Memo1"))
            .SqlParaAdd("@Memo2", AddRow("Memo2"))
            .SqlParaAdd("@IsLocked", AddRow("IsLocked"))
            ' The creator is always the logged-in user, not a value from the row.
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            Return .ExecNonTrans()
        End With
    End Function

    Public Function ListExists() As Boolean
        Dim AddRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' Parameterised text query; the method returns True when at least one row matches the
            ' current CreditID.
            .SqlText = "SELECT CreditID FROM DM_tblCredit WHERE (CreditID=@CreditID)"
            .SqlParaClear()
            .SqlParaAdd("@CreditID", AddRow("CreditID"))
            Dim rst = .ReturnDataTable()
            If rst IsNot Nothing AndAlso rst.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        End With
    End Function

    Public Sub ListExcel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "DM_spCredit_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            ' The import result replaces ListData exactly as ListLoad does.
            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With
    End Sub

    Public Function ListCount() As Integer
        If ListData Is Nothing Then
            Return 0
        Else
            Return ListData.Rows.Count
        End If
    End Function

    Public Sub ListPrint()
        ' TransID ("DMC") doubles as the report ID.
        Welvotro.FR.FR_MenuFR.ReportShow(New JS_ParaFR With {.ReportID = TransID})
    End Sub

End Class
