' Keeps header records in ListData, shown to bound controls through ListBind, and a detail table
' ItemData of per-item sales figures. Both are loaded and saved through stored procedures run on
' JS_SVR. Nearly every operation acts on the row returned by ListPosition, so the binding's
' current position decides which header is refreshed, saved, deleted, checked or detailed.
' ListSave writes the returned MRowID back onto that row, and later ListEdit, ListDel and ItemLoad
' calls send it. SessionID is shared by header save, detail save and printing.
Imports Welvotro.Libs
Imports Welvotro.AP.AP_Shared
Imports Welvotro.FR
Public Class SM_clsResultCom
    ''' <summary>
    ''' Sent by ListSave, ItemSave and RunSP, so all three calls carry the same value.
    ''' </summary>
    Public Property SessionID As String
    Public Property MenuID As String
    Public Property iSave As Byte 'Cờ kiểm tra đổi tên chứng từ ti_add =2 khi đó mới check tồn tại
    '---------------------------
    Public Property ListData As DataTable
    Public Property ListBind As BindingSource
    ''' <summary>
    ''' Replaced by ItemLoad or ItemCalc, then sent row by row through ItemSave.
    ''' </summary>
    Public Property ItemData As DataTable
    '--------- ListData
    Sub New()
        ListData = New DataTable
        ItemData = New DataTable
        ListBind = New BindingSource
    End Sub


    Private Sub ListQuery(where As String, isTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spResultCom_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", MenuID)
            .SqlParaAdd("@Where", where)
            If isTemp = True Then
                Dim dt As DataTable = .ReturnDataTable
                ' Only the first returned row is used, and the sub exits before ListData or
                ' ListBind change, so the list and its position stay as they were.
                If (dt IsNot Nothing) AndAlso (dt.Rows.Count > 0) Then JS_UpdateRow(dt.Rows(0), ListPosition, "MRowID")
                Exit Sub
            End If
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub
    Sub ListLoad(where As String)
        ListQuery(where, False)
    End Sub
    Sub ListEdit()
        Dim rData As DataRow = ListPosition()
        ' Single quotes in MRowID are doubled so the value stays inside the literal, e.g. A'1
        ' becomes 'A''1'.
        Dim where As String = " WHERE (G.MRowID='" & rData("MRowID").ToString().Replace("'", "''") & "')"
        ListQuery(where, True)
    End Sub
    Sub ListSet(_FieldName As String, _Value As Object)
        ' Requires a current row, because ListBind.Current is cast here without the empty-list
        ' fallback that ListPosition has.
        Dim rData As DataRow = CType(ListBind.Current, DataRowView).Row
        rData(_FieldName) = _Value
        ' Pulls the new value into the bound controls.
        ListRead()
    End Sub
    Function ListAdd() As DataRow
        ' The new row gets defaults: today for DocumentDate and both period dates, the login
        ' branch, the setup expense account, iData 1 and the login user as creator.
        Dim rNew As DataRow = ListData.NewRow
        JS_FixNull(rNew)
        With rNew
            .Item("DocumentDate") = JS_CurrentDate
            .Item("BranchID") = JS_BranchID

            .Item("ExpAcctID") = SetupSM.ComExpAcctID
            .Item("Date1") = JS_CurrentDate
            .Item("Date2") = JS_CurrentDate
            .Item("iData") = 1

            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(rNew)
        ' Rows.Add appends the row and MoveLast moves the binding to the last position so
        ' ListPosition returns it; ListRead then shows the defaults.
        ListBind.MoveLast()
        ListRead()
        Return rNew
    End Function

    Function ListDel() As Boolean
        Dim rData As DataRow = ListPosition()
        Dim Result As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spResultCom_Del"
            .SqlParaClear()
            ' Deletes on the server by MRowID only; the local row is left in ListData.
            .SqlParaAdd("@MRowID", rData("MRowID"))
            Result = .ExecNonTrans()
        End With
        Return Result
    End Function

    Function ListSave() As Boolean
        Dim dtReturn As New DataTable
        Dim rData As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spResultCom_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", rData.Item("MRowID"))
            .SqlParaAdd("@DocumentID", rData.Item("DocumentID"))
            .SqlParaAdd("@DocumentDate", rData.Item("DocumentDate"))
            .SqlParaAdd("@Memo1", rData.Item("Memo1"))
            .SqlParaAdd("@Memo2", rData.Item("Memo2"))
            .SqlParaAdd("@MComID", rData.Item("MComID"))
            .SqlParaAdd("@BranchID", rData.Item("BranchID"))
            .SqlParaAdd("@Date1", rData.Item("Date1"))
            .SqlParaAdd("@Date2", rData.Item("Date2"))
            .SqlParaAdd("@DebtAcctID", rData.Item("DebtAcctID"))
            .SqlParaAdd("@ExpAcctID", rData.Item("ExpAcctID"))
            .SqlParaAdd("@ProjID", rData.Item("ProjID"))
            .SqlParaAdd("@JobID", rData.Item("JobID"))
            .SqlParaAdd("@CostID", rData.Item("CostID"))
            .SqlParaAdd("@IsNonePost", rData.Item("IsNonePost"))
            .SqlParaAdd("@iData", rData.Item("iData"))

            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@SessionID", SessionID)
            dtReturn = .ReturnDataTable
        End With
        ' The returned MRowID is copied onto the current row so later calls send it; IsReturn is
        ' the result. A missing or empty result returns False and leaves the row unchanged.
        If (dtReturn IsNot Nothing) AndAlso (dtReturn.Rows.Count > 0) Then
            rData("MRowID") = dtReturn.Rows(0).Item("MRowID")
            ListRead()
            Return CBool(dtReturn.Rows(0).Item("IsReturn"))
        End If
        Return False
    End Function

    Function ListExists(_MComID As String, _Date1 As Date, _Date2 As Date) As Boolean
        ' The existence check runs only when iSave is 2; any other value reports no duplicate.
        If iSave <> 2 Then Return False
        Dim rData As DataRow = ListPosition()
        Dim dt As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spResultCom_Chk"
            .SqlParaClear()

            .SqlParaAdd("@MRowID", rData.Item("MRowID"))
            .SqlParaAdd("@MComID", _MComID)
            .SqlParaAdd("@Date1", _Date1)
            .SqlParaAdd("@Date2", _Date2)
            dt = .ReturnDataTable
        End With
        ' Any returned row counts as an existing match.
        If (dt IsNot Nothing) AndAlso (dt.Rows.Count > 0) Then Return True
        Return False
    End Function
    Function ListPosition() As DataRow
        Dim rData As DataRow
        ' With no current row, a new detached row with JS_FixNull applied is returned; it is never
        ' added to ListData.
        If ListBind.Position < 0 Then
            rData = ListData.NewRow
            JS_FixNull(rData)
        Else
            rData = CType(ListBind.Current, DataRowView).Row
            ' AcceptChanges removes rows marked Deleted from the table, so the binding moves to a
            ' remaining row, and the lookup is repeated.
            If (rData.RowState = DataRowState.Deleted) OrElse (rData.RowState = DataRowState.Detached) Then
                ListData.AcceptChanges()
                rData = ListPosition()
            End If
        End If
        Return rData
    End Function

    Sub ListRead()
        ' EndEdit commits the pending edit before ReadValue refreshes every bound control from the
        ' data.
        ListBind.EndEdit()
        For Each bind In ListBind.CurrencyManager.Bindings
            CType(bind, Binding).ReadValue()
        Next
    End Sub
    Sub ListWrite()
        ' Same pattern in the other direction: WriteValue pushes each control's value into the
        ' data source.
        ListBind.EndEdit()
        For Each bind In ListBind.CurrencyManager.Bindings
            CType(bind, Binding).WriteValue()
        Next
    End Sub
    Function ListCount() As Integer
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function
    Sub ListPrint()
        ' The report opens only if the print procedure succeeds for this SessionID.
        If Not RunSP() Then Exit Sub
        Dim r As New JS_ParaFR
        r.ReportID = MenuID
        FR_MenuFR.ReportShow(r)
    End Sub
    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_prtResultCom"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonTrans
        End With
    End Function
    '---------------- ItemLoad Detail---------------------------
    Sub ItemLoad()
        ' Loads stored detail lines of the current header, with IsTemp 0.
        Dim rData As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spResultComDetail_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", rData("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            ItemData = .ReturnDataTable
        End With
    End Sub
    Sub ItemCalc()
        ' Recomputes detail lines from the current header's branch, MComID and Date1 to Date2
        ' instead of reading stored ones.
        Dim rData As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spResultComDetail_Calc"
            .SqlParaClear()
            .SqlParaAdd("@BranchID", rData("BranchID"))
            .SqlParaAdd("@MComID", rData("MComID"))
            .SqlParaAdd("@Date1", rData("Date1"))
            .SqlParaAdd("@Date2", rData("Date2"))
            ItemData = .ReturnDataTable
        End With
    End Sub
    Function ItemSave() As Boolean
        ' Unchanged rows are marked Added so they are sent as inserts too. For example, one
        ' unchanged, one modified and one deleted row become Added, Modified and Deleted.
        For i As Integer = 0 To ItemData.Rows.Count - 1
            If ItemData.Rows(i).RowState = DataRowState.Deleted Then
            Else
                If ItemData.Rows(i).RowState = DataRowState.Unchanged Then ItemData.Rows(i).SetAdded()
                ItemData.Rows(i).EndEdit()
            End If
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spResultComDetail_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Each parameter names its type, size and the ItemData column of the same name; only
            ' SessionID is a fixed value.
            .SqlParaAdd("@ReceiverID", SqlDbType.VarChar, 25, "ReceiverID")
            .SqlParaAdd("@SIMRowID", SqlDbType.VarChar, 20, "SIMRowID")
            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 20, "ItemID")
            .SqlParaAdd("@ColorID", SqlDbType.VarChar, 20, "ColorID")
            .SqlParaAdd("@SizeID", SqlDbType.VarChar, 20, "SizeID")
            .SqlParaAdd("@SaleQty", SqlDbType.Decimal, 18, "SaleQty")
            .SqlParaAdd("@SaleAmt", SqlDbType.Decimal, 18, "SaleAmt")
            .SqlParaAdd("@SaleCom", SqlDbType.Decimal, 18, "SaleCom")
            .SqlParaAdd("@ComAmt", SqlDbType.Decimal, 18, "ComAmt")
            Return .TableSave(ItemData)
        End With
    End Function
End Class
