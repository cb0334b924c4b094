' Holds the data behind a confirmation screen: a header list and its item lines, each kept in a
' DataTable behind a BindingSource so that bound controls follow the current row. Header and item
' rows are loaded, saved and deleted through stored procedures on the shared JS_SVR object, whose
' command type, text and parameters are reset before each call. The save, delete and item-lookup
' calls take their header values from the row ListPosition returns. Item lines are saved under the
' SessionID, then ItemLimit and ItemErrors report problems against the loaded item rows.
Imports System.Windows.Forms

Imports Welvotro.Libs

Public Class IM_clsConfirm
    Public Property SessionID As String
    ''' <summary>
    ''' Sent to the save procedure and to the error check, and ListExists does its lookup only when
    ''' this equals 2.
    ''' </summary>
    Public Property iSave As Byte
    Public Property Code() As AP.AD_clsTransCode
    Public Property Trans() As JS_clsTrans
    Public Property ListData As DataTable
    Public Property DevData As DataTable
    Public Property ItemData As DataTable
    Public Property ListBind As BindingSource
    Public Property ItemBind As BindingSource = New BindingSource

    ''' <summary>
    ''' The constructor leaves Trans unset, so it must be assigned before calling any method that
    ''' reads Trans.TransID or Trans.IsApp.
    ''' </summary>
    Public Sub New()
        Code = New AP.AD_clsTransCode
        Me.ListData = New DataTable
        Me.DevData = New DataTable
        Me.ItemData = New DataTable
        Me.ListBind = New BindingSource
        Me.ItemBind = New BindingSource
    End Sub

