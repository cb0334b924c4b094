' Keeps a list of price headers and the item lines of one header, loading and saving both through
' stored procedures on JS_Common.JS_SVR. ListData is shown through ListBind, and ListPosition is
' how the other methods find the row they act on. ListAdd and ListCopy append a row, move to it
' and refresh the bound controls. ListSave sends that row and writes the server's MRowID back into
' it. ItemLoad fills ItemData for the header at the current position, and ItemSave sends those
' lines with SessionID.
Imports System.Windows.Forms
Imports Welvotro
Imports Welvotro.Libs
Public Class SM_clsPriceStd

    ''' <summary>
    ''' Sent by ListSave, ListPrint and ItemSave, and is the only value ItemSave passes besides the
    ''' line columns.
    ''' </summary>
    Public Property SessionID As String
    Public Property iSave As Byte
#Region "List"
    Public Property Trans As JS_clsTrans
    Public Property ListData As DataTable = New DataTable()
    Public Property ItemData As DataTable = New DataTable
    Public Property ListBind As BindingSource = New BindingSource

    ''' <summary>
    ''' With isTemp True only the first returned row is used, merged into the current row through
    ''' JS_UpdateRow on MRowID, so the list and its position stay; with False the whole table and
    ''' the binding source are replaced.
    ''' </summary>
    Private Sub ListQuery(ByVal where As String, ByVal isTemp As Boolean)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spPriceStd_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Where", where)
            If isTemp Then
                Dim data As DataTable = .ReturnDataTable
                If data IsNot Nothing AndAlso data.Rows.Count > 0 Then
                    JS_Data.JS_UpdateRow(data.Rows(0), ListPosition, "MRowID")
                End If
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Public Sub ListLoad(ByVal where As String)
        ListQuery(where, False)
    End Sub
    Public Sub ListEdit()
        Dim dtrListPosition = ListPosition()
        ' Single quotes in the key are doubled so the value stays inside the quoted literal of the
        ' filter text.
        Dim where As String = " WHERE (MRowID='" & dtrListPosition("MRowID").ToString().Replace("'", "''") & "')"
        ListQuery(where, True)
    End Sub
    Public Function ListAdd() As DataRow
        Dim dtrNew = ListData.NewRow
        JS_Data.JS_FixNull(dtrNew)
        With dtrNew
            .Item("OrglID") = "VND"
            .Item("Date1") = JS_Common.JS_CurrentDate
            .Item("Date2") = JS_Common.JS_CurrentDate
            ' New rows get iApp 1 when the transaction has IsApp set, otherwise 3.
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("CreatorID") = JS_Common.JS_LoginID
        End With
        ListData.Rows.Add(dtrNew)
        ' Moving to the last row makes the new row current, so ListPosition and ListRead then act
        ' on it.
        ListBind.MoveLast()
        ListRead()
        Return dtrNew
    End Function
    Public Function ListCopy() As DataRow
        Dim dtrListPosition = ListPosition()
        Dim dtrCopy As DataRow = ListData.NewRow
        JS_Data.JS_FixNull(dtrListPosition)
        JS_Data.JS_CopyRow(dtrListPosition, dtrCopy)
        With dtrCopy
            ' The key is blanked so the copy does not carry the source record's key; ListSave
            ' later fills it from the server result.
            .Item("MRowID") = ""
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("CreatorID") = JS_Common.JS_LoginID
        End With
        ListData.Rows.Add(dtrCopy)
        ListBind.MoveLast()
        ListRead()
        Return dtrCopy
    End Function
    ''' <summary>
    ''' Only calls the server with MRowID; the row stays in ListData until the list is reloaded.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim dtrListPosition = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spPriceStd_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dtrListPosition.Item("MRowID"))
            Return .ExecNonTrans()
        End With
    End Function
    Public Function ListSave() As Boolean
        Dim data = New DataTable
        Dim dtrPosition = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spPriceStd_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dtrPosition.Item("MRowID"))
            .SqlParaAdd("@OrglID", dtrPosition.Item("OrglID"))
            .SqlParaAdd("@Date1", dtrPosition.Item("Date1"))
            .SqlParaAdd("@Date2", dtrPosition.Item("Date2"))
            .SqlParaAdd("@Memo1", dtrPosition.Item("Memo1"))
            .SqlParaAdd("@Memo2", dtrPosition.Item("Memo2"))
            .SqlParaAdd("@iApp", dtrPosition.Item("iApp"))
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@SessionID", SessionID)
            data = .ReturnDataTable
        End With
        ' No result row counts as a failed save, and the current row keeps its old MRowID.
        If data Is Nothing OrElse data.Rows.Count <= 0 Then Return False
        ' Writing back the server's key lets a new or copied row be targeted by later edits,
        ' deletes and item loads.
        dtrPosition.Item("MRowID") = data.Rows(0).Item("MRowID")
        ListRead()
        Return data.Rows(0).Item("IsReturn")
    End Function
    ''' <summary>
    ''' Never returns Nothing: with no current position it gives a fresh row that is not added to
    ''' ListData.
    ''' </summary>
    Public Function ListPosition() As DataRow
        'If the position empty
        If ListBind.Position < 0 Then
            Dim dtrNew = ListData.NewRow
            JS_Data.JS_FixNull(dtrNew)
            Return dtrNew
        End If

        'normal
        Dim dtrListPosition = CType(ListBind.Current, DataRowView).Row


        ' AcceptChanges commits pending deletes so the binding can move off the removed row, then
        ' the lookup runs again.
        If dtrListPosition.RowState = DataRowState.Deleted OrElse dtrListPosition.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            Return ListPosition()
        End If
        Return dtrListPosition
    End Function
    Public Sub ListRead()
        ' Pending edits are committed first, then every binding reloads its control from the
        ' current row.
        ListBind.EndEdit()
        For Each _Bind As Binding In ListBind.CurrencyManager.Bindings
            _Bind.ReadValue()
        Next
    End Sub
    Public Sub ListWrite()
        ' The reverse of ListRead: copies what the bound controls hold into the data source.
        For Each _Bind As Binding In ListBind.CurrencyManager.Bindings
            _Bind.WriteValue()
        Next
    End Sub
    Public Function ListCount() As Integer
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function
    Public Sub ListPrint()

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_prtPriceStd"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)

            ' The report is shown only when the print procedure succeeds.
            If .ExecNonTrans Then
                Dim para As JS_ParaFR = New JS_ParaFR
                With para
                    .ReportID = Trans.TransID
                    .IsFooterPrt = JS_Common.JS_SetupAP.IsFooterPrt
                    .iReport = 0
                End With
                FR.FR_MenuFR.ReportShow(para)
            End If
        End With
    End Sub
#End Region

#Region "Item"
    Public Sub ItemLoad()
        Dim dtrListPosition = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spPriceStdItem_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dtrListPosition.Item("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            ' ItemData is replaced outright, so unsaved line edits are dropped.
            ItemData = .ReturnDataTable
        End With
    End Sub
    Public Function ItemSave() As Boolean
        For i As Integer = 0 To ItemData.Rows.Count - 1
            If ItemData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            ' Unchanged rows are marked Added, so every row not deleted reaches TableSave as Added
            ' or Modified; deleted rows keep their state.
            If ItemData.Rows(i).RowState = DataRowState.Unchanged Then ItemData.Rows(i).SetAdded()
            ItemData.Rows(i).EndEdit()
        Next i
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spPriceStdItem_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Each parameter names its ItemData source column, so TableSave fills it from each row
            ' in turn.
            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
            .SqlParaAdd("@ColorID", SqlDbType.VarChar, 25, "ColorID")
            .SqlParaAdd("@SizeID", SqlDbType.VarChar, 25, "SizeID")
            .SqlParaAdd("@UMID", SqlDbType.VarChar, 10, "UMID")
            .SqlParaAdd("@UnitUM", SqlDbType.Decimal, 18, "UnitUM")
            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")
            Return .TableSave(ItemData)
        End With
    End Function
    Public Function ItemNew() As DataRow
        Dim dtrNew = ItemData.NewRow
        JS_Data.JS_FixNull(dtrNew)
        ItemData.Rows.Add(dtrNew)
        Return dtrNew
    End Function
    Public Sub ItemExcel()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spPriceStdItem_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            ' Imported lines replace ItemData entirely.
            ItemData = .ReturnDataTable
        End With
    End Sub
#End Region
End Class
