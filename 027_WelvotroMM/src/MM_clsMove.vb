' Manages a movement document as a header list and a grid of detail items. Both are held in
' DataTables bound through BindingSources, and both are read and written through stored procedures
' on the shared JS_SVR command object. Most header operations act on the row returned by
' ListPosition, so ListLoad must run before any edit, copy, save or print. Detail rows are loaded
' by ItemLoad or merged in by ItemMO_Get, then saved in bulk by ItemSave under SessionID and
' checked by ItemErrors. The caller sets SessionID, iSave, Trans and Code, which are passed into
' saves, prints and checks.
Imports Welvotro.Libs
Imports System.Data.SqlClient
Public Class MM_clsMove
#Region "Properties"
    Public Property SessionID As String
    ''' <summary>
    ''' Sent as-is with each header save; ListExists checks for a duplicate DocumentID only when
    ''' this equals 2.
    ''' </summary>
    Public Property iSave As Byte
    Public Property Trans As JS_clsTrans
    ''' <summary>
    ''' Supplies the FixedID, LenNo and IsFront values sent with each header save.
    ''' </summary>
    Public Property Code As AP.AD_clsTransCode = New AP.AD_clsTransCode
#End Region
#Region "List"
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource
    ''' <summary>
    ''' Runs MM_spMove_Find filtered by the login, the transaction and a WHERE text built by the
    ''' caller. With IsTemp false the whole list is replaced. With IsTemp true only the current row
    ''' is refreshed from the first returned row, matched on MRowID, and an empty result changes
    ''' nothing.
    ''' </summary>
    Private Sub ListQuery(_Where As String, IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMove_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Where", _Where)
            If IsTemp Then
                Dim Data As New DataTable
                Data = .ReturnDataTable
                If (Not Data Is Nothing) AndAlso (Data.Rows.Count > 0) Then
                    JS_Data.JS_UpdateRow(Data.Rows(0), ListPosition, "MRowID")
                End If
            Else
                ' Assigns a new table, so any reference held to the previous ListData no longer
                ' reflects the binding.
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Public Sub ListLoad(_Where As String)
        ListQuery(_Where, False)
    End Sub
    ''' <summary>
    ''' Re-reads only the current header from the server, keyed by its MRowID with single quotes
    ''' doubled inside the literal.
    ''' </summary>
    Public Sub ListEdit()
        Dim R As DataRow = ListPosition()
        Dim _Where As String = " WHERE (M.MRowID='" & Replace(R("MRowID").ToString(), "'", "''") & "')"
        ListQuery(_Where, True)
    End Sub
    ''' <summary>
    ''' Builds a blank header whose MRowID stays empty until ListSave returns the server key. Moving
    ''' the binding to the last row makes the new row current, and BindRead then shows it in the
    ''' bound controls.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim R As DataRow = ListData.NewRow
        With R
            .Item("MRowID") = ""
            .Item("DocumentID") = ""
            .Item("DocumentDate") = JS_CurrentDate
            .Item("Memo1") = ""
            .Item("Memo2") = ""
            .Item("ObjectID") = ""
            .Item("BranchID") = JS_BranchID
            .Item("TransID") = Trans.TransID
            .Item("StageID") = ""
            ' iApp starts at 1 when the transaction has IsApp set, otherwise at 3.
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("iClosed") = 0
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(R)
        ListBind.MoveLast()
        BindRead()
        Return R
    End Function
    ''' <summary>
    ''' Like ListAdd, but carries over the memos, object and stage from the current row. The key,
    ''' document number, date, branch, creator, iApp and iClosed are reset, so the result is a new
    ''' unsaved document.
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim R0 As DataRow = ListPosition()
        Dim R As DataRow = ListData.NewRow
        With R
            .Item("MRowID") = ""
            .Item("DocumentID") = ""
            .Item("DocumentDate") = JS_CurrentDate
            .Item("Memo1") = R0("Memo1")
            .Item("Memo2") = R0("Memo2")
            .Item("ObjectID") = R0("ObjectID")
            .Item("BranchID") = JS_BranchID
            .Item("TransID") = Trans.TransID
            .Item("StageID") = R0("StageID")
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("iClosed") = 0
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(R)
        ListBind.MoveLast()
        BindRead()
        Return R
    End Function
    Public Function ListDel() As Boolean
        Dim R As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMove_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", R("MRowID"))
            ' Returns the command's outcome; the local row stays in ListData until the caller
            ' reloads or removes it.
            ListDel = .ExecNonQuery
        End With
    End Function
    ''' <summary>
    ''' Sends the current header. TransID and CreatorID come from Trans and the login rather than
    ''' from the row, and iSave, SessionID and the numbering settings travel with it.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim R As DataRow = ListPosition()
        Dim Data As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMove_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", R("MRowID"))
            .SqlParaAdd("@DocumentID", R("DocumentID"))
            .SqlParaAdd("@DocumentDate", R("DocumentDate"))
            .SqlParaAdd("@Memo1", R("Memo1"))
            .SqlParaAdd("@Memo2", R("Memo2"))
            .SqlParaAdd("@ObjectID", R("ObjectID"))
            .SqlParaAdd("@BranchID", R("BranchID"))
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@StageID", R("StageID"))
            .SqlParaAdd("@iApp", R("iApp"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@FixedID", Code.FixedID) : .SqlParaAdd("@LenNo", Code.LenNo) : .SqlParaAdd("@IsFront", Code.IsFront) : .SqlParaAdd("@IsAutoID", Trans.IsAuto)
            Data = .ReturnDataTable
        End With
        ' On success the server's MRowID is written back, which gives a newly added row its key.
        ' The IsReturn column of the first returned row becomes the result, and an empty result
        ' gives False.
        If Data.Rows.Count > 0 Then
            R("MRowID") = Data.Rows(0)("MRowID")
            BindRead()
            Return Data.Rows(0)("IsReturn")
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' When iSave is 2, returns True if MM_tblMove has any row with the current DocumentID.
    ''' </summary>
    Public Function ListExists() As Boolean
        If iSave <> 2 Then Return False
        Dim R As DataRow = ListPosition()
        Dim Data As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT DocumentID FROM MM_tblMove WHERE (DocumentID=@DocumentID)"
            .SqlParaClear()
            .SqlParaAdd("@DocumentID", R("DocumentID"))
            Data = .ReturnDataTable
        End With
        If Data.Rows.Count > 0 Then Return True
        Return False
    End Function
    ''' <summary>
    ''' For an empty list this returns a new row that is not in ListData.Rows, so values written to
    ''' it do not reach the list.
    ''' </summary>
    Public Function ListPosition() As DataRow
        If ListData.Rows.Count <= 0 Then Return ListData.NewRow
        Dim R As DataRow = CType(ListBind.Current, DataRowView).Row
        ' If the current row was deleted or detached, AcceptChanges drops deleted rows, and the
        ' lookup retries on whatever row the binding then points to.
        If R.RowState = DataRowState.Deleted Or R.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            R = ListPosition()
        End If
        Return R
    End Function
    ''' <summary>
    ''' Commits any pending edit, then pushes data-source values into every bound control.
    ''' </summary>
    Public Sub BindRead()
        ListBind.EndEdit()
        For Each BD As Binding In ListBind.CurrencyManager.Bindings
            BD.ReadValue()
        Next
    End Sub
    ''' <summary>
    ''' Commits any pending edit, then pushes values from the bound controls back into the current
    ''' row.
    ''' </summary>
    Public Sub BindWrite()
        ListBind.EndEdit()
        For Each BD As Binding In ListBind.CurrencyManager.Bindings
            BD.WriteValue()
        Next
    End Sub
    Public Function ListCount() As Integer
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function
    Public Sub ListPrint()
        ' Report data for the session must be prepared by MM_prtMove first; if that fails, no
        ' report is shown.
        If RunSP() = False Then Return
        Dim R As DataRow = ListPosition()
        Dim Pr As New JS_ParaFR
        With Pr
            .MenuID = Trans.TransID
            .ReportID = Trans.TransID
            .MRowID = R("MRowID")
            .EntryID = R("DocumentID")
            .SessionID = SessionID
        End With

        FR.MenuFR.ReportShow(Pr)
    End Sub
    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_prtMove"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonQuery
        End With
    End Function
    ''' <summary>
    ''' Looks up the given order; if none is found the header is left unchanged. Otherwise its
    ''' branch, object and stage are copied into the current header and the controls are refreshed.
    ''' </summary>
    Public Sub ListMO_Get(_MOID As String)
        Dim MO As New MM_clsOrder
        Dim R1 As DataRow = MO.ListGet(_MOID)
        If R1 Is Nothing Then Return
        Dim R As DataRow = ListPosition()
        With R
            .Item("BranchID") = R1("BranchID")
            .Item("ObjectID") = R1("ObjectID")
            .Item("StageID") = R1("StageID")
        End With
        BindRead()
    End Sub
    ''' <summary>
    ''' Asks MM_spMove_Over1 about this session and header. If any row comes back, the rows are
    ''' shown in a modal grid with a warning and True is returned. False means the server returned
    ''' no rows.
    ''' </summary>
    Public Function IsOver1() As Boolean
        Dim R As DataRow = ListPosition()
        Dim Data As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMove_Over1"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@MRowID", R("MRowID"))
            Data = .ReturnDataTable
        End With
        If Data.Rows.Count <= 0 Then Return False
        With New AP.AP_frmShowData
            .GridID = "OverMI"
            .Msg = "Một số nguyên liệu không còn đủ số dư để xuất chuyển qua lệnh khác. Anh/Chị vui lòng kiểm tra lại."
            .Data = Data
            .ShowDialog()
        End With
        Return True
    End Function
    ''' <summary>
    ''' Same pattern as IsOver1, but MM_spMove_Over2 also receives the TransID and its rows go to a
    ''' different grid.
    ''' </summary>
    Public Function IsOver2() As Boolean
        Dim R As DataRow = ListPosition()
        Dim Data As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMove_Over2"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@MRowID", R("MRowID"))
            Data = .ReturnDataTable
        End With
        If Data.Rows.Count <= 0 Then Return False
        With New AP.AP_frmShowData
            .GridID = "OverME"
            .Msg = "Một số mã nguyên phụ liệu đã xuất quá số lượng định mức trong Lệnh SX/GC. Anh/Chị vui lòng kiểm tra lại."
            .Data = Data
            .ShowDialog()
        End With
        Return True
    End Function
#End Region
#Region "Item"
    Public Property ItemData As New DataTable
    Public Property ItemBind As New BindingSource
    ''' <summary>
    ''' With IsTemp true the items are loaded by SessionID instead of the header's MRowID, and the
    ''' flag tells the procedure which key it received. ItemData is replaced each time.
    ''' </summary>
    Public Sub ItemLoad(IsTemp As Boolean)
        Dim R As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMoveM_Load"
            .SqlParaClear()
            If IsTemp Then
                .SqlParaAdd("@MRowID", SessionID)
            Else
                .SqlParaAdd("@MRowID", R("MRowID"))
            End If
            .SqlParaAdd("@IsTemp", IsTemp)
            ItemData = .ReturnDataTable
            ItemBind.DataSource = ItemData
        End With
    End Sub
    ''' <summary>
    ''' Every row that is not deleted is renumbered by its table index. Unchanged rows are forced to
    ''' Added, so TableSave sends them along with new and modified rows. Example: with three rows
    ''' and index 1 deleted, the rows at index 0 and 2 get iRow 1 and 3.
    ''' </summary>
    Public Function ItemSave() As Boolean
        For I As Integer = 0 To ItemData.Rows.Count - 1
            If ItemData.Rows(I).RowState = DataRowState.Deleted Then Continue For
            If ItemData.Rows(I).RowState = DataRowState.Unchanged Then ItemData.Rows(I).SetAdded()
            ItemData.Rows(I)("iRow") = I + 1
            ItemData.Rows(I).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMoveM_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Parameters from here on take a type, size and source column name, so each one is
            ' filled per row from that column.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 15, "RowID")
            .SqlParaAdd("@SOMRowID1", SqlDbType.VarChar, 15, "SOMRowID1")
            .SqlParaAdd("@SOMRowID2", SqlDbType.VarChar, 15, "SOMRowID2")
            .SqlParaAdd("@MPMRowID1", SqlDbType.VarChar, 15, "MPMRowID1")
            .SqlParaAdd("@MPMRowID2", SqlDbType.VarChar, 15, "MPMRowID2")
            .SqlParaAdd("@MOMRowID1", SqlDbType.VarChar, 15, "MOMRowID1")
            .SqlParaAdd("@MOMRowID2", SqlDbType.VarChar, 15, "MOMRowID2")
            .SqlParaAdd("@SODRowID1", SqlDbType.VarChar, 15, "SODRowID1")
            .SqlParaAdd("@SODRowID2", SqlDbType.VarChar, 15, "SODRowID2")
            .SqlParaAdd("@ViewF3ID1", SqlDbType.VarChar, 15, "ViewF3ID1")
            .SqlParaAdd("@ViewF3ID2", SqlDbType.VarChar, 15, "ViewF3ID2")
            .SqlParaAdd("@IvmAcctID", SqlDbType.VarChar, 20, "IvmAcctID")
            .SqlParaAdd("@StoreID", SqlDbType.VarChar, 10, "StoreID")
            .SqlParaAdd("@MItemID", SqlDbType.VarChar, 25, "MItemID")
            .SqlParaAdd("@MColorID", SqlDbType.VarChar, 25, "MColorID")
            .SqlParaAdd("@MSizeID", SqlDbType.VarChar, 25, "MSizeID")
            .SqlParaAdd("@AbcID", SqlDbType.VarChar, 10, "AbcID")
            .SqlParaAdd("@LotID", SqlDbType.VarChar, 15, "LotID")
            .SqlParaAdd("@QtyUM1", SqlDbType.Decimal, 18, "QtyUM1")
            .SqlParaAdd("@QtyUM2", SqlDbType.Decimal, 18, "QtyUM2")
            .SqlParaAdd("@QtyUM3", SqlDbType.Decimal, 18, "QtyUM3")
            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")
            .SqlParaAdd("@iRow", SqlDbType.Int, 8, "iRow")
            Return .TableSave(ItemData)
        End With
    End Function
    ''' <summary>
    ''' Merges rows from MM_spMoveM_GMO into the current items for this session and header. The
    ''' merge keeps local changes and ignores columns that ItemData lacks. JS_FixNull then runs over
    ''' the whole table.
    ''' </summary>
    Public Sub ItemMO_Get()
        Dim R As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMoveM_GMO"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", R("TransID"))
            .SqlParaAdd("@MRowID", R("MRowID"))
            .SqlParaAdd("@IsLoad", 1)
            Dim Data As DataTable = .ReturnDataTable
            ItemData.Merge(Data, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
        JS_Data.JS_FixNull(ItemData)
    End Sub
    ''' <summary>
    ''' Gets the server-reported errors for the session, transaction, branch and date. Each error is
    ''' matched to an item by RowID, error rows with no matching item are skipped, and the message
    ''' is set on the cell named by ColID.
    ''' </summary>
    Public Function ItemErrors() As Boolean
        Dim R As DataRow = ListPosition()
        Dim Data As DataTable = AP.Func.AP_DataErr(SessionID, Trans.TransID, R("BranchID"), R("DocumentDate"))
        If Data.Rows.Count <= 0 Then Return False
        Dim IRow As Integer = -1
        For Each R1 As DataRow In Data.Rows
            IRow = JS_FindInTable(ItemData, "RowID", R1("RowID"))
            If IRow < 0 Then Continue For
            ItemData.Rows(IRow).SetColumnError(R1("ColID"), R1("ErrorText"))
            If ItemData.Rows(IRow).HasErrors Then
                ItemData.Rows(IRow).RowError = ("Dòng này có Ô (Cell) bị báo lỗi")
            End If
        Next
        ' Returns True if any item row has errors, including errors already set before this call,
        ' since they are not cleared here.
        If ItemData.HasErrors Then Return True
        Return False
    End Function
#End Region
End Class