#Region "List"
    ''' <summary>
    ''' When isTemp is True, the current row is refreshed in place from the first returned row,
    ''' matched on MRowID, and the bound table is left alone; otherwise the whole list table is
    ''' replaced and rebound.
    ''' </summary>
    Private Sub ListQuery(where As String, isTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spConfirm_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", Me.Trans.TransID)
            .SqlParaAdd("@Where", where)
            If isTemp Then
                Dim tb As DataTable = .ReturnDataTable()
                If tb IsNot Nothing AndAlso tb.Rows.Count > 0 Then JS_UpdateRow(tb.Rows(0), ListPosition(), "MRowID")
            Else
                Me.ListData = .ReturnDataTable()
                Me.ListBind.DataSource = Me.ListData
            End If
        End With
    End Sub
    Public Sub ListLoad(where As String)
        ListQuery(where, False)
    End Sub
    Public Sub ListEdit()
        Dim _row As DataRow = ListPosition()
        ' Builds a filter on the current row's MRowID, doubling any single quote, so only that
        ' header is fetched again and merged into the current row.
        Dim sql As String = " WHERE (G.MRowID='" & Replace(_row("MRowID").ToString(), "'", "''") & "')"
        ListQuery(sql, True)
    End Sub
    Public Function ListAdd() As DataRow
        ' JS_FixNull runs before the defaults are set, so the row is filled in before it is added
        ' to the table.
        Dim _row As DataRow = Me.ListData.NewRow()
        JS_FixNull(_row)
        With _row
            .Item("EntryDate") = JS_CurrentDate
            .Item("TransID") = Me.Trans.TransID
            .Item("BranchID") = JS_BranchID
            ' iApp becomes 1 when the transaction is flagged IsApp, and 3 otherwise.
            .Item("iApp") = IIf(Me.Trans.IsApp, 1, 3)
            .Item("CreatorID") = JS_LoginID
        End With
        Me.ListData.Rows.Add(_row)
        ' The new row is appended, so moving to the last position makes it current before ListRead
        ' pushes its defaults to the controls.
        Me.ListBind.MoveLast()
        Me.ListRead()
        Return _row
    End Function
    Public Function ListDel() As Boolean
        Dim _Row As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spConfirm_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", _Row("MRowID"))
            Return .ExecNonTrans()
        End With
    End Function
    ''' <summary>
    ''' The procedure returns the MRowID and EntryID that the server assigned; these are written
    ''' back to the current row, and the row's IsReturn value is the result. With no row returned,
    ''' the result is False.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim _Row As DataRow = ListPosition()
        Dim _Ret As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spConfirm_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", _Row("MRowID"))
            .SqlParaAdd("@EntryID", _Row("EntryID"))
            .SqlParaAdd("@EntryDate", _Row("EntryDate"))
            .SqlParaAdd("@TransID", Me.Trans.TransID)
            .SqlParaAdd("@TransIV", _Row("TransIV"))
            .SqlParaAdd("@StoreID", _Row("StoreID"))
            .SqlParaAdd("@ObjectID", _Row("ObjectID"))
            .SqlParaAdd("@BranchID", _Row("BranchID"))
            .SqlParaAdd("@Memo1", _Row("Memo1"))
            .SqlParaAdd("@Memo2", _Row("Memo2"))
            .SqlParaAdd("@iApp", _Row("iApp"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", Me.iSave)
            .SqlParaAdd("@FixedID", Code.FixedID)
            .SqlParaAdd("@LenNo", Code.LenNo)
            .SqlParaAdd("@IsFront", Code.IsFront)
            .SqlParaAdd("@IsAutoID", Trans.IsAuto)
            .SqlParaAdd("@SessionID", Me.SessionID)
            _Ret = .ReturnDataTable()
        End With
        If _Ret IsNot Nothing AndAlso _Ret.Rows.Count > 0 Then
            _Row.Item("MRowID") = _Ret.Rows(0).Item("MRowID")
            _Row.Item("EntryID") = _Ret.Rows(0).Item("EntryID")
            Me.ListRead()
            Return _Ret.Rows(0).Item("IsReturn")
        End If
        Return False
    End Function
    Public Function ListExists() As Boolean
        ' The lookup runs only in save mode 2; in any other mode this returns False without
        ' querying.
        If Me.iSave <> 2 Then Return False
        Dim _Row As DataRow = ListPosition()
        Dim _Ret As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT EntryID FROM IM_tblConfirm WHERE (EntryID=@EntryID)"
            .SqlParaClear()
            .SqlParaAdd("@EntryID", _Row("EntryID"))
            _Ret = .ReturnDataTable()
        End With
        If _Ret IsNot Nothing AndAlso _Ret.Rows.Count > 0 Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Nothing changes when no entry matches. ListWrite runs first so that pending control edits
    ''' reach the row before ListRead overwrites the controls.
    ''' </summary>
    Public Sub List_Get(_EntryID As String)
        Dim _Row As DataRow = Nothing
        Dim _Ret As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spConfirm_Get"
            .SqlParaClear()
            .SqlParaAdd("@EntryID", _EntryID)
            _Ret = .ReturnDataTable()
        End With
        If _Ret IsNot Nothing AndAlso _Ret.Rows.Count > 0 Then _Row = _Ret.Rows(0)
        If _Row Is Nothing Then Exit Sub
        ListWrite()
        Dim _iRow As DataRow
        _iRow = ListPosition()
        With _iRow
            .Item("BranchID") = _Row.Item("BranchID")
            ' The source entry's TransID is stored in this row's TransIV column.
            .Item("TransIV") = _Row.Item("TransID")
            .Item("ObjectID") = _Row.Item("ObjectID")
            .Item("Memo1") = _Row.Item("Memo1")
            .Item("Memo2") = _Row.Item("Memo2")
        End With
        ListRead()
    End Sub
    ''' <summary>
    ''' With no current position, this returns a new row that is not added to ListData, so changes
    ''' to it are not kept. If the current row is deleted or detached, AcceptChanges drops pending
    ''' deletions and the call repeats on the row that is then current.
    ''' </summary>
    Public Function ListPosition() As DataRow
        If ListBind.Position < 0 Then
            ListPosition = Me.ListData.NewRow
            Call JS_FixNull(ListPosition)
        Else
            ListPosition = CType(Me.ListBind.Current, DataRowView).Row
            If ListPosition.RowState = DataRowState.Deleted OrElse ListPosition.RowState = DataRowState.Detached Then
                Me.ListData.AcceptChanges()
                Return ListPosition()
            End If
        End If
    End Function

