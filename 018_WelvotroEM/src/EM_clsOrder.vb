' Keeps an order header list plus three child tables (services, items, machines) and moves them to
' and from the database through stored procedures on the shared JS_Common.JS_SVR helper. The
' header row at ListBind's current position is the anchor: loading, saving, deleting and printing
' all read it through ListPosition. The child saves and the print procedure are keyed by
' SessionID, which is also passed to the header save. Trans and SessionID are never assigned here,
' so the caller must set them before any list method runs.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.FR

Public Class EM_clsOrder
#Region "Parameter Field"
    Public Property SessionID As String
    ''' <summary>
    ''' Passed to the header save procedure, and ListExists runs its duplicate check only when this
    ''' equals 2.
    ''' </summary>
    Public Property iSave As Byte
    '-m-Main Data-
    Public Property ListData As DataTable
    ''' <summary>
    ''' The position of this binding decides which header row every other method works on.
    ''' </summary>
    Public Property ListBind As BindingSource
    '-d-Detail Data-
    Public Property DetailData As DataTable
    Public Property ItemData As DataTable
    Public Property MacData As DataTable
    '-s-Other Properties-
    Public Property Trans As JS_clsTrans
    ''' <summary>
    ''' Supplies the numbering settings FixedID, LenNo and IsFront, which ListSave sends together
    ''' with Trans.IsAuto.
    ''' </summary>
    Public Property Code As AD_clsTransCode
#End Region

#Region "Initial Method"
    ''' <summary>
    ''' Trans is not created here, so list methods that read Trans.TransID or Trans.IsApp fail until
    ''' the caller assigns it.
    ''' </summary>
    Public Sub New()
        Code = New AD_clsTransCode
        ListBind = New BindingSource
        ListData = New DataTable
        DetailData = New DataTable
        ItemData = New DataTable
        MacData = New DataTable
    End Sub
#End Region

#Region "ListView Method"
    ''' <summary>
    ''' With IsTemp False, the whole ListData is replaced and ListBind is rebound to it. With IsTemp
    ''' True, only the current row is refreshed from the first result row through JS_UpdateRow,
    ''' matched on MRowID, and an empty result leaves that row as it was.
    ''' </summary>
    Private Sub ListQuery(where As String, IsTemp As Boolean)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spOrder_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Where", where)
            If IsTemp = True Then
                Dim _Data As DataTable = .ReturnDataTable
                If Not _Data Is Nothing AndAlso _Data.Rows.Count > 0 Then
                    JS_UpdateRow(_Data.Rows(0), ListPosition, "MRowID")
                End If
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Public Sub ListLoad(where As String)
        ListQuery(where, False)
    End Sub
    Public Sub ListEdit()
        Dim _Row As DataRow = ListPosition()
        ' Quotes are doubled so the key stays inside the SQL literal, for example ab'c becomes
        ' 'ab''c'.
        Dim _where As String = " WHERE (O.MRowID='" & Replace(_Row("MRowID").ToString(), "'", "''") & "')"
        ListQuery(_where, True)
    End Sub
    ''' <summary>
    ''' JS_FixNull runs before the defaults are set, and iApp becomes 1 when Trans.IsApp is True,
    ''' otherwise 3. Moving to the last row makes the new row current, and ListRead then shows it in
    ''' the bound controls.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim _Row As DataRow = ListData.NewRow
        JS_FixNull(_Row)
        With _Row
            .Item("OrderDate") = JS_Common.JS_CurrentDate
            .Item("BranchID") = JS_Common.JS_BranchID
            .Item("iApp") = IIf(Trans.IsApp = True, 1, 3)
            .Item("CreatorID") = JS_Common.JS_LoginID
        End With
        ListData.Rows.Add(_Row)
        ListBind.MoveLast()
        ListRead()
        Return _Row
    End Function
    ''' <summary>
    ''' Every column comes from the current row, then OrderID is blanked and the date, branch,
    ''' creator and the iClosed and iColor flags are reset, so only the business fields carry over.
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim _Src As DataRow = ListPosition()
        Dim _Row As DataRow = ListData.NewRow
        JS_FixNull(_Row)
        JS_CopyRow(_Src, _Row)
        With _Row
            .Item("OrderID") = ""
            .Item("OrderDate") = JS_Common.JS_CurrentDate
            .Item("BranchID") = JS_Common.JS_BranchID
            .Item("iApp") = IIf(Trans.IsApp = True, 1, 3)
            .Item("iClosed") = 0
            .Item("iColor") = 0
            .Item("CreatorID") = JS_Common.JS_LoginID
        End With
        ListData.Rows.Add(_Row)
        ListBind.MoveLast()
        ListRead()
        Return _Row
    End Function
    ''' <summary>
    ''' Deletes on the server by MRowID only and leaves ListData unchanged, so the caller must
    ''' reload or remove the row itself.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim _Row As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spOrder_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", _Row("MRowID"))
            Return .ExecNonTrans
        End With
    End Function
    ''' <summary>
    ''' Sends the current header fields with the numbering settings and expects one result row
    ''' holding MRowID, OrderID and IsReturn.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim _Data As DataTable = New DataTable
        Dim _Row As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spOrder_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", _Row("MRowID"))
            .SqlParaAdd("@OrderID", _Row("OrderID"))
            .SqlParaAdd("@OrderDate", _Row("OrderDate"))
            .SqlParaAdd("@Memo1", _Row("Memo1"))
            .SqlParaAdd("@Memo2", _Row("Memo2"))
            .SqlParaAdd("@DepartID", _Row("DepartID"))
            .SqlParaAdd("@BranchID", _Row("BranchID"))
            .SqlParaAdd("@ModelID", _Row("ModelID"))
            .SqlParaAdd("@WorkID", _Row("WorkID"))
            .SqlParaAdd("@StaffID", _Row("StaffID"))
            .SqlParaAdd("@iApp", _Row("iApp"))
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@FixedID", Code.FixedID)
            .SqlParaAdd("@LenNo", Code.LenNo)
            .SqlParaAdd("@IsFront", Code.IsFront)
            .SqlParaAdd("@IsAutoID", Trans.IsAuto)
            .SqlParaAdd("@SessionID", SessionID)
            _Data = .ReturnDataTable
        End With
        ' The returned keys, which include any OrderID the server generates, are written back into
        ' the row so later child loads and printing use them. The method then returns the server's
        ' IsReturn, and it returns False when nothing comes back.
        If Not _Data Is Nothing AndAlso _Data.Rows.Count > 0 Then
            _Row("MRowID") = _Data.Rows(0)("MRowID")
            _Row("OrderID") = _Data.Rows(0)("OrderID")
            ListRead()
            Return _Data.Rows(0)("IsReturn")
        Else
            Return False
        End If
    End Function
    Public Function ListExists() As Boolean
        ' In any other save mode no query runs and False is returned. In mode 2 it returns True as
        ' soon as EM_tblOrder already has this OrderID.
        If Not iSave = 2 Then Return False
        Dim _Row As DataRow = ListPosition()
        Dim _Data As DataTable = New DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT OrderID FROM EM_tblOrder WHERE (OrderID=@OrderID)"
            .SqlParaClear()
            .SqlParaAdd("@OrderID", _Row("OrderID"))
            _Data = .ReturnDataTable
        End With
        If Not _Data Is Nothing AndAlso _Data.Rows.Count > 0 Then Return True
        Return False
    End Function
    ''' <summary>
    ''' With no current position, such as an empty list, it returns a detached blank row with nulls
    ''' fixed, so callers can still read columns like MRowID. A deleted or detached current row
    ''' triggers AcceptChanges on the whole table, which also marks every pending added or modified
    ''' row as unchanged, and then recurses to fetch the new current row.
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim _Row As DataRow
        If ListBind.Position < 0 Then
            _Row = ListData.NewRow
            JS_FixNull(_Row)
        Else
            _Row = CType(ListBind.Current, DataRowView).Row
            If _Row.RowState = DataRowState.Deleted OrElse _Row.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                _Row = ListPosition()
            End If
        End If
        Return _Row
    End Function
    ''' <summary>
    ''' EndEdit commits any pending edit first, then each binding re-reads its value from the data
    ''' source into its control.
    ''' </summary>
    Public Sub ListRead()
        ListBind.EndEdit()
        For Each _Obj As Binding In ListBind.CurrencyManager.Bindings
            _Obj.ReadValue()
        Next
    End Sub
    ''' <summary>
    ''' Does the reverse of ListRead and pushes control values into the data source.
    ''' </summary>
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each _Obj As Binding In ListBind.CurrencyManager.Bindings
            _Obj.WriteValue()
        Next
    End Sub
    Public Function ListCount() As Integer
        If ListBind Is Nothing Then Return 0 Else Return ListBind.Count
    End Function
    Public Sub ListPrint()
        ' The print procedure must succeed for this session before the report opens, otherwise
        ' nothing is shown.
        If Not RunSP() Then Return
        Dim _Row As DataRow = ListPosition()
        Dim _Fr As JS_ParaFR = New JS_ParaFR
        With _Fr
            .MenuID = Trans.TransID
            .ReportID = Trans.TransID
            .MRowID = _Row("MRowID")
            .EntryID = _Row("OrderID")
            .SessionID = SessionID
        End With
        Call FR_MenuFR.ReportShow(_Fr)
    End Sub
    Private Function RunSP() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_prtOrder"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            Return .ExecNonTrans
        End With
    End Function
#End Region

#Region "Detail Method"
    ''' <summary>
    ''' Replaces DetailData with the rows stored under the current header's MRowID, with IsTemp
    ''' passed as 0.
    ''' </summary>
    Public Sub DetailLoad()
        Dim _Row As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spOrderDetail_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", _Row("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            DetailData = .ReturnDataTable
        End With
    End Sub
    Public Function DetailSave() As Boolean
        Dim Counter As Integer
        ' Unchanged rows are marked Added so TableSave sends every live row, not only edited ones.
        ' iRow follows the index in Rows, which still counts Deleted rows, so with index 1
        ' deleted, index 2 gets iRow 3.
        For Counter = 0 To DetailData.Rows.Count - 1
            If DetailData.Rows(Counter).RowState = DataRowState.Deleted Then Continue For
            If DetailData.Rows(Counter).RowState = DataRowState.Unchanged Then DetailData.Rows(Counter).SetAdded()
            DetailData.Rows(Counter)("iRow") = Counter + 1
            DetailData.Rows(Counter).EndEdit()
        Next
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spOrderDetail_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Each parameter is mapped to a DataTable column by name, with its SQL type and size.
            .SqlParaAdd("@ServiceID", SqlDbType.VarChar, 20, "ServiceID")
            .SqlParaAdd("@StructureID", SqlDbType.VarChar, 20, "StructureID")
            .SqlParaAdd("@iStaff", SqlDbType.TinyInt, 18, "iStaff")
            .SqlParaAdd("@Duration", SqlDbType.Decimal, 18, "Duration")
            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")
            .SqlParaAdd("@iRow", SqlDbType.Int, 8, "iRow")
            Return .TableSave(DetailData)
        End With
    End Function
    ''' <summary>
    ''' iStaff defaults to 1. iRow uses Rows.Count + 1, which includes deleted rows not yet
    ''' accepted, and DetailSave renumbers it anyway.
    ''' </summary>
    Public Function DetailNew() As DataRow
        Dim _Row As DataRow = DetailData.NewRow()
        JS_FixNull(_Row)
        With _Row
            .Item("iStaff") = 1
            .Item("iRow") = DetailData.Rows.Count + 1
        End With
        DetailData.Rows.Add(_Row)
        Return _Row
    End Function
    ''' <summary>
    ''' Replaces DetailData with whatever the import procedure returns for JS_OutputName, so rows
    ''' already entered are dropped.
    ''' </summary>
    Public Sub Detail_Excel()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spOrderDetail_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            DetailData = .ReturnDataTable
        End With
    End Sub
    ''' <summary>
    ''' Replaces DetailData with the rows the procedure returns for the given WorkID, so rows
    ''' already entered are dropped.
    ''' </summary>
    Public Sub Detail_EWL(_WorkID As String)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spOrderDetail_EWL"
            .SqlParaClear()
            .SqlParaAdd("@WorkID", _WorkID)
            DetailData = .ReturnDataTable
        End With
    End Sub
#End Region

#Region "Item Method"
    ''' <summary>
    ''' Works like DetailLoad, filling ItemData from the current header's MRowID.
    ''' </summary>
    Public Sub ItemLoad()
        Dim _Row As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spOrderItem_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", _Row("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            ItemData = .ReturnDataTable
        End With
    End Sub
    Public Function ItemSave() As Boolean
        Dim Counter As Integer
        ' Uses the same Added marking and index-based iRow numbering as DetailSave, so deleted
        ' rows leave gaps in iRow.
        For Counter = 0 To ItemData.Rows.Count - 1
            If ItemData.Rows(Counter).RowState = DataRowState.Deleted Then Continue For
            If ItemData.Rows(Counter).RowState = DataRowState.Unchanged Then ItemData.Rows(Counter).SetAdded()
            ItemData.Rows(Counter)("iRow") = Counter + 1
            ItemData.Rows(Counter).EndEdit()
        Next
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spOrderItem_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
            .SqlParaAdd("@ColorID", SqlDbType.VarChar, 25, "ColorID")
            .SqlParaAdd("@SizeID", SqlDbType.VarChar, 25, "SizeID")
            .SqlParaAdd("@StructureID", SqlDbType.VarChar, 20, "StructureID")
            .SqlParaAdd("@QtyUM1", SqlDbType.Decimal, 18, "QtyUM1")
            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")
            .SqlParaAdd("@iRow", SqlDbType.Int, 8, "iRow")
            Return .TableSave(ItemData)
        End With
    End Function
    ''' <summary>
    ''' iRow is provisional here, because ItemSave renumbers it.
    ''' </summary>
    Public Function ItemNewRow() As DataRow
        Dim _Row As DataRow = ItemData.NewRow()
        JS_FixNull(_Row)
        With _Row
            .Item("iRow") = ItemData.Rows.Count + 1
        End With
        ItemData.Rows.Add(_Row)
        Return _Row
    End Function
    ''' <summary>
    ''' Replaces ItemData with the rows returned for the given WorkID.
    ''' </summary>
    Public Sub Item_EWL(_WorkID As String)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spOrderItem_EWL"
            .SqlParaClear()
            .SqlParaAdd("@WorkID", _WorkID)
            ItemData = .ReturnDataTable
        End With
    End Sub
