' Keeps the movement records of one asset card, chosen by the CardID property, which must be set
' before ListLoad or ListAdd. ListLoad fills ListData from a procedure keyed on that card, and
' ListBind exposes it to bound controls. ListAdd appends rows, while save, delete and the
' duplicate-date check act on the row that ListPosition gets from ListBind. All database calls
' share the JS_SVR object and clear its parameters first. iSave is set by the caller, passed to
' the save procedure, and decides whether ListExists runs its check.
Imports System
Imports System.Data
Imports System.Windows.Forms
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.FR

Public Class FA_clsAssetMove
    '***************************************************************************
    Public Property CardID As String
    Public Property iSave As Byte
    Public Property ListData As DataTable
    Public Property ListBind As BindingSource
    '===========================================================================================================
    Public Sub New()
        '记录清单-Binding
        ListData = New DataTable
        ListBind = New BindingSource

    End Sub
    '===========================================================================================================
    Public Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FA_spAssetMove_Get"
            .SqlParaClear()
            .SqlParaAdd("@CardID", CardID)
            ListData = .ReturnDataTable
        End With
        ' No relation is added here, so unlike the card list, nothing in this class limits blank
        ' RowIDs to a single row.
        ListBind.DataSource = ListData
    End Sub
    '===========================================================================================================
    Public Function ListAdd() As DataRow
        Dim dr As DataRow

        dr = ListData.NewRow

        With dr
            ' RowID stays blank until the row is saved, and CardID comes from the property, so
            ' that must be set first. Both dates start at today's date, though ListSave sends only
            ' MoveDate1.
            .Item("RowID") = ""
            .Item("CardID") = CardID
            .Item("MoveDate1") = JS_CurrentDate
            .Item("MoveDate2") = JS_CurrentDate
            .Item("BranchID") = ""
            .Item("DepartID") = ""
            .Item("ExpAcctID") = ""
            .Item("ProjID") = ""
            .Item("JobID") = ""
            .Item("CostID") = ""
            .Item("Remark1") = ""
            .Item("Remark2") = ""
        End With
        ListData.Rows.Add(dr)
        ' MoveLast makes the appended row current before ListRead loads it into the controls.
        ListBind.MoveLast()
        ListRead()

        Return dr
    End Function
    '===========================================================================================================
    Public Function ListCopy() As DataRow
        Dim dr As DataRow

        ' Only RowID is cleared; every other column, including CardID and both dates, keeps the
        ' source row's value. A copy saved unchanged therefore has the same MoveDate1 as its
        ' source, and ListExists reports it when iSave is 2.
        dr = JS_CopyRow(ListData, ListBind.Position)
        dr.Item("RowID") = ""
        ListBind.MoveLast()
        ListRead()

        Return dr
    End Function
    '===========================================================================================================
    Public Function ListDel() As Boolean
        Dim dr As DataRow

        ' Only the server row is deleted; the local row stays in ListData.
        dr = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FA_spAssetMove_Del"
            .SqlParaClear()
            .SqlParaAdd("@RowID", dr.Item("RowID"))
            Return .ExecNonQuery
        End With
    End Function
    '===========================================================================================================
    Public Function ListSave() As Boolean
        Dim dr As DataRow

        dr = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FA_spAssetMove_Save"
            .SqlParaClear()
            ' Rows never saved send a blank RowID. The procedure receives the row's own CardID,
            ' not the property.
            .SqlParaAdd("@RowID", dr.Item("RowID"))
            .SqlParaAdd("@CardID", dr.Item("CardID"))
            .SqlParaAdd("@MoveDate1", dr.Item("MoveDate1"))
            .SqlParaAdd("@BranchID", dr.Item("BranchID"))
            .SqlParaAdd("@DepartID", dr.Item("DepartID"))
            .SqlParaAdd("@ExpAcctID", dr.Item("ExpAcctID"))
            .SqlParaAdd("@ProjID", dr.Item("ProjID"))
            .SqlParaAdd("@JobID", dr.Item("JobID"))
            .SqlParaAdd("@CostID", dr.Item("CostID"))
            .SqlParaAdd("@Remark1", dr.Item("Remark1"))
            .SqlParaAdd("@Remark2", dr.Item("Remark2"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            Return .ExecNonQuery
        End With
    End Function
    '===========================================================================================================
    Public Function ListExists() As Boolean
        Dim dr As DataRow
        Dim dtb As DataTable

        ' The check runs only when iSave is 2; any other value reports no duplicate without
        ' querying.
        If iSave <> 2 Then
            Return False
        End If

        dr = ListPosition()
        dtb = New DataTable

        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' A movement clashes when the same card already has another row with the same
            ' MoveDate1. Example: if card C has a stored row on a given date, a new row for C with
            ' a blank RowID on that date returns True.
            .SqlText = "SELECT MoveDate1 FROM FA_tblAssetMove WHERE (MoveDate1=@MoveDate1) AND (RowID<>@RowID) AND (CardID=@CardID)"
            .SqlParaClear()
            ' CardID comes from the property, not from the row, so the check follows the card last
            ' set.
            .SqlParaAdd("@CardID", CardID)
            .SqlParaAdd("@RowID", dr.Item("RowID"))
            .SqlParaAdd("@MoveDate1", dr.Item("MoveDate1"))
            dtb = .ReturnDataTable
        End With

        If dtb.Rows.Count > 0 Then
            ListExists = True
        Else
            ListExists = False
        End If
    End Function
    '===========================================================================================================
    Public Function ListPosition() As DataRow
        Dim dr As DataRow

        ' Position is -1 when ListBind has no current item, and then a new detached row with
        ' default column values is returned instead.
        If ListBind.Position < 0 Then
            Return ListData.NewRow
        Else
            dr = CType(ListBind.Current, DataRowView).Row

            If dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached Then
                ' AcceptChanges drops rows marked Deleted and commits every other pending change
                ' in ListData; the lookup then repeats on the row ListBind now points at.
                ListData.AcceptChanges()
                dr = ListPosition()
            End If

            Return dr
        End If
    End Function
    '===========================================================================================================
    Public Sub ListRead()
        ListBind.EndEdit()
        For Each mb As Binding In ListBind.CurrencyManager.Bindings
            mb.ReadValue()
        Next
    End Sub

    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each mb As Binding In ListBind.CurrencyManager.Bindings
            mb.WriteValue()
        Next
    End Sub
    '===========================================================================================================
    Public Function ListCount() As Integer
        ' ListBind has a public setter, so it can be Nothing here, and then the count is 0.
        If ListBind Is Nothing Then
            Return 0
        Else
            Return ListBind.Count
        End If
    End Function
    '***************************************************************************
End Class
