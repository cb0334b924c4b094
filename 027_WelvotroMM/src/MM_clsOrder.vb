' Loads, edits, checks and saves one order document: a header list plus two line tables. All
' database work goes through the shared JS_SVR object, calling stored procedures by name. Header
' rows sit in ListData behind ListBind, and ListPosition gives the current header row, which
' nearly every other method reads for MRowID, StageID, OrderDate or BranchID. F-lines sit in
' ItemFData and are split by IsScrap into two views bound to ItemFBind and ItemSBind; M-lines sit
' in ItemMData behind ItemMBind. Loads and calculations replace a line table, imports merge rows
' into ItemFData, and saves renumber iRow and mark every row Added before TableSave. SessionID
' keys the temporary line sets that these steps share, and each call clears and resets JS_SVR's
' parameters before running, so one call's setup must finish before the next starts.
Imports System.Data.SqlClient
Imports Welvotro.SVR
Imports Welvotro.Libs
Imports Welvotro.AP.AP_Shared
Imports Welvotro.AP
Imports DevExpress.XtraEditors

Public Class MM_clsOrder
    Public Property SessionID As String
    ''' <summary>
    ''' Sent unchanged to MM_spOrder_Save. The only local use is ListExists, where the value 2
    ''' switches on the duplicate OrderID check.
    ''' </summary>
    Public Property iSave As Byte
    Public Property Trans As JS_clsTrans
    ''' <summary>
    ''' Supplies FixedID, LenNo and IsFront to MM_spOrder_Save, together with Trans.IsAuto, as the
    ''' settings for numbering a new OrderID.
    ''' </summary>
    Public Property Code As AP.AD_clsTransCode = New AP.AD_clsTransCode
    Public Property ListData As DataTable
    Public Property ListBind As BindingSource
    Public Property ItemFData As DataTable
    Public Property ItemMData As DataTable
    ''' <summary>
    ''' Shows only the ItemFData rows whose IsScrap is False; ItemSplit resets its DataSource each
    ''' time ItemFData changes.
    ''' </summary>
    Public Property ItemFBind As New BindingSource
    ''' <summary>
    ''' Shows only the ItemFData rows whose IsScrap is True, through ItemSView.
    ''' </summary>
    Public Property ItemSBind As New BindingSource
    Public Property ItemMBind As New BindingSource
    ''' <summary>
    ''' Built by ItemSplit as LINQ views over ItemFData. They must be rebuilt whenever ItemFData is
    ''' replaced by a new table, or they keep showing the old one.
    ''' </summary>
    Private Property ItemFView As New DataView
    Private Property ItemSView As New DataView

    ''' <summary>
    ''' Set True by the import and merge methods, and back to False only by ItemFLoad; IsChangeM is
    ''' reset by ItemMLoad and ItemMCalc.
    ''' </summary>
    Public Property IsChangeF As Boolean = False
    Public Property IsChangeM As Boolean = False

    '----------------------------------------------------------------------------------------------------
    Public Sub New()
        ' ListBind gets no DataSource until ListLoad runs. Until then ListData has no rows, so
        ' ListPosition returns a detached NewRow instead of reading ListBind.Current.
        ListBind = New BindingSource
        ListData = New DataTable

        ItemFData = New DataTable
        ItemMData = New DataTable
        ItemFBind = New BindingSource
        ItemSBind = New BindingSource
        ItemMBind = New BindingSource
    End Sub
    '----------------------------------------------------------------------------------------------------
    Private Sub ListQuery(ByVal _Where As String, ByVal IsTemp As Boolean)
        ' JS_SVR is shared, so this method sets the command type, text and parameters right before
        ' reading.
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spOrder_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Where", _Where)

            ' With IsTemp, the first returned row is passed to JS_UpdateRow with the current
            ' header row and the key column MRowID, so ListData and ListBind stay as they are.
            ' Without it, the whole list is replaced and rebound.
            If IsTemp Then
                Dim _dtOder As DataTable = .ReturnDataTable
                If _dtOder IsNot Nothing AndAlso _dtOder.Rows.Count > 0 Then
                    JS_UpdateRow(_dtOder.Rows(0), ListPosition, "MRowID")
                End If
            Else
                ListData = .ReturnDataTable()
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    '----------------------------------------------------------------------------------------------------
    Public Sub ListLoad(ByVal _Where As String)
        ListQuery(_Where, False)
    End Sub
    '----------------------------------------------------------------------------------------------------
    Public Sub ListEdit()
        Dim _RowCur As DataRow = ListPosition()
        ' Single quotes in MRowID are doubled, so the ID stays one literal in the WHERE text that
        ' MM_spOrder_Find receives. For example, ab'c becomes 'ab''c'.
        Dim _Where As String = " WHERE (M.MRowID='" & Replace(_RowCur("MRowID").ToString(), "'", "''") & "')"
        ListQuery(_Where, True)
    End Sub
    '----------------------------------------------------------------------------------------------------
    Public Function ListGet(ByVal _MOID As String) As DataRow
        Dim _dtOder As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spOrder_Get"
            .SqlParaClear()
            .SqlParaAdd("@MOID", _MOID)
            _dtOder = .ReturnDataTable
        End With

        ' Returns the first row found for the MOID, or Nothing when the procedure returns no rows.
        If _dtOder.Rows.Count > 0 Then
            Return _dtOder.Rows(0)
        Else
            Return Nothing
        End If
    End Function
    '----------------------------------------------------------------------------------------------------
    Public Function ListAdd() As DataRow
        ' The new header row starts with an empty MRowID and OrderID. ListSave fills MRowID back
        ' from the server result.
        Dim _RowNew As DataRow = ListData.NewRow
        With _RowNew
            .Item("MRowID") = ""
            .Item("OrderID") = ""
            .Item("OrderDate") = JS_Common.JS_CurrentDate
            .Item("Memo1") = ""
            .Item("Memo2") = ""
            .Item("StageID") = ""
            .Item("ObjectID") = ""
            .Item("BranchID") = JS_BranchID
            .Item("TransID") = Trans.TransID
            .Item("DevShipper") = ""
            .Item("DevReceiver") = ""
            .Item("DevDriver") = ""
            .Item("DevAddr") = ""
            .Item("DevTel") = ""
            .Item("DevMobile") = ""
            .Item("IsWrap") = 0
            .Item("IsDebtM") = 0
            ' IIf evaluates both branches and returns an Object, so the column receives 1 when
            ' Trans.IsApp is True and 3 otherwise.
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("iClosed") = 0
            .Item("ProcPer") = 0
            .Item("iColor") = 0
            .Item("iSource") = 0 '0: nhap tu do; 1: nhap tu Chung tu nguon; 2: Bang thao tac
            .Item("CreatorID") = JS_LoginID
        End With

        ' The row is added to the table first, so MoveLast makes it ListBind's current item.
        ' ListRead then refreshes the bound controls with its defaults.
        ListData.Rows.Add(_RowNew)
        ListBind.MoveLast()
        ListRead()

        Return _RowNew
    End Function
    '----------------------------------------------------------------------------------------------------
    Public Function ListCopy() As DataRow
        ' The new row takes the current row's text, delivery and flag fields. It gets a fresh
        ' date, branch, transaction and creator, and its iApp, iClosed, ProcPer and iColor are
        ' reset exactly as in ListAdd.
        Dim _RowCur As DataRow = ListPosition()

        Dim _RowNew As DataRow = ListData.NewRow
        With _RowNew
            .Item("MRowID") = ""
            .Item("OrderID") = ""
            .Item("OrderDate") = JS_Common.JS_CurrentDate
            .Item("Memo1") = _RowCur("Memo1")
            .Item("Memo2") = _RowCur("Memo2")
            .Item("StageID") = _RowCur("StageID")
            .Item("ObjectID") = _RowCur("ObjectID")
            .Item("BranchID") = JS_BranchID
            .Item("TransID") = Trans.TransID
            .Item("DevShipper") = _RowCur("DevShipper")
            .Item("DevReceiver") = _RowCur("DevReceiver")
            .Item("DevDriver") = _RowCur("DevDriver")
            .Item("DevAddr") = _RowCur("DevAddr")
            .Item("DevTel") = _RowCur("DevTel")
            .Item("DevMobile") = _RowCur("DevMobile")
            .Item("IsWrap") = _RowCur("IsWrap")
            .Item("IsDebtM") = _RowCur("IsDebtM")
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("iClosed") = 0
            .Item("ProcPer") = 0
            .Item("iColor") = 0
            .Item("iSource") = _RowCur("iSource") '0: nhap tu do; 1: nhap tu Chung tu nguon
            .Item("CreatorID") = JS_LoginID
        End With

        ListData.Rows.Add(_RowNew)
        ListBind.MoveLast()
        ListRead()

        Return _RowNew
    End Function
    '----------------------------------------------------------------------------------------------------
    Public Function ListDel() As Boolean
        ' Deletes on the server by the current MRowID and returns ExecNonQuery's result. ListData
        ' itself is not changed here.
        Dim _RowCur As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spOrder_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", _RowCur("MRowID"))
            Return .ExecNonQuery
        End With
    End Function
    '----------------------------------------------------------------------------------------------------
    Public Function ListSave() As Boolean
        Dim _dt As New DataTable

        ' Reads the current header row, so any control edits must already be in it, for example
        ' through ListWrite, before saving.
        Dim _RowCur As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spOrder_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", _RowCur("MRowID"))
            .SqlParaAdd("@OrderID", _RowCur("OrderID"))
            .SqlParaAdd("@OrderDate", _RowCur("OrderDate"))
            .SqlParaAdd("@Memo1", _RowCur("Memo1"))
            .SqlParaAdd("@Memo2", _RowCur("Memo2"))
            .SqlParaAdd("@StageID", _RowCur("StageID"))
            .SqlParaAdd("@ObjectID", _RowCur("ObjectID"))
            .SqlParaAdd("@BranchID", _RowCur("BranchID"))
            .SqlParaAdd("@TransID", _RowCur("TransID"))
            .SqlParaAdd("@DevShipper", _RowCur("DevShipper"))
            .SqlParaAdd("@DevReceiver", _RowCur("DevReceiver"))
            .SqlParaAdd("@DevDriver", _RowCur("DevDriver"))
            .SqlParaAdd("@DevAddr", _RowCur("DevAddr"))
            .SqlParaAdd("@DevTel", _RowCur("DevTel"))
            .SqlParaAdd("@DevMobile", _RowCur("DevMobile"))
            ' ListAdd and ListCopy do not set StoreID, so the parameter carries whatever the row
            ' holds in that column.
            .SqlParaAdd("@StoreID", _RowCur("StoreID"))
            .SqlParaAdd("@IsWrap", _RowCur("IsWrap"))
            .SqlParaAdd("@IsDebtM", _RowCur("IsDebtM"))
            .SqlParaAdd("@iApp", _RowCur("iApp"))
            .SqlParaAdd("@iSource", _RowCur("iSource")) 'iSource=0: nhap tu do; =1: nhap tu Chung tu nguon
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@FixedID", Code.FixedID) : .SqlParaAdd("@LenNo", Code.LenNo) : .SqlParaAdd("@IsFront", Code.IsFront) : .SqlParaAdd("@IsAutoID", Trans.IsAuto)
            _dt = .ReturnDataTable()
        End With

        ' The returned MRowID is written back into the current row. A newly added row therefore
        ' gets its server key, and later line loads and saves use it. The method's result is the
        ' IsReturn column, and False when no row comes back.
        If _dt.Rows.Count > 0 Then
            _RowCur("MRowID") = _dt.Rows(0)("MRowID")
            ListRead()
            Return _dt.Rows(0)("IsReturn")
        Else
            Return False
        End If
    End Function
    '------------------------------------------------------------------------------------------------------------------------
    Public Function ListExists() As Boolean
        ' The OrderID lookup runs only when iSave is 2; for any other value the method returns
        ' False without querying.
        If iSave = 2 Then
            Dim _RowCur As DataRow = ListPosition()
            Dim _dt As New DataTable
            With JS_SVR
                .SqlCmdType = CommandType.Text
                .SqlText = "SELECT OrderID FROM MM_tblOrder WHERE (OrderID=@OrderID)"
                .SqlParaClear()
                .SqlParaAdd("@OrderID", _RowCur("OrderID"))
                _dt = .ReturnDataTable()
            End With

            If _dt.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function
    '------------------------------------------------------------------------------------------------------------------------
    Public Function ListPosition() As DataRow
        ' With no rows, this returns a new detached row from ListData.NewRow. Callers then read
        ' DBNull or default values, and writes to that row never reach the table.
        If ListData.Rows.Count <= 0 Then Return ListData.NewRow
        Dim _RowCur As DataRow = CType(ListBind.Current, DataRowView).Row
        ' A current row that is Deleted or Detached cannot be read. AcceptChanges removes deleted
        ' rows, so ListBind moves to a live row, and the recursive call then picks it up.
        If _RowCur.RowState = DataRowState.Deleted OrElse _RowCur.RowState = DataRowState.Detached Then 'row is deleted or does not exist in the table
            ListData.AcceptChanges()
            _RowCur = ListPosition()
        End If
        Return _RowCur
    End Function
    '------------------------------------------------------------------------------------------------------------------------
    Public Sub ListRead()
        ' EndEdit commits any pending edit on the BindingSource, and then each binding reloads its
        ' control from the data row. This is the row-to-control direction; ListWrite is the
        ' reverse.
        ListBind.EndEdit()
        For Each bnd As Binding In ListBind.CurrencyManager.Bindings
            bnd.ReadValue()
        Next
    End Sub
    '------------------------------------------------------------------------------------------------------------------------
    Public Sub ListWrite()
        ' Pushes each bound control's value into the current row, the opposite of ListRead. Used
        ' so the row holds the screen values before a save or check.
        ListBind.EndEdit()
        For Each bnd As Binding In ListBind.CurrencyManager.Bindings
            bnd.WriteValue()
        Next
    End Sub
    '------------------------------------------------------------------------------------------------------------------------
    Public Function ListCount() As Integer
        ' Returns 0 before ListBind exists, and otherwise the number of items in the bound list.
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function
    '------------------------------------------------------------------------------------------------------------------------
    Public Sub ListPrint()
        Dim _RowCur As DataRow = ListPosition()
        ' Transaction ID "MO" opens the MM_prtVoucherMO report, and any other ID opens
        ' OM_prtVoucherOO. Both receive the same MenuID, MRowID, EntryID and SessionID.
        If Trans.TransID.Equals("MO") Then
            Dim _FR As New MM_prtVoucherMO
            With _FR
                .ParaFR.MenuID = Trans.TransID
                .ParaFR.MRowID = _RowCur("MRowID")
                .ParaFR.EntryID = _RowCur("OrderID")
                .ParaFR.SessionID = SessionID
                .ShowDialog()
            End With
        Else
            Dim _FR As New OM_prtVoucherOO
            With _FR
                .ParaFR.MenuID = Trans.TransID
                .ParaFR.MRowID = _RowCur("MRowID")
                .ParaFR.EntryID = _RowCur("OrderID")
                .ParaFR.SessionID = SessionID
                .ShowDialog()
            End With
        End If
    End Sub
    '------------------------------------------------------------------------------------------------------------------------
    Public Sub InfoMP_Get()
        ' Only marks the current header as sourced (iSource = 1); no fields are copied here.
        Dim _RowCur As DataRow = ListPosition()
        With _RowCur
            .Item("iSource") = 1 '1: nhap tu Chung tu nguon
        End With
        ListRead()
    End Sub
    '----------------------------------------------------------------------------------------------------
    Public Sub InfoMR_Get(ByVal _MRID As String)
        ' Reads the source record through MM_clsRequire.ListGet. When nothing is found the method
        ' exits and the header stays untouched.
        Dim _Require As New MM_clsRequire
        Dim _RowNguon As DataRow = _Require.ListGet(_MRID)

        If _RowNguon Is Nothing Then Exit Sub

        Dim _RowCur As DataRow = ListPosition()
        With _RowCur
            .Item("ObjectID") = _RowNguon("ObjectID")
            .Item("StageID") = _RowNguon("StageID")
            .Item("IsWrap") = _RowNguon("IsWrap")
            .Item("iSource") = 2 '2: nhap tu bang thao tac
        End With
        ListRead()
    End Sub
    '------------------------------------------------------------------------------------------------------------------------
    Public Sub ItemFLoad(ByVal IsTemp As Boolean)
        ' With IsTemp, SessionID is sent as @MRowID to read the session's temporary lines.
        ' Otherwise the current header's MRowID reads the saved lines.
        Dim _RowCur As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spOrderF_Load"
            .SqlParaClear()
            If IsTemp = True Then
                .SqlParaAdd("@MRowID", SessionID)
            Else
                .SqlParaAdd("@MRowID", _RowCur("MRowID"))
            End If
            .SqlParaAdd("@IsTemp", IsTemp)
            ItemFData = .ReturnDataTable()
        End With

        ' The views are rebuilt from the new table, and IsChangeF is cleared because the lines now
        ' match their source.
        ItemSplit()
        IsChangeF = False
    End Sub
    '------------------------------------------------------------------------------------------------------------------------
    Public Sub ItemSCalc(ByVal IsAdd As Boolean)
        Dim _RowCur As DataRow = ListPosition()

        ' The procedure's result replaces ItemFData entirely. Unlike the merge methods, IsChangeF
        ' is left as it was.
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spOrderS_Calc"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@MRowID", _RowCur("MRowID"))
            .SqlParaAdd("@IsAdd", IsAdd)
            ItemFData = .ReturnDataTable
        End With

        JS_FixNull(ItemFData)

        ItemSplit()
    End Sub
    '------------------------------------------------------------------------------------------------------------------------
    Public Sub ItemSplit()
        ' AcceptChanges first sets every row to Unchanged, so the views show committed rows only.
        ' Field(Of Boolean) needs a non-null IsScrap in every row, which is why callers run
        ' JS_FixNull or ItemFNew sets IsScrap to 0.
        ItemFData.AcceptChanges()
        ' The rows split into two views over the same table: IsScrap False goes to ItemFBind and
        ' True goes to ItemSBind. For example, three lines with IsScrap False, True, False give
        ' two rows in ItemFBind and one in ItemSBind.
        Dim _Query = From row In ItemFData Where row.Field(Of Boolean)("IsScrap") = False Select row
        ItemFView = _Query.AsDataView
        ItemFBind.DataSource = ItemFView

        Dim _Query1 = From row In ItemFData Where row.Field(Of Boolean)("IsScrap") = True Select row
        ItemSView = _Query1.AsDataView
        ItemSBind.DataSource = ItemSView
    End Sub
    '------------------------------------------------------------------------------------------------------------------------
    Public Function ItemFSave() As Boolean
        ' AcceptChanges commits pending edits, and each Unchanged row is then set to Added, so
        ' TableSave sends every remaining line as an insert under this SessionID.
        ItemFData.AcceptChanges()
        For i As Integer = 0 To ItemFData.Rows.Count - 1
            If ItemFData.Rows(i).RowState = DataRowState.Deleted Then
                Continue For
            End If

            If ItemFData.Rows(i).RowState = DataRowState.Unchanged Then ItemFData.Rows(i).SetAdded()

            ' Lines are renumbered by table order, so three rows get iRow 1, 2 and 3 whatever they
            ' held before.
            ItemFData.Rows(i)("iRow") = i + 1 'thu tu dong

            ItemFData.Rows(i).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spOrderF_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Each parameter names its source column with a type and size, so TableSave can fill
            ' it from every row in turn. A value must fit the declared size, such as 15 for RowID
            ' and 250 for the remarks.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 15, "RowID")
            .SqlParaAdd("@SOMRowID", SqlDbType.VarChar, 15, "SOMRowID")
            .SqlParaAdd("@MPMRowID", SqlDbType.VarChar, 15, "MPMRowID")
            .SqlParaAdd("@MRMRowID", SqlDbType.VarChar, 15, "MRMRowID")
            .SqlParaAdd("@SODRowID", SqlDbType.VarChar, 15, "SODRowID")
            .SqlParaAdd("@StoreID", SqlDbType.VarChar, 10, "StoreID")
            .SqlParaAdd("@FItemID", SqlDbType.VarChar, 25, "FItemID")
            .SqlParaAdd("@FColorID", SqlDbType.VarChar, 25, "FColorID")
            .SqlParaAdd("@FSizeID", SqlDbType.VarChar, 25, "FSizeID")
            .SqlParaAdd("@AbcID", SqlDbType.VarChar, 25, "AbcID")
            .SqlParaAdd("@LotID", SqlDbType.VarChar, 25, "LotID")
            .SqlParaAdd("@MarginPer", SqlDbType.Decimal, 18, "MarginPer")
            .SqlParaAdd("@QtyUM1", SqlDbType.Decimal, 18, "QtyUM1")
            .SqlParaAdd("@QtyUM2", SqlDbType.Decimal, 18, "QtyUM2")
            .SqlParaAdd("@UMID", SqlDbType.VarChar, 10, "UMID")
            .SqlParaAdd("@QtyUM", SqlDbType.Decimal, 18, "QtyUM")
            .SqlParaAdd("@CostOM", SqlDbType.Decimal, 18, "CostOM")
            .SqlParaAdd("@AmtBefVat", SqlDbType.Decimal, 18, "AmtBefVat")
            .SqlParaAdd("@VatID", SqlDbType.VarChar, 20, "VatID")
            .SqlParaAdd("@AmtOfVat", SqlDbType.Decimal, 18, "AmtOfVat")
            .SqlParaAdd("@MachineID", SqlDbType.VarChar, 20, "MachineID")
            .SqlParaAdd("@DateTime1", SqlDbType.DateTime, 15, "DateTime1")
            .SqlParaAdd("@DateTime2", SqlDbType.DateTime, 15, "DateTime2")
            .SqlParaAdd("@WorkHour", SqlDbType.Decimal, 18, "WorkHour")
            .SqlParaAdd("@VerID", SqlDbType.VarChar, 15, "VerID")
            .SqlParaAdd("@IsScrap", SqlDbType.Bit, 2, "IsScrap")
            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")
            .SqlParaAdd("@ViewF3ID", SqlDbType.VarChar, 15, "ViewF3ID")
            .SqlParaAdd("@iRow", SqlDbType.Int, 8, "iRow")
            Return .TableSave(ItemFData)
        End With
    End Function
    '------------------------------------------------------------------------------------------------------------------------
    Public Function ItemFNew() As DataRow
        ' The new line is appended to ItemFData, and iRow starts at the row count plus one; a
        ' table holding 4 rows gives 5. IsScrap 0 places the line in the non-scrap view.
        Dim _RowNew As DataRow = ItemFData.NewRow
        With _RowNew
            .Item("RowID") = ""

            .Item("StoreID") = ""
            .Item("FItemID") = ""
            .Item("FColorID") = ""
            .Item("FSizeID") = ""
            .Item("AbcID") = ""
            .Item("LotID") = ""

            .Item("UMID1") = ""
            .Item("UMID2") = ""

            .Item("MarginPer") = 0

            .Item("ScrapPer") = 0

            .Item("QtyUM1") = 0
            .Item("QtyUM2") = 0

            .Item("UMID") = ""
            .Item("QtyUM") = 0

            .Item("CostOM") = 0
            .Item("AmtBefVat") = 0
            .Item("VatID") = ""
            .Item("AmtOfVat") = 0
            .Item("AmtAftVat") = 0

            .Item("MachineID") = ""
            .Item("DateTime1") = JS_Common.JS_CurrentDate
            .Item("DateTime2") = JS_Common.JS_CurrentDate
            .Item("VerID") = ""
            .Item("WorkHour") = 0

            .Item("Remark1") = ""
            .Item("Remark2") = ""
            .Item("IsScrap") = 0
            .Item("iRow") = ItemFData.Rows.Count + 1
            .Item("SOMRowID") = ""
            .Item("MPMRowID") = ""
            .Item("MRMRowID") = ""
            .Item("SODRowID") = ""
            .Item("ViewF3ID") = ""
            .Item("iDecUM") = 0
            .Item("iDecUM1") = 0
            .Item("iDecUM2") = 0
            .Item("iItem") = 0
            ' The factor columns default to 1 and the quantities to 0, so a blank line has neutral
            ' conversion values until it is filled in.
            .Item("Factor") = 1
            .Item("Factor1") = 1
            .Item("iLocked") = 0
        End With
        ItemFData.Rows.Add(_RowNew)

        Return _RowNew
    End Function
    '------------------------------------------------------------------------------------------------------------------------
    Public Sub ItemFExcel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spOrderF_Imp"
            .SqlParaClear()
            ' Imported rows are merged into ItemFData with preserveChanges True. Columns missing
            ' from ItemFData are dropped, and nulls are then fixed before the views are rebuilt.
            .SqlParaAdd("@OutputName", JS_OutputName)
            Dim _Excel As DataTable = .ReturnDataTable()
            ItemFData.Merge(_Excel, True, MissingSchemaAction.Ignore)
        End With

        JS_FixNull(ItemFData)
        ItemSplit()
        ' Marks the F-lines as changed so the caller knows there are unsaved edits. ItemSO_Get,
        ' ItemMP_Get and ItemMR_Get do the same.
        IsChangeF = True
    End Sub
    '------------------------------------------------------------------------------------------------------------------------
    Public Sub ItemSO_Get()
        Dim _RowCur As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            ' Adds the session's rows from MM_spOrderF_SO2 to the current lines through the same
            ' merge, null fix and split as the import.
            .SqlText = "MM_spOrderF_SO2"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            Dim _DataF As DataTable = .ReturnDataTable
            ItemFData.Merge(_DataF, True, MissingSchemaAction.Ignore)
        End With

        JS_FixNull(ItemFData)
        ItemSplit()
        IsChangeF = True
    End Sub
    '------------------------------------------------------------------------------------------------------------------------
    Public Sub ItemMP_Get()
        Dim _RowCur As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            ' Sends the current header's StageID with IsLoad 1 and the document's own TransID,
            ' then merges the result into ItemFData.
            .SqlText = "MM_spOrderF_GMP"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@StageID", _RowCur("StageID"))
            .SqlParaAdd("@IsLoad", 1)
            Dim _DataF As DataTable = .ReturnDataTable
            ItemFData.Merge(_DataF, True, MissingSchemaAction.Ignore)
        End With

        JS_FixNull(ItemFData)
        ItemSplit()
        IsChangeF = True
    End Sub
    '------------------------------------------------------------------------------------------------------------------------
    Public Sub ItemMR_Get(ByVal _TransID1 As String)
        Dim _RowCur As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spOrderF_GMR"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", _TransID1)
            .SqlParaAdd("@StageID", _RowCur("StageID"))
            .SqlParaAdd("@IsLoad", 1)
            Dim _ItemF As DataTable = .ReturnDataTable
            ItemFData.Merge(_ItemF, True, MissingSchemaAction.Ignore)
        End With

        JS_FixNull(ItemFData)
        ItemSplit()
        IsChangeF = True
    End Sub
    '------------------------------------------------------------------------------------------------------------------------
    Public Sub ItemOP_Get()
        ' Sends the header's OrderDate, BranchID and ObjectID with the session, and the
        ' procedure's table replaces ItemFData. IsChangeF is not changed here.
        Dim _RowCur As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "OM_spOutsidePrice_Set1"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@Date", _RowCur("OrderDate"))
            .SqlParaAdd("@BranchID", _RowCur("BranchID"))
            .SqlParaAdd("@ObjectID", _RowCur("ObjectID"))
            ' Replaces ItemFData with a new table, so the views must be rebuilt from it. ItemSplit
            ' does that once its nulls are fixed.
            ItemFData = .ReturnDataTable()
        End With

        JS_FixNull(ItemFData)
        ItemSplit()
    End Sub
    '------------------------------------------------------------------------------------------------------------------------
    Public Function IsOverItemF1() As Boolean
        ' A negative limit setting turns the check off: with OverMO at -1 on an "MO" document, the
        ' method returns False without querying. Other documents read OverOO instead.
        If Trans.TransID.Equals("MO") Then
            If SetupMM.OverMO < 0 Then Return False
        Else
            If SetupOM.OverOO < 0 Then Return False
        End If
        Dim _RowCur As DataRow = ListPosition()

        Dim _dt As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spOrderF_Over1"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@MRowID", _RowCur("MRowID"))
            _dt = .ReturnDataTable()
        End With

        ' Any returned row is a line over its limit. The rows are shown in the "MOoMP" grid, and
        ' True lets the caller stop.
        If _dt.Rows.Count > 0 Then
            Dim _FR As New AP_frmShowData
            With _FR
                .GridID = "MOoMP"
                .Msg = "Một số sản phẩm lập lệnh quá số lượng KHTK. Anh/Chị vui lòng kiểm tra lại."
                .Data = _dt
                .ShowDialog()
            End With
            Return True
        Else
            Return False
        End If
    End Function
    '------------------------------------------------------------------------------------------------------------------------
    Public Function IsOverItemF2() As Boolean
        ' The same on/off rule as IsOverItemF1 applies, but this check uses MM_spOrderF_Over2 and
        ' shows its rows in the "MOoMR" grid.
        If Trans.TransID.Equals("MO") Then
            If SetupMM.OverMO < 0 Then Return False
        Else
            If SetupOM.OverOO < 0 Then Return False
        End If
        Dim _RowCur As DataRow = ListPosition()
        Dim _dt As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spOrderF_Over2"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@MRowID", _RowCur("MRowID"))
            _dt = .ReturnDataTable()
        End With

        If _dt.Rows.Count > 0 Then
            Dim _FR As New AP_frmShowData
            With _FR
                .GridID = "MOoMR"
                .Msg = "Một số sản phẩm lập lệnh quá số lượng YCSX/YCGC. Anh/Chị vui lòng kiểm tra lại."
                .Data = _dt
                .ShowDialog()
            End With
            Return True
        Else
            Return False
        End If
    End Function
    '------------------------------------------------------------------------------------------------------------------------
    Public Sub DevDateF(ByVal row As DataRow)
        ' Stores the two dates of one line (by RowID) straight away, outside the document's save.
        With JS_SVR
            ' The row must carry RowID, DateTime1 and DateTime2. Nothing in ItemFData, the views
            ' or IsChangeF is changed by this call.
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spOrderF_Date"
            .SqlParaClear()
            .SqlParaAdd("@RowID", row("RowID")) : .SqlParaAdd("@DateTime1", row("DateTime1")) : .SqlParaAdd("@DateTime2", row("DateTime2")) : .SqlParaAdd("@UserID", JS_LoginID)
            .ExecNonTrans()
        End With
    End Sub
    Public Function ItemFLimit() As Boolean
        ' Any returned row is a line outside its quantity limits: the rows are shown and True stops the save.
        Dim dtr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spOrderF_Limit"
            .SqlParaClear() : .SqlParaAdd("@SessionID", SessionID) : .SqlParaAdd("@MRowID", dtr("MRowID"))
            Dim dat = .ReturnDataTable
            ' A Nothing result or an empty table gives False. The grid ID is the transaction ID
            ' plus "LMT", so an "MO" document uses "MOLMT".
            If dat IsNot Nothing AndAlso dat.Rows.Count > 0 Then
                Dim frmS As New AP.AP_frmShowData
                With frmS : .GridID = Trans.TransID & "LMT" : .Msg = "Một số mặt hàng ngoài giới hạn cho phép (Quá ít hoặc Quá nhiều)." & vbCrLf & "Anh/Chị vui lòng kiểm tra lại nhé." : .Data = dat : .ShowDialog() : End With
                Return True
            End If
        End With
        Return False
    End Function
    Public Function ItemErrorsF() As Boolean
        Dim _RowCur As DataRow = ListPosition()
        ' The error list is fetched with the transaction ID plus "F" (for example "MOF"), the
        ' header's branch and its OrderDate converted by CDate.
        Dim _dt As DataTable = AP.Func.AP_DataErr(SessionID, Trans.TransID & "F", _RowCur("BranchID"), CDate(_RowCur("OrderDate")))

        If _dt.Rows.Count <= 0 Then Return False

        Dim _row As Integer = -1

        For Each _RowErr As DataRow In _dt.Rows
            ' Each error row is matched to a line by RowID, and RowIDs not found in ItemFData are
            ' skipped. The matched line gets the message on the named column and a row-level error
            ' text.
            _row = JS_FindInTable(ItemFData, "RowID", _RowErr("RowID"))
            If _row < 0 Then Continue For
            ItemFData.Rows(_row).SetColumnError(_RowErr("ColID"), _RowErr("ErrorText"))
            If ItemFData.Rows(_row).HasErrors Then ItemFData.Rows(_row).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next

        ' HasErrors looks at every row of ItemFData, and errors set earlier are not cleared here,
        ' so they also count.
        If ItemFData.HasErrors Then Return True
        Return False

    End Function
    '------------------------------------------------------------------------------------------------------------------------
    Public Sub ItemMLoad(ByVal IsTemp As Boolean)
        ' Mirrors ItemFLoad for the M-lines: IsTemp sends SessionID as the key. The table is bound
        ' directly to ItemMBind, since the M-lines have no scrap split.
        Dim _RowCur As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spOrderM_Load"
            .SqlParaClear()
            If IsTemp = True Then
                .SqlParaAdd("@MRowID", SessionID)
            Else
                .SqlParaAdd("@MRowID", _RowCur("MRowID"))
            End If

            .SqlParaAdd("@IsTemp", IsTemp)
            ItemMData = .ReturnDataTable
            ItemMBind.DataSource = ItemMData
        End With

        IsChangeM = False
    End Sub
    '------------------------------------------------------------------------------------------------------------------------
    Public Sub ItemMCalc(ByVal IsAdd As Boolean)
        ' The header's IsWrap is sent with the session and MRowID, and the result replaces
        ' ItemMData and is rebound. IsChangeM is then cleared, unlike ItemSCalc, which leaves
        ' IsChangeF as it was.
        Dim _RowCur As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spOrderM_Calc"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@MRowID", _RowCur("MRowID"))
            .SqlParaAdd("@IsWrap", _RowCur("IsWrap"))
            .SqlParaAdd("@IsAdd", IsAdd)
            ItemMData = .ReturnDataTable
            ItemMBind.DataSource = ItemMData
        End With

        JS_FixNull(ItemMData)
        IsChangeM = False
    End Sub
    '------------------------------------------------------------------------------------------------------------------------
    Public Function ItemMSave() As Boolean
        ' The same rule as ItemFSave applies: after AcceptChanges, each remaining row is set to
        ' Added and its iRow is renumbered 1 to n in table order before TableSave.
        ItemMData.AcceptChanges()
        For i As Integer = 0 To ItemMData.Rows.Count - 1
            If ItemMData.Rows(i).RowState = DataRowState.Deleted Then
                Continue For
            End If

            If ItemMData.Rows(i).RowState = DataRowState.Unchanged Then ItemMData.Rows(i).SetAdded()

            ItemMData.Rows(i)("iRow") = i + 1 'thu tu dong

            ItemMData.Rows(i).EndEdit()
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spOrderM_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 15, "RowID")
            ' Unlike the F-line save, each M-line also sends its own MRowID and IsWrap columns.
            .SqlParaAdd("@MRowID", SqlDbType.VarChar, 15, "MRowID")
            .SqlParaAdd("@SOMRowID", SqlDbType.VarChar, 15, "SOMRowID")
            .SqlParaAdd("@MPMRowID", SqlDbType.VarChar, 15, "MPMRowID")
            .SqlParaAdd("@SODRowID", SqlDbType.VarChar, 15, "SODRowID")
            .SqlParaAdd("@DevDate", SqlDbType.DateTime, 18, "DevDate")

            .SqlParaAdd("@StoreID", SqlDbType.VarChar, 10, "StoreID")
            .SqlParaAdd("@MItemID", SqlDbType.VarChar, 25, "MItemID")
            .SqlParaAdd("@MColorID", SqlDbType.VarChar, 25, "MColorID")
            .SqlParaAdd("@MSizeID", SqlDbType.VarChar, 25, "MSizeID")
            .SqlParaAdd("@MAbcID", SqlDbType.VarChar, 25, "MAbcID")
            .SqlParaAdd("@MLotID", SqlDbType.VarChar, 15, "MLotID")

            .SqlParaAdd("@LossPer", SqlDbType.Decimal, 18, "LossPer")
            .SqlParaAdd("@QtyUM1", SqlDbType.Decimal, 18, "QtyUM1")
            .SqlParaAdd("@QtyUM2", SqlDbType.Decimal, 18, "QtyUM2")

            .SqlParaAdd("@IsWrap", SqlDbType.Bit, 2, "IsWrap")
            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")
            .SqlParaAdd("@ViewF3ID", SqlDbType.VarChar, 15, "ViewF3ID")
            .SqlParaAdd("@iRow", SqlDbType.Int, 8, "iRow")
            Return .TableSave(ItemMData)
        End With
    End Function
    '----------------------------------------------------------------------------------------------------
    Public Function CheckBalM() As Boolean 'Kiem ton
        Dim _RowCur As DataRow = ListPosition()
        Dim _dt As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spOrderM_BalM"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", _RowCur("MRowID"))
            _dt = .ReturnDataTable()
        End With

        If _dt.Rows.Count > 0 Then
            Dim _FR As New AP_frmShowData
            With _FR
                .GridID = "MOMB"
                .Msg = "Lệnh SX/GC này còn đang tồn (dư) nguyên liệu. Anh/Chị không thể đóng lệnhh này được."
                .Data = _dt
                .ShowDialog()
            End With
            Return True
        Else
            Return False
        End If
    End Function
    '------------------------------------------------------------------------------------------------------------------------
    Public Function ItemErrorsM() As Boolean
        Dim _RowCur As DataRow = ListPosition()
        ' Works like ItemErrorsF with the suffix "M", for example "MOM", and marks matched rows in
        ' ItemMData by RowID.
        Dim _dt As DataTable = AP.Func.AP_DataErr(SessionID, Trans.TransID & "M", _RowCur("BranchID"), CDate(_RowCur("OrderDate")))

        If _dt.Rows.Count <= 0 Then Return False

        Dim _row As Integer = -1

        For Each _RowErr As DataRow In _dt.Rows
            _row = JS_FindInTable(ItemMData, "RowID", _RowErr("RowID"))
            If _row < 0 Then Continue For
            ItemMData.Rows(_row).SetColumnError(_RowErr("ColID"), _RowErr("ErrorText"))
            If ItemMData.Rows(_row).HasErrors Then ItemMData.Rows(_row).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next

        ' HasErrors counts every error on ItemMData, including any left from an earlier call.
        If ItemMData.HasErrors Then Return True
        Return False
    End Function
    '------------------------------------------------------------------------------------------------------------------------
End Class
