' Keeps the period-range rows (PeriodID1 to PeriodID2, with two remarks) of one card ID in a
' DataTable behind a BindingSource, and reads and writes them through FA_spAssetPause_* stored
' procedures on JS_SVR. ListLoad fills the table and rebinds it. ListAdd and ListCopy append rows
' locally. ListSave, ListDel and ListExists act on whichever row ListPosition reports as current.
' ListRead and ListWrite move values between that row and the controls bound to ListBind, so edits
' reach the row before it is saved.
Imports System.Windows.Forms

Imports DevExpress.XtraEditors
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Data
Imports Welvotro.Libs.JS_Utils

Public Class FA_clsAssetPause

    Public Property CardID As String
    ''' <summary>
    ''' Passed to the save procedure unchanged, and also gates ListExists: only the value 2 runs the
    ''' server check.
    ''' </summary>
    Public Property iSave As Byte

    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource

    ''' <summary>
    ''' Replaces ListData with a fresh server table and rebinds, so unsaved local rows are dropped;
    ''' CardID must be set first.
    ''' </summary>
    Public Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FA_spAssetPause_Get"
            .SqlParaClear()
            .SqlParaAdd("@CardID", CardID)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub

    ''' <summary>
    ''' New rows start with an empty RowID, like copies, and both period bounds set to the current
    ''' JS_PeriodID.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim dr As DataRow = ListData.NewRow()
        With dr
            .Item("RowID") = ""
            .Item("CardID") = CardID
            .Item("PeriodID1") = JS_PeriodID
            .Item("PeriodID2") = JS_PeriodID
            .Item("Remark1") = ""
            .Item("Remark2") = ""
        End With
        ListData.Rows.Add(dr)
        ' MoveLast puts the new row under the cursor and ListRead refreshes the bound controls so
        ' the form shows it.
        ListBind.MoveLast()
        ListRead()
        Return dr
    End Function

    Public Function ListCopy() As DataRow
        Dim dr As DataRow
        ' Copies the row at the current position; clearing RowID keeps the copy from carrying the
        ' source row's key.
        dr = JS_CopyRow(ListData, ListBind.Position)
        dr("RowID") = ""
        ListBind.MoveLast()
        ListRead()
        Return dr
    End Function

    ''' <summary>
    ''' Deletes only on the server, by the current row's RowID; ListData keeps the row until the
    ''' next ListLoad.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FA_spAssetPause_Del"
            .SqlParaClear()
            .SqlParaAdd("@RowID", dr("RowID"))
            Return .ExecNonQuery
        End With
    End Function

    Public Function ListSave() As Boolean
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FA_spAssetPause_Save"
            .SqlParaClear()
            .SqlParaAdd("@RowID", dr("RowID"))
            .SqlParaAdd("@CardID", dr("CardID"))
            .SqlParaAdd("@PeriodID1", dr("PeriodID1"))
            .SqlParaAdd("@PeriodID2", dr("PeriodID2"))
            .SqlParaAdd("@Remark1", dr("Remark1"))
            .SqlParaAdd("@Remark2", dr("Remark2"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            Return .ExecNonQuery
        End With
    End Function

    Public Function ListExists() As Boolean
        ' Any iSave other than 2 returns False without a query. Otherwise True when
        ' FA_spAssetPause_Chk returns any row for this card, the current RowID and its period
        ' range.
        If iSave <> 2 Then Return False
        Dim dr As DataRow = ListPosition()
        Dim dt As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FA_spAssetPause_Chk"
            .SqlParaClear()
            .SqlParaAdd("@RowID", dr("RowID"))
            .SqlParaAdd("@CardID", CardID)
            .SqlParaAdd("@PeriodID1", dr("PeriodID1"))
            .SqlParaAdd("@PeriodID2", dr("PeriodID2"))
            dt = .ReturnDataTable
        End With
        If dt.Rows.Count > 0 Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' An empty list (position -1) yields a new row that is never added to ListData. A current row
    ''' that is Deleted or Detached triggers AcceptChanges, which drops deleted rows, and the lookup
    ''' repeats on the row that is then current.
    ''' </summary>
    Public Function ListPosition() As DataRow
        If ListBind.Position < 0 Then
            Return ListData.NewRow
        End If
        Dim dr As DataRow = CType(ListBind.Current, DataRowView).Row
        If (dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached) Then
            ListData.AcceptChanges()
            dr = ListPosition()
        End If
        Return dr
    End Function

    ''' <summary>
    ''' EndEdit commits the pending edit to the row, then ReadValue reloads every bound control from
    ''' the data.
    ''' </summary>
    Public Sub ListRead()
        ListBind.EndEdit()
        For Each Bnd As Binding In ListBind.CurrencyManager.Bindings
            Bnd.ReadValue()
        Next
    End Sub

    ''' <summary>
    ''' Pushes control values into the data source; ListSave reads the row, so edits still only in
    ''' controls are not sent until written.
    ''' </summary>
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each Bnd As Binding In ListBind.CurrencyManager.Bindings
            Bnd.WriteValue()
        Next
    End Sub

    ''' <summary>
    ''' Returns 0 when ListBind is Nothing, else the number of rows the BindingSource exposes.
    ''' </summary>
    Public Function ListCount() As Integer
        If ListBind Is Nothing Then
            Return 0
        Else
            Return ListBind.Count
        End If
    End Function

End Class