#End Region

#Region "Machine Method"
    ''' <summary>
    ''' Works like DetailLoad, filling MacData from the current header's MRowID.
    ''' </summary>
    Public Sub MacLoad()
        Dim _Row As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spOrderMac_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", _Row("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            MacData = .ReturnDataTable
        End With
    End Sub
    Public Function MacSave() As Boolean
        Dim Counter As Integer
        ' Unlike the other two child saves, no iRow is assigned, because the machine rows send no
        ' ordering column.
        For Counter = 0 To MacData.Rows.Count - 1
            If MacData.Rows(Counter).RowState = DataRowState.Deleted Then Continue For
            If MacData.Rows(Counter).RowState = DataRowState.Unchanged Then MacData.Rows(Counter).SetAdded()
            MacData.Rows(Counter).EndEdit()
        Next
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spOrderMac_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@MachineID", SqlDbType.VarChar, 20, "MachineID")
            ' PlanDate and WorkDate go out as SQL Date, so any time part is not kept.
            .SqlParaAdd("@PlanDate", SqlDbType.Date, 20, "PlanDate")
            .SqlParaAdd("@WorkDate", SqlDbType.Date, 20, "WorkDate")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 200, "Remark")
            Return .TableSave(MacData)
        End With
    End Function
    ''' <summary>
    ''' Adds a blank row with only nulls fixed and no defaults.
    ''' </summary>
    Public Function MacNew() As DataRow
        Dim _Row As DataRow = MacData.NewRow()
        JS_FixNull(_Row)
        MacData.Rows.Add(_Row)
        Return _Row
    End Function
#End Region

End Class
