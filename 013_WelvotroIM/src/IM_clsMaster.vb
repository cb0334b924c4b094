' Manages one master record list and the item lines of the selected master for a single
' transaction type, reading and writing both through stored procedures on the shared JS_SVR
' command object. ListData and ListBind hold the master rows, and ListPosition is how every other
' method finds the current master. ItemData and ItemBind hold that master's lines. Item saves,
' master saves, printing and error checks all pass SessionID, so one value ties them together.
' Trans must be set by the caller before any list or item call, because the constructor creates
' Code and the binding objects but not Trans.
Imports Welvotro.AP
Imports Welvotro.Libs

''' <summary>
''' Keeps list and item tables alongside their binding sources so forms can bind controls to
''' ListBind and ItemBind.
''' </summary>
Public Class IM_clsMaster
    Property SessionID As String
    ''' <summary>
    ''' Passed to the save procedure and the error lookup; ListExists only queries the database when
    ''' this equals 2.
    ''' </summary>
    Property iSave As Byte
    Property Code As AD_clsTransCode
    Property Trans As JS_clsTrans
    Property ListData As DataTable
    Property ListBind As BindingSource
    Property ItemData As DataTable
    Property ItemBind As BindingSource
    Sub New()
        ItemBind = New BindingSource
        Code = New AD_clsTransCode
        ListBind = New BindingSource
        ListData = New DataTable
        ItemData = New DataTable
        ItemBind = New BindingSource
    End Sub
