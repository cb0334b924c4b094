' Manages norm records for the data layer of a form. MM_clsNorm loads, imports and lists norm
' headers, and drives a second "tree" table whose current row is added, copied, checked, saved,
' approved or deleted through stored procedures. MM_clsNormM loads, numbers and saves the detail
' lines of one header chosen by MRowID. Every database call goes through the shared JS_SVR object
' in a fixed order: command type, command text, parameter clear, parameters, then execution. Both
' classes keep their DataTable and BindingSource pairs in sync by re-pointing the binding whenever
' a table is replaced.
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.AP
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraBars
Imports DevExpress.XtraPrinting

Public Class MM_clsNorm
    ''' <summary>
    ''' Generated once per instance and sent with every TreeSave and to the print form, so both work
    ''' under the same session value.
    ''' </summary>
    Public Property SessionID As String = JS_Funs.JS_NewID
    Public Property Where As String
    Public Property iSave As Byte
    ''' <summary>
    ''' Only its IsApp flag is read, to choose the iApp value of new or copied rows.
    ''' </summary>
    Public Property Trans As JS_clsTrans
    Public Property NormList As New DataTable
    Public Property NormBind As New BindingSource
    Public Property TreeList As New DataTable
    Public Property TreeBind As New BindingSource
#Region "Normal"
    ''' <summary>
    ''' Replaces NormList with the rows found for the Where filter, then re-points NormBind, because
    ''' the old table object is discarded.
    ''' </summary>
    Public Sub NormLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spNorm_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", Where)
            NormList = .ReturnDataTable
        End With
        NormBind.DataSource = NormList
    End Sub
    ''' <summary>
    ''' Any row returned by the import procedure is an error row, and NormList is then left
    ''' untouched. On success the imported norms are read back by joining the item list, the norm
    ''' table and the temporary table for this output.
    ''' </summary>
    Public Sub NormImp()
        Dim _dt As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spNorm_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            _dt = .ReturnDataTable
        End With
        If _dt.Rows.Count > 0 Then
            AP.Func.AP_ShowImportErr(_dt)
        Else
            With JS_SVR
                .SqlCmdType = CommandType.Text
                .SqlText = "SELECT N.MRowID, I.ItemName1, I.ItemGrpID, I.UMID1, I.UMID2, I.iItem, I.iLevel, I.StageID, I.JobID, I.IsColor, I.IsSize, I.Factor1, I.Factor2, 	 
	                I.ItemID AS FItemID, N.FColorID, N.FSizeID, N.VerID, N.VerDate1, N.VerDate2, N.ScrapPer1, N.Memo1, N.Memo2, N.Remark, N.iApp, N.CreatorID, N.CreatedDate
	                FROM CL_tblItemList I INNER JOIN MM_tblNorm N ON N.FItemID = I.ItemID
	                INNER JOIN [z" & Replace(JS_OutputName, "]", "]]") & "_MM_tmpNormJ] T ON N.MRowID=T.MRowID
	                ORDER BY I.ItemID, N.FColorID, N.FSizeID, N.VerDate1"
                .SqlParaClear()
                NormList = .ReturnDataTable
            End With
            NormBind.DataSource = NormList
        End If
    End Sub
    ''' <summary>
    ''' Returns whatever ExecNonTrans reports for the level procedure run on one FItemID.
    ''' </summary>
    Public Function NormLevel(_FItemID As String) As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spNorm_Level2"
            .SqlParaClear()
            .SqlParaAdd("@FItemID", _FItemID)
            Return .ExecNonTrans
        End With
    End Function
    ''' <summary>
    ''' With an empty list it returns a new row that is never added to NormList, so callers can read
    ''' columns without a null check.
    ''' </summary>
    Public Function NormPosition() As DataRow
        If NormList.Rows.Count <= 0 Then
            Return NormList.NewRow
        End If
        Return CType(NormBind.Current, DataRowView).Row
    End Function
    ''' <summary>
    ''' The form is shown modally, so this call blocks until the user closes it.
    ''' </summary>
    Public Sub NormPrint()
        Dim _myForm As New MM_prtVoucherMN
        With _myForm
            .MenuAllow = New JS_MenuAllow("MN")
            .SessionID = SessionID
            .ShowDialog()
        End With
    End Sub
