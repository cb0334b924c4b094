Option Compare Text
Imports Welvotro.AP
Imports Welvotro.Libs

Public Class IM_clsMove
    Public Property SessionID As String
    ''' <summary>
    ''' Save mode passed to IM_spMove_Save and to AP_DataErr; ListExists only acts when it is 2.
    ''' </summary>
    Public Property iSave As Byte
    Public Property Code As AP.AD_clsTransCode = New AP.AD_clsTransCode
    Public Property Trans As Libs.JS_clsTrans
    Public Property ListData As DataTable = New DataTable
    Public Property ItemData As DataTable = New DataTable
    Public Property ListBind As BindingSource = New BindingSource
    Public Property ItemBind As BindingSource = New BindingSource

#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
    Private Sub ListQuery(where As String, isTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spMove_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Where", where)
            ' The temp path refreshes only the current row in place from the first result row, and
            ' leaves it unchanged when nothing comes back. The other path replaces ListData and
            ' rebinds it.
            If isTemp = True Then
                Dim sta As DataTable = .ReturnDataTable()
                If sta IsNot Nothing AndAlso sta.Rows.Count > 0 Then
                    JS_UpdateRow(sta.Rows(0), ListPosition, "MRowID")
                End If
            Else
                ListData = .ReturnDataTable()
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
    Public Sub ListLoad(where As String)
        ListQuery(where, False)
    End Sub

    Public Sub ListEdit()
        Dim dr As DataRow = ListPosition()
        ' Single quotes are doubled because the MRowID is embedded in the literal of the where
        ' text.
        Dim where As String = " WHERE (G.MRowID='" & Replace(dr.Item("MRowID").ToString(), "'", "''") & "')"
        ListQuery(where, True)
    End Sub

#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
    Public Function ListAdd() As DataRow
        Dim dr As DataRow = ListData.NewRow()
        JS_FixNull(dr)
        With dr
            ' When IsEntryTime is on, both dates come from the server; otherwise from the local
            ' current date.
            If AP_Shared.SetupIM.IsEntryTime = True Then
                .Item("DocumentDate") = AP_SvrDate()
                .Item("EntryTime") = AP_SvrDate()
            Else
                .Item("DocumentDate") = JS_CurrentDate
                .Item("EntryTime") = JS_CurrentDate
            End If
            .Item("BranchID") = JS_BranchID
            .Item("TransID") = Trans.TransID
            .Item("iData") = Trans.iData
            ' iApp is 1 when the transaction type is flagged IsApp, otherwise 3.
            .Item("iApp") = IIf(Trans.IsApp = True, 1, 3)
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(dr)
        ListBind.MoveLast()
        ListRead()
        Return dr
    End Function
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
    Public Function ListCopy() As DataRow
        Dim drFrom As DataRow = ListPosition()
        Dim dr As DataRow = ListData.NewRow()
        JS_FixNull(dr)
        JS_CopyRow(drFrom, dr)
        With dr
            ' The copy must not keep the source's keys, stage, system ID, closed or inherited
            ' flags. Memo2 records which DocumentID it came from.
            .Item("MRowID") = ""
            .Item("DocumentID") = ""
            ' DocumentDate always takes the local current date here, while EntryTime follows the
            ' IsEntryTime setting as in ListAdd.
            .Item("DocumentDate") = JS_CurrentDate
            .Item("EntryTime") = IIf(AP_Shared.SetupIM.IsEntryTime = True, AP_SvrDate(), JS_CurrentDate)
            .Item("Memo2") = "Copied from " & drFrom.Item("DocumentID")
            .Item("BranchID") = JS_BranchID
            .Item("TransID") = Trans.TransID
            .Item("StageID") = ""
            .Item("SysID") = ""
            .Item("iApp") = IIf(Trans.IsApp = True, 1, 3)
            .Item("iClosed") = 0
            .Item("Inherited") = 0
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(dr)
        ListBind.MoveLast()
        ListRead()
        Return dr
    End Function
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
    Public Function ListDel() As Boolean
        ' Each delete gets a fresh SessionID, which then also serves later calls that use
        ' SessionID.
        SessionID = JS_NewID()
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spMove_Del"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@MRowID", dr.Item("MRowID"))
            .SqlParaAdd("@LoginID", JS_LoginID)
            Return .ExecNonTrans()
        End With
    End Function
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
    Public Function ListSave() As Boolean
        Dim dr As DataRow = ListPosition()
        Dim Result As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spMove_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr.Item("MRowID"))
            .SqlParaAdd("@DocumentID", dr.Item("DocumentID"))
            .SqlParaAdd("@DocumentDate", dr.Item("DocumentDate"))
            .SqlParaAdd("@EntryTime", dr.Item("EntryTime"))
            .SqlParaAdd("@Memo1", dr.Item("Memo1"))
            .SqlParaAdd("@Memo2", dr.Item("Memo2"))
            .SqlParaAdd("@ObjectID", dr.Item("ObjectID"))
            .SqlParaAdd("@ObjectID2", dr.Item("ObjectID2"))
            .SqlParaAdd("@BranchID", dr.Item("BranchID"))
            .SqlParaAdd("@BranchID2", dr.Item("BranchID2"))
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@IEModeID", dr.Item("IEModeID"))
            .SqlParaAdd("@StageID", dr.Item("StageID"))
            .SqlParaAdd("@OffAcctID", dr.Item("OffAcctID"))
            .SqlParaAdd("@ProjID", dr.Item("ProjID"))
            .SqlParaAdd("@JobID", dr.Item("JobID"))
            .SqlParaAdd("@CostID", dr.Item("CostID"))
            .SqlParaAdd("@DebtID", dr.Item("DebtID"))
            .SqlParaAdd("@SysID", dr.Item("SysID"))
            .SqlParaAdd("@iOffset", dr.Item("iOffset"))
            .SqlParaAdd("@iData", dr.Item("iData"))
            .SqlParaAdd("@iApp", dr.Item("iApp"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@FixedID", Code.FixedID)
            .SqlParaAdd("@LenNo", Code.LenNo)
            .SqlParaAdd("@IsFront", Code.IsFront)
            .SqlParaAdd("@IsAutoID", Trans.IsAuto)
            .SqlParaAdd("@SessionID", SessionID)
            Result = .ReturnDataTable()
        End With
        ' MRowID and DocumentID are taken from the procedure's result, because numbering can be
        ' assigned there through FixedID, LenNo, IsFront and IsAutoID. With no result row the
        ' function returns False.
        If Result IsNot Nothing AndAlso Result.Rows.Count > 0 Then
            dr.Item("MRowID") = Result.Rows(0).Item("MRowID")
            dr.Item("DocumentID") = Result.Rows(0).Item("DocumentID")
            ListRead()
            ' The return value is the IsReturn column of the first result row.
            Return Result.Rows(0).Item("IsReturn")
        End If
        Return Nothing
    End Function
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
    Public Function ListExists() As Boolean
        ' The duplicate check against GA_tblEntry only runs when iSave is 2; any other mode
        ' reports no duplicate.
        If iSave <> 2 Then Return False
        Dim dr As DataRow = ListPosition()
        Dim Result As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT DocumentID FROM GA_tblEntry WHERE (DocumentID=@DocumentID)"
            .SqlParaClear()
            .SqlParaAdd("@DocumentID", dr.Item("DocumentID"))
            Result = .ReturnDataTable()
        End With
        If Result IsNot Nothing AndAlso Result.Rows.Count > 0 Then
            Return True
        End If
        Return Nothing
    End Function

    Public Sub ListInfo(ixID As String, rsID As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spMove_Info"
            .SqlParaClear()
            .SqlParaAdd("@IXID", ixID)
            .SqlParaAdd("@RSID", rsID)
            Dim Result As DataTable = .ReturnDataTable()
            If Result.Rows.Count > 0 Then
                Dim dr = ListPosition()
                With dr
                    ' An empty ixID takes object, mode and memos from the source. A non-empty one
                    ' takes branches, objects, date and iData.
                    If ixID.Equals("") Then
                        ' ObjectID and ObjectID2 are skipped only when TransID is "IX" and CZID is
                        ' "TDP" together.
                        If Not Trans.TransID.Equals("IX") OrElse Not AP_Shared.SetupAD.CZID.Equals("TDP") Then
                            .Item("ObjectID") = Result.Rows(0).Item("ObjectID")
                            .Item("ObjectID2") = Result.Rows(0).Item("ObjectID")
                        End If
                        .Item("IEModeID") = Result.Rows(0).Item("IEmodeID")
                        .Item("Memo1") = Result.Rows(0).Item("Memo1")
                        .Item("Memo2") = Result.Rows(0).Item("Memo2")
                    Else
                        ' The branch and object pairs are swapped: the source's BranchID2 becomes
                        ' this document's BranchID, and the reverse.
                        .Item("BranchID") = Result.Rows(0).Item("BranchID2")
                        .Item("BranchID2") = Result.Rows(0).Item("BranchID")
                        .Item("ObjectID") = Result.Rows(0).Item("ObjectID2")
                        .Item("ObjectID2") = Result.Rows(0).Item("ObjectID")
                        .Item("DocumentDate") = Result.Rows(0).Item("DocumentDate")
                        .Item("iData") = Result.Rows(0).Item("iData")
                        ' Memos from the source only fill fields that are still blank, so text
                        ' typed by the user is kept.
                        If .Item("Memo1").Equals("") Then .Item("Memo1") = Result.Rows(0).Item("Memo1")
                        If .Item("Memo2").Equals("") Then .Item("Memo2") = Result.Rows(0).Item("Memo2")
                    End If
                    ListRead()
                End With
            End If
        End With
    End Sub
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
    Public Function ListPosition() As DataRow
        Dim dr As DataRow
        ' With no current row, a blank row is returned that is never added to ListData, so
        ' anything written to it is not kept in the list.
        If ListBind.Position < 0 Then
            dr = ListData.NewRow()
            JS_FixNull(dr)
        Else
            dr = CType(ListBind.Current, DataRowView).Row
            ' AcceptChanges removes rows marked Deleted from ListData, so the recursive call reads
            ' whatever row now sits at the binding position. A detached row is not in Rows, so
            ' only Deleted rows actually trigger this branch.
            If dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                dr = ListPosition()
            End If
        End If
        Return dr
    End Function
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths

    Public Sub ListRead()
        ' EndEdit first commits pending edits, so the controls are refreshed from the committed
        ' row values.
        ListBind.EndEdit()
        For Each bind As Binding In ListBind.CurrencyManager.Bindings
            bind.ReadValue()
        Next
    End Sub
    Public Sub ListWrite()
        ListBind.EndEdit()
        ' WriteValue pushes the control values into the current row, the reverse of ListRead.
        For Each bind As Binding In ListBind.CurrencyManager.Bindings
            bind.WriteValue()
        Next
    End Sub
    Public Function ListCount() As Integer
        ' ListBind starts initialised, so this only matters if it has been set to Nothing.
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function

    Public Sub ListPrint(allow As Libs.JS_MenuAllow)
        Dim dr As DataRow = ListPosition()
        ' A TransID other than IX, IN or IT prints nothing.
        Select Case Trans.TransID
            Case "IX"
                With New IM_prtVoucherIX
                    .MenuAllow = allow
                    .MenuAllow.ParaFR.MenuID = Trans.TransID
                    .MenuAllow.ParaFR.MRowID = dr.Item("MRowID")
                    .MenuAllow.ParaFR.EntryID = dr.Item("DocumentID")
                    .MenuAllow.ParaFR.SessionID = SessionID
                    .ShowDialog()
                    .Dispose()
                End With
            Case "IN"
                With New IM_prtVoucherIN
                    .MenuAllow = allow
                    .MenuAllow.ParaFR.MenuID = Trans.TransID
                    .MenuAllow.ParaFR.MRowID = dr.Item("MRowID")
                    .MenuAllow.ParaFR.EntryID = dr.Item("DocumentID")
                    .MenuAllow.ParaFR.SessionID = SessionID
                    .ShowDialog()
                    .Dispose()
                End With
            Case "IT"
                With New IM_prtVoucherIT
                    .MenuAllow = allow
                    .MenuAllow.ParaFR.MenuID = Trans.TransID
                    .MenuAllow.ParaFR.MRowID = dr.Item("MRowID")
                    .MenuAllow.ParaFR.EntryID = dr.Item("DocumentID")
                    .MenuAllow.ParaFR.SessionID = SessionID
                    .ShowDialog()
                    .Dispose()
                End With
        End Select

    End Sub
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
    Public Sub ItemLoad(isTemp As Boolean)
        ' Temporary lines are keyed by SessionID in place of a document MRowID. Otherwise the
        ' current document's MRowID is used.
        Dim mrid As String = IIf(isTemp = True, SessionID, ListPosition.Item("MRowID"))
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spMoveItem_Load"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransIV", Trans.TransID)
            .SqlParaAdd("@MRowID", mrid)
            .SqlParaAdd("@IsTemp", isTemp)
            ItemData = .ReturnDataTable()
            ItemBind.DataSource = ItemData
        End With
    End Sub
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
    Public Function ItemSave() As Boolean
        Dim dr As DataRow
        For Each dr In ItemData.Rows
            If dr.RowState = DataRowState.Deleted Then
                Continue For
            ElseIf dr.RowState = DataRowState.Unchanged Then
                dr.SetAdded()
            End If
            ' iRow follows the row's place in ItemData.Rows, starting at 1. Deleted rows still
            ' occupy a place, so in rows A, deleted B, C, row C gets 3.
            dr.Item("iRow") = ItemData.Rows.IndexOf(dr) + 1
            ' EndEdit commits the iRow change before the rows are sent.
            dr.EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spMoveTmp_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Every parameter below names a source column and takes its value from each ItemData
            ' row. SessionID above is a fixed value shared by all rows.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@MRowID", SqlDbType.VarChar, 20, "MRowID")
            .SqlParaAdd("@SOMRowID", SqlDbType.VarChar, 20, "SOMRowID")
            .SqlParaAdd("@MPMRowID", SqlDbType.VarChar, 20, "MPMRowID")
            .SqlParaAdd("@MOMRowID", SqlDbType.VarChar, 20, "MOMRowID")
            .SqlParaAdd("@IXMRowID", SqlDbType.VarChar, 20, "IXMRowID")
            .SqlParaAdd("@IRSRowID", SqlDbType.VarChar, 20, "IRSRowID")
            .SqlParaAdd("@SODRowID", SqlDbType.VarChar, 20, "SODRowID")
            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
            .SqlParaAdd("@ColorID", SqlDbType.VarChar, 25, "ColorID")
            .SqlParaAdd("@SizeID", SqlDbType.VarChar, 25, "SizeID")
            .SqlParaAdd("@AbcID", SqlDbType.VarChar, 25, "AbcID")
            .SqlParaAdd("@LotID", SqlDbType.VarChar, 25, "LotID")
            .SqlParaAdd("@QtyUM1", SqlDbType.Decimal, 18, "QtyUM1")
            .SqlParaAdd("@QtyUM2", SqlDbType.Decimal, 18, "QtyUM2")
            .SqlParaAdd("@QtyUM3", SqlDbType.Decimal, 18, "QtyUM3")
            .SqlParaAdd("@CostAmt", SqlDbType.Decimal, 18, "CostAmt")
            .SqlParaAdd("@StoreID1", SqlDbType.VarChar, 10, "StoreID1")
            .SqlParaAdd("@StoreID2", SqlDbType.VarChar, 10, "StoreID2")
            .SqlParaAdd("@LocalID1", SqlDbType.VarChar, 20, "LocalID1")
            .SqlParaAdd("@LocalID2", SqlDbType.VarChar, 20, "LocalID2")
            .SqlParaAdd("@IvmAcctID", SqlDbType.VarChar, 20, "IvmAcctID")
            .SqlParaAdd("@IsFixed", SqlDbType.Bit, 2, "IsFixed")
            .SqlParaAdd("@IsScale", SqlDbType.Bit, 2, "IsScale")
            .SqlParaAdd("@IdentityID", SqlDbType.VarChar, 20, "IdentityID")
            .SqlParaAdd("@RdRowID", SqlDbType.VarChar, 20, "RdRowID")
            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")
            .SqlParaAdd("@ViewF3ID", SqlDbType.VarChar, 20, "ViewF3ID")
            .SqlParaAdd("@iRow", SqlDbType.Int, 8, "iRow")
            Return .TableSave(ItemData)
        End With
    End Function

    Public Function ItemNew() As DataRow
        Dim dr As DataRow = ItemData.NewRow()
        JS_FixNull(dr)
        With dr
            ' Rows.Count includes rows marked Deleted, so the new iRow can skip numbers until
            ' ItemSave renumbers.
            .Item("iRow") = ItemData.Rows.Count + 1
            .Item("Factor1") = 1
            .Item("Factor3") = 1
        End With
        ItemData.Rows.Add(dr)
        Return dr
    End Function

    Public Sub ItemIX_Get()
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spMoveItem_GIX"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@IsLoad", 1)
            Dim dta As DataTable = .ReturnDataTable()
            ' The merging loaders call AcceptChanges first, so rows already on screen become
            ' Unchanged. ItemSave later turns them back into Added, so they are still saved.
            ItemData.AcceptChanges()
            ' With preserveChanges True, current values in ItemData win over incoming ones for
            ' matching rows. MissingSchemaAction.Ignore drops returned columns that ItemData lacks
            ' instead of adding them.
            ItemData.Merge(dta, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
    End Sub
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
    Public Sub ItemRS_Get()
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spMoveItem_GRS"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransIV", Trans.TransID)
            .SqlParaAdd("@IsLoad", 1)
            Dim dta As DataTable = .ReturnDataTable()
            ItemData.AcceptChanges()
            ItemData.Merge(dta, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
    End Sub
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths

    Public Function ItemSS_Get() As DataRow
        Dim r As DataRow = Nothing
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spMoveItem_GSS"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", Trans.TransID)
            ' Unlike the merging loaders, this replaces ItemData outright, so unsaved lines are
            ' discarded. It returns the first row, or Nothing when the result is empty.
            ItemData = .ReturnDataTable()
            ItemBind.DataSource = ItemData
        End With
        If ItemData.Rows.Count > 0 Then r = ItemData.Rows(0)
        Return r
    End Function

#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
    Public Sub Inherit_Get(_DataID As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spMoveItem_IHR"
            .SqlParaClear()
            .SqlParaAdd("@DataID", _DataID)
            .SqlParaAdd("@EntryID", SessionID)
            .SqlParaAdd("@TransID2", Trans.TransID)
            Dim dta = .ReturnDataTable()
            ItemData.AcceptChanges()
            ItemData.Merge(dta, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
    End Sub
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
    Public Sub ItemExcel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spMoveItem_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            Dim dta = .ReturnDataTable()
            ItemData.AcceptChanges()
            ItemData.Merge(dta, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
    End Sub

#Disable Warning BC42105 ' Function doesn't return a value on all code paths
    Public Function ItemLimit() As Boolean
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spMoveItem_Limit"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@MRowID", dr.Item("MRowID"))
            Dim dta As DataTable = .ReturnDataTable()
            ' A non-empty result lists the lines outside the allowed quantity range. They are
            ' shown before returning True; an empty or missing result gives False.
            If dta IsNot Nothing AndAlso dta.Rows.Count > 0 Then
                With New AP.AP_frmShowData()
                    .GridID = "ITLMT"
                    .Msg = "Một số mặt hàng xuất kho theo YCXK ngoài giới hạn cho phép (Quá ít hoặc Quá nhiều)." & vbCrLf &
                        "Anh/Chị vui lòng kiểm tra lại nhé."
                    .Data = dta
                    .ShowDialog()
                    .Dispose()
                End With
                Return True
            End If
            Return False
        End With
    End Function
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
    Public Function ItemErrors() As Boolean
        Dim dr As DataRow = ListPosition()
        ' Error rows whose RowID is not found in ItemData are skipped.
        Dim dt As DataTable = AP_DataErr(SessionID, Trans.TransID, dr.Item("BranchID"), dr.Item("DocumentDate"), "", iSave)
        If dt.Rows.Count <= 0 Then Return False
        Dim ind = -1
        For Each row As DataRow In dt.Rows
            ind = JS_FindInTable(ItemData, "RowID", row.Item("RowID"))
            If ind >= 0 Then
                With ItemData.Rows(ind)
                    ' ColID names the ItemData column that receives the error text.
                    .SetColumnError(row.Item("ColID"), row.Item("ErrorText"))
                    If ItemData.Rows(ind).HasErrors = True Then
                        ItemData.Rows(ind).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                    End If
                End With
            End If
        Next
        ' The result reflects ItemData.HasErrors, so column errors left from an earlier call also
        ' make this True.
        If ItemData.HasErrors = True Then
            Return True
        End If
        Return False
    End Function
End Class