#Region "Master"
    ''' <summary>
    ''' With isTemp False the whole ListData is replaced and rebound. With isTemp True only the
    ''' first returned row is used, handed to JS_Data.JS_UpdateRow with the current row and the
    ''' MRowID key column, so the list keeps its position.
    ''' </summary>
    Private Sub ListQuery(ByVal where As String, ByVal isTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spMaster_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Where", where)
            If isTemp Then
                Dim dt As DataTable = .ReturnDataTable()
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    ' An empty result leaves the current row untouched.
                    JS_Data.JS_UpdateRow(dt.Rows(0), ListPosition, "MRowID")
                End If
            Else
                ListData = .ReturnDataTable()
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Public Sub ListLoad(ByVal where As String)
        ListQuery(where, False)
    End Sub
    Public Sub ListEdit()
        Dim dr As DataRow = ListPosition()
        ' Filters on the current row's MRowID so the refresh in ListQuery returns just that
        ' master.
        Dim where As String = " WHERE (M.MRowID='" & dr("MRowID") & "')"
        ListQuery(where, True)
    End Sub
    Public Function ListAdd() As DataRow
        Dim dr As DataRow = ListData.NewRow()
        JS_Data.JS_FixNull(dr)
        With dr
            .Item("MasterDate") = JS_Common.JS_CurrentDate
            .Item("BranchID") = JS_Common.JS_BranchID
            .Item("TransID") = Trans.TransID
            ' The approval flag becomes 1 when Trans.IsApp is set and 3 otherwise, so a new row
            ' starts in a state matching the transaction type.
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("CreatorID") = JS_Common.JS_LoginID
        End With
        ListData.Rows.Add(dr)
        ' The new row is added at the end, so MoveLast selects it, and ListRead then shows its
        ' defaults in the bound controls.
        ListBind.MoveLast()
        ListRead()
        Return dr
    End Function
    Public Function ListCopy() As DataRow
        Dim sDR As DataRow = ListPosition()
        Dim tDR As DataRow = ListData.NewRow()
        JS_Data.JS_FixNull(tDR)
        JS_Data.JS_CopyRow(sDR, tDR)
        With tDR
            ' Both identifiers are cleared so the copy does not carry the source's keys. ListSave
            ' later writes back the values the server returns.
            .Item("MRowID") = ""
            .Item("MasterID") = ""
            .Item("MasterDate") = JS_Common.JS_CurrentDate
            .Item("BranchID") = JS_Common.JS_BranchID
            .Item("TransID") = Trans.TransID
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("iClosed") = 0
            .Item("iColor") = 0
            .Item("CreatorID") = JS_Common.JS_LoginID
        End With
        ListData.Rows.Add(tDR)
        ListBind.MoveLast()
        ListRead()
        Return tDR
    End Function
    Public Function ListDel() As Boolean
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spMaster_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr.Item("MRowID"))
            Return .ExecNonTrans()
        End With
    End Function
    ''' <summary>
    ''' Sends the current row plus the numbering settings from Code and Trans. If the procedure
    ''' returns a row, its MRowID and MasterID are copied back and its IsReturn value becomes the
    ''' result. An empty or missing reply returns False without touching the row.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim dt As New DataTable
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spMaster_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr.Item("MRowID"))
            .SqlParaAdd("@MasterID", dr.Item("MasterID"))
            .SqlParaAdd("@MasterDate", dr.Item("MasterDate"))
            .SqlParaAdd("@Memo1", dr.Item("Memo1"))
            .SqlParaAdd("@Memo2", dr.Item("Memo2"))
            .SqlParaAdd("@BranchID", dr.Item("BranchID"))
            .SqlParaAdd("@TransID", dr.Item("TransID"))
            .SqlParaAdd("@iApp", dr.Item("iApp"))
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)

            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@FixedID", Code.FixedID)
            .SqlParaAdd("@LenNo", Code.LenNo)
            .SqlParaAdd("@IsFront", Code.IsFront)
            .SqlParaAdd("@IsAutoID", Trans.IsAuto)
            .SqlParaAdd("@SessionID", SessionID)
            dt = .ReturnDataTable()
        End With
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            dr("MRowID") = dt.Rows(0).Item("MRowID")
            dr("MasterID") = dt.Rows(0).Item("MasterID")
            ListRead()
            Return dt.Rows(0).Item("IsReturn")
        Else
            Return False
        End If
    End Function
    Public Function ListExists() As Boolean
        ' When iSave is anything but 2, no duplicate check is done and False is returned.
        If iSave <> 2 Then Return False
        Dim dr As DataRow = ListPosition()
        Dim dt As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT MasterID FROM IM_tblMaster WHERE (MasterID=@MasterID)"
            .SqlParaClear()
            .SqlParaAdd("@MasterID", dr.Item("MasterID"))
            dt = .ReturnDataTable()
        End With
        ' True when at least one stored master already has the current MasterID.
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' With no current position (an empty list, for example), a fresh row with nulls fixed is
    ''' returned but never added to ListData, so values written to it are not kept.
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim dr As DataRow
        If ListBind.Position < 0 Then
            dr = ListData.NewRow
            JS_Data.JS_FixNull(dr)
        Else
            dr = CType(ListBind.Current, DataRowView).Row
            ' A deleted or detached current row cannot be read. AcceptChanges drops pending
            ' deletions from ListData, and the recursive call then reads whatever row is current.
            If dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                dr = ListPosition()
            End If
        End If
        Return dr
    End Function
    Public Sub ListRead()
        ' EndEdit commits any pending edit first. ReadValue then pushes data-source values into
        ' every bound control, so controls show changes made in code.
        ListBind.EndEdit()
        For Each bd As Binding In ListBind.CurrencyManager.Bindings
            bd.ReadValue()
        Next
    End Sub
    Public Sub ListWrite()
        ListBind.EndEdit()
        ' The reverse of ListRead: control values are written into the current data row.
        For Each bd As Binding In ListBind.CurrencyManager.Bindings
            bd.WriteValue()
        Next
    End Sub
    Public Function ListCount() As Integer
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function
    Public Sub ListPrint(ByVal allow As JS_MenuAllow)
        ' The print procedure prepares data for SessionID; if it fails, no report is shown.
        If Not RunSP() Then Return
        Dim dr As DataRow = ListPosition()
        With allow.ParaFR
            .ReportID = Trans.TransID
            .MenuID = Trans.TransID
            .MRowID = dr.Item("MRowID")
            .EntryID = dr.Item("MasterID")
            ' Signature display is enabled when the menu rights include either the AP or the Add
            ' permission.
            .IsSignature = allow.IsAP OrElse allow.IsAdd
        End With
        FR.FR_MenuFR.ReportShow(allow.ParaFR)
    End Sub
    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_prtMaster"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            Return .ExecNonTrans()
        End With
    End Function