#Region "+Read & Write"
    Public Sub ListRead()
        ' EndEdit commits any open edit first; ReadValue then copies the data source values into
        ' each bound control.
        Me.ListBind.EndEdit()
        For Each _Binding As Binding In Me.ListBind.CurrencyManager.Bindings
            _Binding.ReadValue()
        Next
    End Sub
    Public Sub ListWrite()
        ' The reverse of ListRead: WriteValue pushes each control's value into the current row.
        Me.ListBind.EndEdit()
        For Each _Binding As Binding In Me.ListBind.CurrencyManager.Bindings
            _Binding.WriteValue()
        Next
    End Sub
#End Region

    Public Function ListCount() As Integer
        If Me.ListBind Is Nothing Then Return 0
        Return Me.ListBind.Count
    End Function
    Public Sub ListPrint()
        ' The report opens only when the print procedure, run for this SessionID, succeeds; the
        ' report ID is the transaction ID.
        If Not PrintSP() Then Exit Sub
        Dim _ParaFR As JS_ParaFR = New JS_ParaFR With {.ReportID = Me.Trans.TransID}
        FR.FR_MenuFR.ReportShow(_ParaFR)
    End Sub
    Private Function PrintSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_prtConfirm"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", Me.SessionID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonTrans()
        End With
    End Function
#End Region