#End Region
#Region "Directorie"
    ''' <summary>
    ''' TreeBind is re-pointed after each load because ReturnDataTable supplies a new table.
    ''' JS_FixNull then runs on that same table, which the binding already shows.
    ''' </summary>
    Public Sub TreeLoad(_MRowID As String, _ItemID As String, _ColorID As String, _SizeID As String, _VerID As String)
        Dim _dt As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spNorm_Tree"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", _MRowID)
            .SqlParaAdd("@ItemID", _ItemID)
            .SqlParaAdd("@ColorID", _ColorID)
            .SqlParaAdd("@SizeID", _SizeID)
            .SqlParaAdd("@VerID", _VerID)
            TreeList = .ReturnDataTable
        End With
        TreeBind.DataSource = TreeList
        JS_Data.JS_FixNull(TreeList)
    End Sub
    ''' <summary>
    ''' Writes one field of the current row, commits it and refreshes the bound controls, so they
    ''' show the new value at once.
    ''' </summary>
    Public Sub TreeSet(_FieldName As String, _Value As Object)
        Dim _Row As DataRow = TreePosition()
        _Row.Item(_FieldName) = _Value
        TreeBind.EndEdit()
        TreeRead()
    End Sub
    ''' <summary>
    ''' Same empty-list rule as NormPosition: writes to the returned row do not reach TreeList.
    ''' </summary>
    Public Function TreePosition() As DataRow
        If TreeList.Rows.Count <= 0 Then
            Return TreeList.NewRow
        End If
        Return CType(TreeBind.Current, DataRowView).Row
    End Function
    ''' <summary>
    ''' Commits pending edits, then reloads every control bound through TreeBind from the data
    ''' source. TreeWrite does the reverse.
    ''' </summary>
    Public Sub TreeRead()
        Dim _Binding As Binding
        TreeBind.EndEdit()
        For Each _Binding In TreeBind.CurrencyManager.Bindings
            _Binding.ReadValue()
        Next
    End Sub
    Public Sub TreeWrite()
        Dim _Binding As Binding
        TreeBind.EndEdit()
        For Each _Binding In TreeBind.CurrencyManager.Bindings
            _Binding.WriteValue()
        Next
    End Sub
    ''' <summary>
    ''' Turns the current row into an unsaved record in place. If it has no VerID, it is filled with
    ''' defaults and VerID "SX". Otherwise its version and fields are kept, and only the identity,
    ''' date, approval state and creator are reset.
    ''' </summary>
    Public Function TreeAdd() As DataRow
        Dim _CurRow As DataRow = TreePosition()
        If JS_IsNull(_CurRow.Item("VerID"), "").Equals("") Then
            With _CurRow
                ' An empty MRowID is sent as @MRowID by TreeSave, which then stores the MRowID the
                ' procedure returns.
                .Item("MRowID") = ""
                .Item("VerID") = "SX"
                .Item("VerDate1") = JS_CurrentDate
                .Item("ScrapPer1") = 0
                .Item("Memo1") = ""
                .Item("Memo2") = ""
                .Item("Remark") = ""
                ' 1 when Trans.IsApp is true, otherwise 3; TreeCopy uses the same rule.
                .Item("iApp") = IIf(Trans.IsApp, 1, 3)
                .Item("CreatorID") = JS_LoginID
            End With
        Else
            With _CurRow
                .Item("MRowID") = ""
                .Item("VerID") = _CurRow.Item("VerID")
                .Item("VerDate1") = JS_CurrentDate
                .Item("iApp") = IIf(Trans.IsApp, 1, 3)
                .Item("CreatorID") = JS_LoginID
            End With
        End If
        ' Marks the edited values as unchanged, so the table holds no pending changes for them.
        TreeList.AcceptChanges()
        TreeRead()
        Return _CurRow
    End Function
    ''' <summary>
    ''' Builds a new row from the current one. It keeps item, colour, size, version, units, factors,
    ''' scrap and memos, but not Remark. It takes today's date and a blank MRowID.
    ''' </summary>
    Public Function TreeCopy() As DataRow
        Dim _CurRow As DataRow = TreePosition()
        Dim _NewRow As DataRow = TreeList.NewRow
        With _NewRow
            .Item("MRowID") = ""
            .Item("FItemID") = _CurRow.Item("FItemID")
            .Item("FColorID") = _CurRow.Item("FColorID")
            .Item("FSizeID") = _CurRow.Item("FSizeID")
            .Item("VerID") = _CurRow.Item("VerID")
            .Item("VerDate1") = JS_CurrentDate
            .Item("ItemName1") = _CurRow.Item("ItemName1")
            .Item("UMID1") = _CurRow.Item("UMID1")
            .Item("UMID2") = _CurRow.Item("UMID2")
            .Item("Factor1") = _CurRow.Item("Factor1")
            .Item("Factor2") = _CurRow.Item("Factor2")
            .Item("ScrapPer1") = _CurRow.Item("ScrapPer1")
            .Item("Memo1") = _CurRow.Item("Memo1")
            .Item("Memo2") = _CurRow.Item("Memo2")
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("CreatorID") = JS_LoginID
            .Item("IsColor") = _CurRow.Item("IsColor")
            .Item("IsSize") = _CurRow.Item("IsSize")
            .Item("IsRoot") = _CurRow.Item("IsRoot")
        End With
        TreeList.Rows.Add(_NewRow)
        ' Moves TreeBind to the end of the list, where an unsorted view places the appended row.
        TreeBind.MoveLast()
        TreeRead()
        Return _NewRow
    End Function
    ''' <summary>
    ''' Deletes only on the server by MRowID. The local row stays in TreeList until the tree is
    ''' reloaded.
    ''' </summary>
    Public Function TreeDel() As Boolean
        Dim _Row As DataRow = TreePosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spNorm_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", _Row.Item("MRowID"))
            Return .ExecNonQuery
        End With
    End Function
    ''' <summary>
    ''' Sends the current row with iSave and SessionID. The first result row supplies the stored
    ''' MRowID, which is written back, and the IsReturn flag, which becomes the result. An empty
    ''' result gives False and leaves the row unchanged.
    ''' </summary>
    Public Function TreeSave() As Boolean
        Dim _dt As New DataTable
        Dim _CurRow As DataRow = TreePosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spNorm_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", _CurRow.Item("MRowID"))
            .SqlParaAdd("@FItemID", _CurRow.Item("FItemID"))
            .SqlParaAdd("@FColorID", _CurRow.Item("FColorID"))
            .SqlParaAdd("@FSizeID", _CurRow.Item("FSizeID"))
            .SqlParaAdd("@VerID", _CurRow.Item("VerID"))
            .SqlParaAdd("@VerDate1", _CurRow.Item("VerDate1"))
            .SqlParaAdd("@ScrapPer1", _CurRow.Item("ScrapPer1"))
            .SqlParaAdd("@Memo1", _CurRow.Item("Memo1"))
            .SqlParaAdd("@Memo2", _CurRow.Item("Memo2"))
            .SqlParaAdd("@Remark", _CurRow.Item("Remark"))
            .SqlParaAdd("@iApp", _CurRow.Item("iApp"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@SessionID", SessionID)
            _dt = .ReturnDataTable
        End With
        If _dt.Rows.Count > 0 Then
            _CurRow.Item("MRowID") = _dt.Rows(0).Item("MRowID")
            TreeRead()
            Return CBool(_dt.Rows(0).Item("IsReturn"))
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' True when the check procedure returns at least one row for this row's key fields, including
    ''' its own MRowID.
    ''' </summary>
    Public Function TreeExists() As Boolean
        Dim _Row As DataRow = TreePosition()
        Dim _dt As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spNorm_Chk"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", _Row.Item("MRowID"))
            .SqlParaAdd("@FItemID", _Row.Item("FItemID"))
            .SqlParaAdd("@FColorID", _Row.Item("FColorID"))
            .SqlParaAdd("@FSizeID", _Row.Item("FSizeID"))
            .SqlParaAdd("@VerID", _Row.Item("VerID"))
            _dt = .ReturnDataTable
        End With
        If _dt.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Approves the current row on the server for the logged-in user's branch; local iApp is not
    ''' updated here.
    ''' </summary>
    Public Function TreeApp() As Boolean
        Dim _Row As DataRow = TreePosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spNorm_App"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", _Row.Item("MRowID"))
            .SqlParaAdd("@BranchID", JS_BranchID)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .ExecNonQuery
        End With
    End Function
#End Region
End Class
''' <summary>
''' Holds the detail lines of the header named by MRowID. Unlike MM_clsNorm, SessionID is not
''' generated here and must be assigned by the caller.
''' </summary>
Public Class MM_clsNormM
    Public Property SessionID As String
    Public Property MRowID As String
    Public Property DataList As DataTable
    Public Sub DataLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spNormM_Get"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", MRowID)
            ' IsTemp 0 asks for the stored lines of MRowID.
            .SqlParaAdd("@IsTemp", 0)
            DataList = .ReturnDataTable
        End With
    End Sub
    ''' <summary>
    ''' Before saving, each live row is renumbered and unchanged rows are flagged as added, so they
    ''' are sent too. Modified rows keep their state.
    ''' </summary>
    Public Function DataSave() As Boolean
        Dim _i As Integer
        For _i = 0 To DataList.Rows.Count - 1
            ' Reading or writing a deleted row's values throws, so these rows are skipped and keep
            ' their Deleted state.
            If DataList.Rows(_i).RowState = DataRowState.Deleted Then Continue For
            If DataList.Rows(_i).RowState = DataRowState.Unchanged Then DataList.Rows(_i).SetAdded()
            ' The number comes from the row's index, counting deleted rows. For rows A, deleted B
            ' and C, A gets 1 and C gets 3.
            DataList.Rows(_i).Item("iRow") = _i + 1
            DataList.Rows(_i).EndEdit()
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spNormM_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' The last argument names the DataList column that supplies this parameter's value for
            ' each row.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 15, "RowID")
            .SqlParaAdd("@MItemID", SqlDbType.VarChar, 25, "MItemID")
            .SqlParaAdd("@MColorID", SqlDbType.VarChar, 25, "MColorID")
            .SqlParaAdd("@MSizeID", SqlDbType.VarChar, 25, "MSizeID")
            .SqlParaAdd("@MVerID", SqlDbType.VarChar, 5, "MVerID")
            .SqlParaAdd("@LossPer", SqlDbType.Decimal, 18, "LossPer")
            .SqlParaAdd("@QtyUM1", SqlDbType.Decimal, 18, "QtyUM1")
            .SqlParaAdd("@QtyUM2", SqlDbType.Decimal, 18, "QtyUM2")
            .SqlParaAdd("@QtyUM3", SqlDbType.Decimal, 18, "QtyUM3")
            .SqlParaAdd("@CostUM1", SqlDbType.Decimal, 18, "CostUM1")
            .SqlParaAdd("@CostUM2", SqlDbType.Decimal, 18, "CostUM2")
            .SqlParaAdd("@CostUM3", SqlDbType.Decimal, 18, "CostUM3")
            .SqlParaAdd("@CostAmt", SqlDbType.Decimal, 18, "CostAmt")
            .SqlParaAdd("@IsWrap", SqlDbType.Bit, 2, "IsWrap")
            .SqlParaAdd("@IsFixCost", SqlDbType.Bit, 2, "IsFixCost")
            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")
            .SqlParaAdd("@iRow", SqlDbType.Int, 8, "iRow")
            ' The result is whatever TableSave reports for the whole table.
            Return .TableSave(DataList)
        End With
    End Function
    ''' <summary>
    ''' Every column the grid or save may read gets a non-null default. Factor1 is 1 and all
    ''' quantities and costs are 0.
    ''' </summary>
    Public Function DataNewRow() As DataRow
        Dim _NewRow As DataRow = DataList.NewRow
        With _NewRow
            .Item("RowID") = ""
            .Item("MItemID") = ""
            .Item("MColorID") = ""
            .Item("MSizeID") = ""
            .Item("MVerID") = ""
            .Item("UMID1") = ""
            .Item("UMID2") = ""
            .Item("LossPer") = 0
            .Item("QtyUM1") = 0
            .Item("QtyUM2") = 0
            .Item("QtyUM3") = 0
            .Item("QtyUM") = 0
            .Item("CostUM1") = 0
            .Item("CostUM2") = 0
            .Item("CostUM3") = 0
            .Item("CostAmt") = 0
            .Item("IsWrap") = 0
            .Item("IsFixCost") = 0
            .Item("Remark1") = ""
            .Item("Remark2") = ""
            ' Counted before the add and including deleted rows, so with 4 rows the new one gets
            ' 5. DataSave renumbers anyway.
            .Item("iRow") = DataList.Rows.Count + 1
            .Item("iDecUM1") = 0
            .Item("iDecUM2") = 0
            .Item("IsColor") = 0
            .Item("IsSize") = 0
            .Item("Factor1") = 1
        End With
        DataList.Rows.Add(_NewRow)
        Return _NewRow
    End Function
    ''' <summary>
    ''' Replaces DataList with the rows prepared for the current output name. Nulls are cleared, as
    ''' in TreeLoad.
    ''' </summary>
    Public Sub Excel_Load()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spNormM_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            DataList = .ReturnDataTable
        End With
        JS_Data.JS_FixNull(DataList)
    End Sub
End Class
