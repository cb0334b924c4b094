' Edits a master record (a delivery or production plan) together with its item lines and pattern
' lines, all read and written through stored procedures on the shared JS_SVR object. ListData and
' ListBind hold the master rows, and almost every method works on the row that ListPosition
' returns as current. Item and pattern rows are written to server-side temp storage keyed by
' SessionID, and ListSave passes that same SessionID with the master fields. Trans must be set
' before any query, because TransID, IsApp and IsAuto are read from it. ListRead is called after
' each row change to refresh the bound controls.
Imports Welvotro.Libs
Imports Welvotro.AP

Public Class SM_clsMaster
    ''' <summary>
    ''' Keys the temp item and pattern rows on the server, and is also passed to the save, limit,
    ''' error-check and print calls.
    ''' </summary>
    Public Property SessionID As String
    ''' <summary>
    ''' Save mode sent to SM_spMaster_Save and AP_DataErr; ListExists queries only when it equals 2.
    ''' </summary>
    Public Property iSave As Byte
    ''' <summary>
    ''' Its FixedID, LenNo and IsFront values are passed unchanged to SM_spMaster_Save.
    ''' </summary>
    Public Property Code As New AD_clsTransCode
    Public Property Trans As JS_clsTrans

    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource

    Public Property ItemData As New DataTable
    Public Property PatternData As New DataTable
    Public Property ItemBind As New BindingSource