#End Region
#Region "Item"
    Public Sub ItemLoad(ByVal isTemp As Boolean)
        ' A temporary load keys the lines by SessionID instead of the current master's MRowID;
        ' IsTemp is passed so the procedure can tell which key it received.
        Dim MRowID As String = IIf(isTemp, SessionID, ListPosition.Item("MRowID"))
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spMasterItem_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@IsTemp", isTemp)
            ItemData = .ReturnDataTable()
            ItemBind.DataSource = ItemData
        End With
    End Sub
    Public Function ItemSave() As Boolean
        Dim dr As DataRow
        ' Every unchanged row is marked Added, so TableSave sends all non-deleted lines, not just
        ' edited ones.
        For Each dr In ItemData.Rows
            If dr.RowState = DataRowState.Deleted Then Continue For
            If dr.RowState = DataRowState.Unchanged Then dr.SetAdded()
            ' iRow is the row's 1-based index in ItemData.Rows. Deleted rows still hold their
            ' slot, so with three rows and the second deleted, the remaining two get 1 and 3.
            dr("iRow") = ItemData.Rows.IndexOf(dr) + 1
            dr.EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spMasterTmp_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Each parameter's last argument names the ItemData column that supplies it; sizes
            ' follow the column's SQL type and width.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@DepartID", SqlDbType.VarChar, 20, "DepartID")
            .SqlParaAdd("@StaffID", SqlDbType.VarChar, 20, "StaffID")
            .SqlParaAdd("@MachineID", SqlDbType.VarChar, 20, "MachineID")
            .SqlParaAdd("@SpotID", SqlDbType.VarChar, 20, "SpotID")
            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
            .SqlParaAdd("@ColorID", SqlDbType.VarChar, 25, "ColorID")
            .SqlParaAdd("@SizeID", SqlDbType.VarChar, 25, "SizeID")
            .SqlParaAdd("@StoreID", SqlDbType.VarChar, 25, "StoreID")
            .SqlParaAdd("@QtyUM1", SqlDbType.Decimal, 18, "QtyUM1")
            .SqlParaAdd("@QtyUM2", SqlDbType.Decimal, 18, "QtyUM2")
            .SqlParaAdd("@QtyBA1", SqlDbType.Decimal, 18, "QtyBA1")
            .SqlParaAdd("@QtyBA2", SqlDbType.Decimal, 18, "QtyBA2")
            .SqlParaAdd("@DevDate", SqlDbType.DateTime, 8, "DevDate")
            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")
            .SqlParaAdd("@iRow", SqlDbType.Int, 8, "iRow")
            Return .TableSave(ItemData)
        End With
    End Function
    Public Function ItemNew() As DataRow
        Dim dr As DataRow = ItemData.NewRow()
        JS_Data.JS_FixNull(dr)
        With dr
            .Item("DevDate") = Today
            .Item("Factor1") = 1
            ' Set before the add, so Count + 1 equals the new row's 1-based position at the end;
            ' for example, with four rows the new one gets 5.
            .Item("iRow") = ItemData.Rows.Count + 1
        End With
        ItemData.Rows.Add(dr)
        Return dr
    End Function
    ''' <summary>
    ''' Replaces ItemData with rows the procedure builds from SessionID and the current master's
    ''' date. Lines not yet saved are dropped from the binding.
    ''' </summary>
    Public Sub ItemIVB()
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spMasterItem_IVB"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@MasterDate", dr.Item("MasterDate"))
            ItemData = .ReturnDataTable()
            ItemBind.DataSource = ItemData
        End With
    End Sub
    Public Sub ItemExcel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spMasterItem_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            Dim dt As DataTable = .ReturnDataTable()
            ' Accepting changes first makes the existing lines Unchanged before the imported rows
            ' are merged in. Ignore keeps columns that ItemData lacks out of the table.
            ItemData.AcceptChanges()
            ItemData.Merge(dt, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
    End Sub
    ''' <summary>
    ''' Gets error records for this session, transaction, branch and date. Each record gives a
    ''' RowID, a column name and a message, and the matching item cell is flagged with that message.
    ''' Records whose RowID is not among the loaded lines are skipped.
    ''' </summary>
    Public Function ItemErrors() As Boolean
        Dim dr As DataRow = ListPosition()
        Dim dt As DataTable = Func.AP_DataErr(SessionID, Trans.TransID, dr.Item("BranchID"), dr.Item("MasterDate"), , iSave)
        ' No error records means no errors, and cell flags set by earlier calls are left
        ' unchanged.
        If dt.Rows.Count <= 0 Then Return False
        Dim idx As Integer = -1
        For Each dr In dt.Rows
            idx = JS_Data.JS_FindInTable(ItemData, "RowID", dr.Item("RowID"))
            If idx < 0 Then Continue For
            ItemData.Rows(idx).SetColumnError(dr.Item("ColID"), dr.Item("ErrorText"))
            If ItemData.Rows(idx).HasErrors = True Then
                ItemData.Rows(idx).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End If
        Next
        ' The result comes from ItemData.HasErrors, so error records that match no loaded line do
        ' not make it True.
        If ItemData.HasErrors Then
            Return True
        Else
            Return False
        End If
    End Function
#End Region

End Class