#Region "Item"
    Public Sub ItemLoad(IsTemp As Boolean)
        Dim SQLWhere As String
        ' In temp mode, the SessionID is sent in the @MRowID parameter; otherwise the current
        ' header's MRowID is sent.
        SQLWhere = IIf(IsTemp, Me.SessionID, Me.ListPosition()("MRowID"))
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spConfirmItem_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", SQLWhere)
            .SqlParaAdd("@IsTemp", IsTemp)
            Me.ItemData = .ReturnDataTable()
            Me.ItemBind.DataSource = Me.ItemData
        End With
    End Sub
    Public Function ItemSave() As Boolean
        For Each _Row As DataRow In Me.ItemData.Rows
            ' Deleted rows keep their state and are skipped.
            If _Row.RowState = DataRowState.Deleted Then
            Else
                ' Rows loaded without edits are marked Added, so every row that is not deleted is
                ' in a changed state when the table goes to TableSave.
                If _Row.RowState = DataRowState.Unchanged Then _Row.SetAdded()
                ' The one-based position in Rows, so the third row gets 3. Deleted rows still hold
                ' their index, so numbering can skip values.
                _Row("iRow") = Me.ItemData.Rows.IndexOf(_Row) + 1
                _Row.EndEdit()
            End If
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spConfirmItem_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", Me.SessionID)

            ' Each parameter names its source column, so TableSave takes its values row by row
            ' from ItemData.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@IVmRowID", SqlDbType.VarChar, 20, "IVmRowID")
            .SqlParaAdd("@IVDRowID", SqlDbType.VarChar, 20, "IVDRowID")
            .SqlParaAdd("@ViewI3ID", SqlDbType.VarChar, 20, "ViewI3ID")
            .SqlParaAdd("@AbcID", SqlDbType.VarChar, 20, "AbcID")
            .SqlParaAdd("@LotID", SqlDbType.VarChar, 20, "LotID")
            .SqlParaAdd("@QtyUM1", SqlDbType.Decimal, 18, "QtyUM1")
            .SqlParaAdd("@QtyUM2", SqlDbType.Decimal, 18, "QtyUM2")
            .SqlParaAdd("@QtyUM3", SqlDbType.Decimal, 18, "QtyUM3")
            .SqlParaAdd("@CostUM1", SqlDbType.Decimal, 18, "CostUM1")
            .SqlParaAdd("@CostUM2", SqlDbType.Decimal, 18, "CostUM2")
            .SqlParaAdd("@CostAmt", SqlDbType.Decimal, 18, "CostAmt")

            .SqlParaAdd("@StoreID", SqlDbType.VarChar, 20, "StoreID")
            .SqlParaAdd("@LocalID", SqlDbType.VarChar, 20, "LocalID")
            .SqlParaAdd("@IvmAcctID", SqlDbType.VarChar, 20, "IvmAcctID")


            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")
            .SqlParaAdd("@IsFixed", SqlDbType.Bit, 2, "IsFixed")
            .SqlParaAdd("@iRow", SqlDbType.Int, 32, "iRow")
            Return .TableSave(Me.ItemData)
        End With
    End Function
    Public Sub ItemGet()
        Dim _Row As DataRow = ListPosition()
        Dim _Tmp As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spConfirmItem_Get"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", Me.SessionID)
            .SqlParaAdd("@TransID", Me.Trans.TransID)
            .SqlParaAdd("@TransIV", _Row("TransIV"))
            .SqlParaAdd("@BranchID", _Row("BranchID"))
            .SqlParaAdd("@StoreID", _Row("StoreID"))
            .SqlParaAdd("@IsLoad", 1)
            _Tmp = .ReturnDataTable()
            ' Pending item changes are committed before the merge, and deleted rows are dropped.
            ' The merge keeps local changes and ignores returned columns that ItemData lacks.
            Me.ItemData.AcceptChanges()
            Me.ItemData.Merge(_Tmp, True, MissingSchemaAction.Ignore)
            Me.ItemBind.DataSource = Me.ItemData
        End With
    End Sub
    Public Function ItemLimit() As Boolean
        Dim _Row As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spConfirmItem_Limit"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", Me.SessionID)
            .SqlParaAdd("@TransIV", _Row("TransIV"))
            .SqlParaAdd("@MRowID", _Row("MRowID"))
            Dim tbLimit As DataTable = .ReturnDataTable()
            ' Any returned row counts as a violation: the rows are shown in a modal grid with a
            ' message, and True is returned. An empty or missing result returns False.
            If tbLimit IsNot Nothing AndAlso tbLimit.Rows.Count > 0 Then
                Dim _ShowData As New AP.AP_frmShowData
                With _ShowData
                    .GridID = "IUDLMT"
                    .Msg = "Một số mặt hàng xác nhận số lượng vượt quá (nhiều hơn) phiếu nhập/xuất kho." & vbCrLf &
                            "Anh/Chị vui lòng kiểm tra lại nhé."
                    .Data = tbLimit
                    .ShowDialog()
                    .Dispose()
                End With
                Return True
            Else
                Return False
            End If
        End With
    End Function

    Public Function ItemErrors() As Boolean
        Dim _Row As DataRow = ListPosition()
        ' The error check takes the current header's branch and entry date and the current save
        ' mode.
        Dim _ret As DataTable = AP.Func.AP_DataErr(SessionID, Trans.TransID, _Row("BranchID"), _Row("EntryDate"), "", Me.iSave)
        If _ret.Rows.Count <= 0 Then Return False
        Dim _i As Integer = -1
        For Each _rw As DataRow In _ret.Rows
            ' Error rows whose RowID is not found among the loaded items are ignored.
            _i = JS_FindInTable(Me.ItemData, "RowID", _rw("RowID"))
            If _i < 0 Then
                Continue For
            End If
            With Me.ItemData.Rows(_i)
                .SetColumnError(_rw.Item("ColID"), _rw.Item("ErrorText"))
                ' When a cell error is set, the row also gets a row-level message so the grid
                ' flags the whole line.
                If Me.ItemData.Rows(_i).HasErrors Then Me.ItemData.Rows(_i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End With
        Next
        ' The result depends on errors that were actually placed on item rows. If none of the
        ' returned RowIDs match, it returns False even though errors came back.
        If Me.ItemData.HasErrors Then Return True
        Return False
    End Function
#End Region

End Class