#Region "Master - Data"
    ''' <summary>
    ''' Has two modes: with isTemp it copies the first result row into the current row in place via
    ''' JS_UpdateRow, otherwise it replaces ListData and rebinds. After a replace, rows that callers
    ''' held earlier no longer belong to the bound table.
    ''' </summary>
    Private Sub ListQuery(ByVal where As String, ByVal isTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spMaster_Find"
            .SqlParaClear()

            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Where", where)

            If isTemp Then
                Dim dt As DataTable = .ReturnDataTable
                ' If nothing comes back, the current row is left as it was.
                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then JS_UpdateRow(dt.Rows(0), ListPosition(), "MRowID")
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Public Sub ListLoad(ByVal where As String)
        Call ListQuery(where, False)
    End Sub
    Public Sub ListEdit()
        Dim dr As DataRow = ListPosition()
        ' Single quotes are doubled so the id stays a literal, e.g. ab'c becomes 'ab''c'.
        Dim where As String = " WHERE (M.MRowID='" & dr("MRowID").ToString().Replace("'", "''") & "')"
        Call ListQuery(where, True)
        Call ListRead()
    End Sub
    ''' <summary>
    ''' Adds a row with defaults: Date2 is 15 days after the current date, and iApp is 1 when
    ''' Trans.IsApp is set, otherwise 3.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim dr As DataRow = ListData.NewRow

        Call JS_FixNull(dr)
        With dr
            .Item("MasterDate") = JS_CurrentDate
            .Item("Date1") = JS_CurrentDate
            .Item("Date2") = JS_CurrentDate.AddDays(15)
            .Item("AssigneeID") = JS_LoginID
            .Item("BranchID") = JS_BranchID
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("CreatorID") = JS_LoginID
        End With

        ListData.Rows.Add(dr)
        ' Rows.Add appends at the end, so MoveLast makes the new row current and ListPosition
        ' returns it.
        ListBind.MoveLast()
        Call ListRead()

        Return dr
    End Function
    ''' <summary>
    ''' Copies the current row, then clears MRowID and MasterID so the copy keeps no identity from
    ''' its source. Closed and colour flags are reset, and Date2 is set 7 days ahead here, not 15 as
    ''' in ListAdd.
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim drF As DataRow = ListPosition()
        Dim dr As DataRow = ListData.NewRow
        Call JS_CopyRow(drF, dr)
        Call JS_FixNull(dr)
        With dr
            .Item("MRowID") = ""
            .Item("MasterID") = ""
            .Item("MasterDate") = JS_CurrentDate
            .Item("Date1") = JS_CurrentDate
            .Item("Date2") = JS_CurrentDate.AddDays(7)
            .Item("BranchID") = JS_BranchID
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("iClosed") = 0
            .Item("iColor") = 0
            .Item("CreatorID") = JS_LoginID
        End With

        ListData.Rows.Add(dr)
        ListBind.MoveLast()
        Call ListRead()

        Return dr
    End Function
    ''' <summary>
    ''' Deletes on the server by MRowID only; the local row stays in ListData, and the result of
    ''' ExecNonTrans is returned.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim dr As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spMaster_Del"
            .SqlParaClear()

            .SqlParaAdd("@MRowID", dr("MRowID"))
            Return .ExecNonTrans()

        End With
    End Function
    ''' <summary>
    ''' Sends the current row plus the numbering settings. The first result row hands back MRowID
    ''' and MasterID, which are written into the row, and IsReturn becomes the result. An empty
    ''' result returns False and leaves the row unchanged.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim dr As DataRow = ListPosition()
        Dim dt As New DataTable

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spMaster_Save"

            .SqlParaClear()

            .SqlParaAdd("@MRowID", dr("MRowID"))
            .SqlParaAdd("@MasterID", dr("MasterID"))
            .SqlParaAdd("@MasterDate", dr("MasterDate"))
            .SqlParaAdd("@Date1", dr("Date1"))
            .SqlParaAdd("@Date2", dr("Date2"))
            .SqlParaAdd("@AssigneeID", dr("AssigneeID"))
            .SqlParaAdd("@BranchID", dr("BranchID"))
            .SqlParaAdd("@Memo1", dr("Memo1"))
            .SqlParaAdd("@Memo2", dr("Memo2"))
            .SqlParaAdd("@iApp", dr("iApp"))
            ' The current login is sent, not the CreatorID stored on the row.
            .SqlParaAdd("@CreatorID", JS_LoginID)

            .SqlParaAdd("@iSave", Me.iSave)
            .SqlParaAdd("@FixedID", Me.Code.FixedID)
            .SqlParaAdd("@LenNo", Me.Code.LenNo)
            .SqlParaAdd("@IsFront", Me.Code.IsFront)
            .SqlParaAdd("@IsAutoID", Trans.IsAuto)
            .SqlParaAdd("@SessionID", Me.SessionID)

            dt = .ReturnDataTable

        End With

        If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
            dr("MRowID") = dt.Rows(0).Item("MRowID")
            dr("MasterID") = dt.Rows(0).Item("MasterID")
            Call ListRead()

            Return CBool(dt.Rows(0).Item("IsReturn"))
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Returns True when SM_tblMaster already holds the current MasterID, but only in save mode 2;
    ''' any other mode returns False without a query.
    ''' </summary>
    Public Function ListExists() As Boolean
        If Me.iSave <> 2 Then Return False

        Dim dr As DataRow = ListPosition()
        Dim dt As New DataTable

        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT MasterID FROM SM_tblMaster WHERE (MasterID=@MasterID)"

            .SqlParaClear()
            .SqlParaAdd("@MasterID", dr("MasterID"))

            dt = .ReturnDataTable
        End With

        If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' BranchID is always taken from the order, while each memo is filled only when its current
    ''' value equals an empty string. If ListGet finds no order, nothing changes.
    ''' </summary>
    Public Sub InfoSO_Get(ByVal SOID As String)
        'Lấy thông tin: Chi nhánh, Ghi chú

        Dim OSO As New SM_clsOrder
        Dim drSO As DataRow = OSO.ListGet(SOID)
        If drSO Is Nothing Then Exit Sub

        Dim drKH As DataRow = ListPosition()
        With drKH
            .Item("BranchID") = drSO.Item("BranchID")

            If .Item("Memo1").Equals("") Then
                .Item("Memo1") = drSO.Item("Memo1")
            End If

            If .Item("Memo2").Equals("") Then

                .Item("Memo2") = drSO.Item("Memo2")
            End If

        End With

        Call ListRead()

    End Sub
    ''' <summary>
    ''' With no current position it returns a fresh blank row that is never added to ListData.
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim dr As DataRow
        If ListBind.Position < 0 Then
            dr = ListData.NewRow
            Call JS_FixNull(dr)
        Else
            dr = CType(ListBind.Current, DataRowView).Row
            ' A deleted or detached current row is cleared out by AcceptChanges, which also
            ' commits every other pending edit in ListData, and the lookup is then retried.
            If dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                dr = ListPosition()
            End If
        End If

        Return dr
    End Function
    ''' <summary>
    ''' EndEdit commits the pending edit first, then each binding re-reads its value from the data
    ''' source so controls show the latest row values.
    ''' </summary>
    Public Sub ListRead()
        ListBind.EndEdit()
        For Each binding As Binding In ListBind.CurrencyManager.Bindings
            binding.ReadValue()
        Next
    End Sub
    ''' <summary>
    ''' The reverse of ListRead: control values are pushed into the data row.
    ''' </summary>
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each binding As Binding In ListBind.CurrencyManager.Bindings
            binding.WriteValue()
        Next
    End Sub
    Public Function ListCount() As Integer
        If ListBind Is Nothing Then
            Return 0
        Else
            Return ListBind.Count
        End If
    End Function

    ''' <summary>
    ''' Opens the voucher print form modally for the current row and disposes it once closed.
    ''' </summary>
    Public Sub ListPrint(ByVal allow As JS_MenuAllow)
        Dim dr As DataRow = ListPosition()

        Dim frm As New SM_prtVoucherSM
        With frm
            .MenuAllow = allow

            .MenuAllow.ParaFR.MenuID = Trans.TransID
            .MenuAllow.ParaFR.MRowID = dr("MRowID")
            .MenuAllow.ParaFR.EntryID = dr("MasterID")
            .MenuAllow.ParaFR.SessionID = Me.SessionID
            .ShowDialog()
            .Dispose()
        End With

    End Sub
#End Region

#Region "Master - Item"
    ''' <summary>
    ''' With isTemp the temp rows are loaded by SessionID, otherwise the saved rows by the current
    ''' MRowID. IIf evaluates both branches, so ListPosition runs in either case.
    ''' </summary>
    Public Sub ItemLoad(ByVal isTemp As Boolean)
        Dim MRowID As String = IIf(isTemp, SessionID, ListPosition()("MRowID"))

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spMasterItem_Load"
            .SqlParaClear()

            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@IsTemp", isTemp)
            ItemData = .ReturnDataTable
            ItemBind.DataSource = ItemData
        End With
    End Sub
    ''' <summary>
    ''' Unchanged rows are marked Added so that TableSave sends every non-deleted row to the temp
    ''' table.
    ''' </summary>
    Public Function ItemSave() As Boolean
        For Each dr As DataRow In ItemData.Rows
            If dr.RowState = DataRowState.Deleted Then
                Continue For
            Else
                If dr.RowState = DataRowState.Unchanged Then
                    dr.SetAdded()
                End If

                ' iRow is the 1-based index in Rows, and deleted rows still occupy an index: with
                ' rows A, deleted B and C, C gets iRow 3.
                dr("iRow") = ItemData.Rows.IndexOf(dr) + 1
                dr.EndEdit()
            End If
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spMasterZ1tmp_Save"
            .SqlParaClear()

            .SqlParaAdd("@SessionID", SessionID)
            ' Column-mapped parameters take their value from the named column of each row that
            ' TableSave sends.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@SOMRowID", SqlDbType.VarChar, 20, "SOMRowID")
            .SqlParaAdd("@SODRowID", SqlDbType.VarChar, 20, "SODRowID")

            .SqlParaAdd("@DevDate", SqlDbType.DateTime, 15, "DevDate")
            .SqlParaAdd("@QtyUM1", SqlDbType.Decimal, 18, "QtyUM1")
            .SqlParaAdd("@QtyUM2", SqlDbType.Decimal, 18, "QtyUM2")
            .SqlParaAdd("@QtyUM3", SqlDbType.Decimal, 18, "QtyUM3")
            .SqlParaAdd("@ContNo", SqlDbType.VarChar, 20, "ContNo")

            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")
            .SqlParaAdd("@iRow", SqlDbType.Int, 8, "iRow")
            Return .TableSave(ItemData)
        End With
    End Function
    ''' <summary>
    ''' AcceptChanges first makes existing rows Unchanged and drops deleted ones. The merge then
    ''' keeps local changes and ignores columns that ItemData lacks.
    ''' </summary>
    Public Sub ItemSO_Get()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spMasterItem_GSO"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@IsLoad", 1)  'Có lấy đơn hàng, hay chỉ là xóa đơn hàng
            Dim data As DataTable = .ReturnDataTable()

            ItemData.AcceptChanges()
            ItemData.Merge(data, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
    End Sub
    ''' <summary>
    ''' Shows the returned rows that fall outside the allowed quantity limits; a True result tells
    ''' the caller something is out of range.
    ''' </summary>
    Public Function ItemLimit() As Boolean
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spMasterItem_Limit"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@MRowID", dr("MRowID"))

            Dim dt As DataTable = .ReturnDataTable
            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                Dim frm As New AP_frmShowData()
                With frm
                    .GridID = "SMLMT"
                    .Msg = "Một số mặt hàng lập Kế hoạch giao hàng/SX ngoài giới hạn cho phép (Quá ít hoặc Quá nhiều)." & vbCrLf &
                            "Anh/Chị vui lòng kiểm tra lại nhé."
                    .Data = dt
                    .ShowDialog()

                End With
                Return True
            End If
            Return False
        End With
    End Function
    ''' <summary>
    ''' AP_DataErr returns cell errors keyed by RowID and ColID, and each one is attached to the
    ''' matching item row. Errors for rows not found in ItemData are skipped.
    ''' </summary>
    Public Function ItemErrors() As Boolean
        Dim drM As DataRow = ListPosition()
        Dim dt As DataTable = AP_DataErr(SessionID, Trans.TransID, drM("BranchID"), drM("MasterDate"), "", Me.iSave)

        If dt.Rows.Count <= 0 Then Return False

        Dim rIndex As Integer = -1
        For Each dr As DataRow In dt.Rows
            rIndex = JS_FindInTable(ItemData, "RowID", dr("RowID"))
            If rIndex < 0 Then Continue For

            ItemData.Rows(rIndex).SetColumnError(dr("ColID"), dr("ErrorText"))

            If ItemData.Rows(rIndex).HasErrors Then ItemData.Rows(rIndex).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next

        ' HasErrors also counts errors already set on ItemData before this call, not only those
        ' added here.
        If ItemData.HasErrors Then
            Return True
        Else
            Return False
        End If
    End Function
#End Region

#Region "Master - Pattern"
    ''' <summary>
    ''' Loads the patterns saved for the current MRowID; unlike items, no BindingSource is set.
    ''' </summary>
    Public Sub PatternLoad()
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spMasterPattern_Load"

            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            PatternData = .ReturnDataTable
        End With

    End Sub
    ''' <summary>
    ''' Uses the same Added marking as ItemSave so every non-deleted pattern row is sent, but
    ''' without renumbering.
    ''' </summary>
    Public Function PatternSave() As Boolean
        For i As Integer = 0 To PatternData.Rows.Count - 1
            If PatternData.Rows(i).RowState = DataRowState.Deleted Then
                Continue For
            ElseIf PatternData.Rows(i).RowState = DataRowState.Unchanged Then
                PatternData.Rows(i).SetAdded()
            End If
            PatternData.Rows(i).EndEdit()
        Next i

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spMasterZ2tmp_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@PatternNo", SqlDbType.VarChar, 20, "PatternNo")
            .SqlParaAdd("@PatternName", SqlDbType.NVarChar, 250, "PatternName")
            .SqlParaAdd("@IsPattern1", SqlDbType.Bit, 2, "IsPattern1")
            .SqlParaAdd("@IsPattern2", SqlDbType.Bit, 2, "IsPattern2")
            .SqlParaAdd("@IsPattern3", SqlDbType.Bit, 2, "IsPattern3")
            .SqlParaAdd("@IsPattern4", SqlDbType.Bit, 2, "IsPattern4")
            .SqlParaAdd("@IsPattern5", SqlDbType.Bit, 2, "IsPattern5")

            Return .TableSave(PatternData)
        End With
    End Function
    ''' <summary>
    ''' Rebuilds the pattern rows with one per item that has a non-empty ItemID, using ItemID as
    ''' PatternNo and ItemName1 as PatternName. Deleted item rows are dropped by AcceptChanges
    ''' before the loop.
    ''' </summary>
    Public Sub PatternGet()
        PatternData.Rows.Clear()
        ItemData.AcceptChanges()

        For Each dr As DataRow In ItemData.Rows
            If dr("ItemID").Equals("") Then Continue For

            Dim nDr As DataRow = PatternNew()
            With nDr
                .Item("PatternNo") = dr("ItemID")
                .Item("PatternName") = dr("ItemName1")
            End With
        Next

        ' The new rows end as Unchanged; PatternSave turns them back into Added before sending.
        PatternData.AcceptChanges()

    End Sub
    ''' <summary>
    ''' The row is nulls-fixed and added right away, so callers only need to fill in its fields.
    ''' </summary>
    Public Function PatternNew() As DataRow
        Dim dr As DataRow = PatternData.NewRow
        Call JS_FixNull(dr)
        PatternData.Rows.Add(dr)

        Return dr
    End Function
#End Region

End Class
