' Keeps a list of material movement vouchers in ListData, shown through ListBind, and the line
' items of the current voucher in ItemData, shown through ItemBind. All database work goes through
' stored procedures or SQL on the shared JS_SVR object. Nearly every method starts from
' ListPosition, the header row ListBind currently points at, so callers must move ListBind to the
' right voucher before acting on it. The Info*_Get and Item*_Get methods fill the current header
' or merge server rows for SessionID into ItemData, and BindRead pushes header changes out to
' bound controls. Saving runs ListSave for the header, which writes back the server MRowID, then
' ItemSave for the lines keyed by SessionID. Trans, Code and SessionID must be set before use,
' because most calls pass them as parameters.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraGrid

Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.SVR
Imports System.Windows.Forms

Public Class MM_clsMaterial
    Public Property SessionID As String
    Public Property iSave As Byte
    ''' <summary>
    ''' Must be assigned before any List or Item call: TransID picks procedures and print forms,
    ''' IsApp sets iApp, and iData and IsAuto feed new rows and the save.
    ''' </summary>
    Public Property Trans As JS_clsTrans
    ''' <summary>
    ''' FixedID, LenNo and IsFront go to IM_spMove_Save together with Trans.IsAuto.
    ''' </summary>
    Public Property Code As AP.AD_clsTransCode = New AP.AD_clsTransCode
    ''' <summary>
    ''' Replaced by a new table on each ListLoad; it has no columns until then, so ListAdd and
    ''' ListCopy need a prior ListLoad.
    ''' </summary>
    Public Property ListData As DataTable
    Public Property ListBind As BindingSource
    ''' <summary>
    ''' Replaced on ItemLoad; the Item*_Get methods merge further rows into it rather than replacing
    ''' it.
    ''' </summary>
    Public Property ItemData As DataTable
    Public Property ItemBind As BindingSource
    ''' <summary>
    ''' Creates empty tables and binding sources so ListCount, ListPosition and the Bind methods
    ''' work before anything is loaded.
    ''' </summary>
    Public Sub New()
        ItemBind = New BindingSource
        ListData = New DataTable
        ListBind = New BindingSource
        ItemData = New DataTable
        ItemBind = New BindingSource
    End Sub
#Region "List of Data"
    ''' <summary>
    ''' With IsTemp False, the result replaces the whole list and ListBind is repointed at it. With
    ''' IsTemp True, only the first matching row is used: it is handed to JS_Data.JS_UpdateRow with
    ''' the current header row and the key name MRowID, and the rest of ListData and the position
    ''' stay as they are.
    ''' </summary>
    Private Sub ListQuery(ByVal _Where As String, ByVal IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spMove_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            ' _Where is passed as text to the procedure, which applies it to the voucher search.
            .SqlParaAdd("@Where", _Where)
            If IsTemp Then
                Dim tbl As New DataTable
                tbl = .ReturnDataTable
                ' A missing or empty result leaves the current row untouched.
                If tbl IsNot Nothing AndAlso tbl.Rows.Count > 0 Then
                    JS_Data.JS_UpdateRow(tbl.Rows(0), ListPosition, "MRowID")
                End If
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Public Sub ListLoad(ByVal _Where As String)
        ListQuery(_Where, False)
    End Sub
    ''' <summary>
    ''' Reloads only the current voucher from the server by its MRowID. Single quotes are doubled to
    ''' fit the quoted literal: MRowID A'1 becomes WHERE (G.MRowID='A''1').
    ''' </summary>
    Public Sub ListEdit()
        Dim r As DataRow
        r = ListPosition()
        Dim _where As String = " WHERE (G.MRowID='" & Replace(r("MRowID").ToString(), "'", "''") & "')"
        ListQuery(_where, True)
    End Sub
    ''' <summary>
    ''' Appends a blank header and makes it current. Ids and texts start empty, both dates are the
    ''' current date, both branches are the login branch, counters and flags are 0, and MRowID stays
    ''' empty until ListSave returns one.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim R As DataRow
        R = ListData.NewRow()
       
        With R

            .Item("MRowID") = ""
            .Item("DocumentID") = ""
            .Item("DocumentDate") = JS_CurrentDate
            .Item("EntryTime") = JS_CurrentDate
            .Item("Memo1") = ""
            .Item("Memo2") = ""
            .Item("ObjectID") = ""
            .Item("ObjectID2") = ""
            .Item("BranchID") = JS_BranchID
            .Item("BranchID2") = JS_BranchID
            .Item("TransID") = Trans.TransID
            .Item("IEModeID") = ""
            .Item("StageID") = ""
            .Item("OffAcctID") = ""
            .Item("ProjID") = ""
            .Item("JobID") = ""
            .Item("CostID") = ""
            .Item("SysID") = ""
            .Item("DevTruckID") = ""
            .Item("DevShipper") = ""
            .Item("DevReceiver") = ""
            .Item("DevDriver") = ""
            .Item("DevAddr") = ""
            .Item("DevTel") = ""
            .Item("DevMobile") = ""
            .Item("iOffset") = 0
            .Item("iSource") = 0
            .Item("iData") = Trans.iData
            ' 1 when the transaction is of the IsApp kind, otherwise 3.
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("ProcPer") = 0
            .Item("Inherited") = 0
            .Item("iClosed") = 0
            .Item("CreatorID") = JS_LoginID

        End With
        ListData.Rows.Add(R)

        ' Makes the new row current, so later calls through ListPosition, such as ListSave, act on
        ' it.
        ListBind.MoveLast()

        ' Shows the defaults just written straight to the row in the bound controls.
        BindRead()
        Return R
    End Function
    ''' <summary>
    ''' Starts a new voucher from the current one. Party, second branch, stage, accounts, project,
    ''' delivery details and the iOffset, iSource and iData flags are copied. Keys, SysID and the
    ''' progress and closed flags are reset, the date becomes the current date, BranchID becomes the
    ''' login branch, and EntryTime is not set, so it keeps the column default.
    ''' </summary>
    Public Function ListCopy() As DataRow
        ' Read before the new row is added and made current; after MoveLast, ListPosition would
        ' return the copy itself.
        Dim rSource As DataRow = ListPosition()

        Dim R As DataRow
        R = ListData.NewRow()
        'insert current branch

        With R

            .Item("MRowID") = ""
            .Item("DocumentID") = ""
            .Item("DocumentDate") = JS_CurrentDate
            .Item("Memo1") = rSource("Memo1")
            .Item("Memo2") = rSource("Memo2")
            .Item("ObjectID") = rSource("ObjectID")
            .Item("ObjectID2") = rSource("ObjectID2")
            .Item("BranchID") = JS_BranchID
            .Item("BranchID2") = rSource("BranchID2")
            .Item("TransID") = Trans.TransID
            .Item("IEModeID") = rSource("IEModeID")
            .Item("StageID") = rSource("StageID")
            .Item("OffAcctID") = rSource("OffAcctID")
            .Item("ProjID") = rSource("ProjID")
            .Item("JobID") = rSource("JobID")
            .Item("CostID") = rSource("CostID")
            .Item("SysID") = ""
            .Item("DevTruckID") = rSource("DevTruckID")
            .Item("DevShipper") = rSource("DevShipper")
            .Item("DevReceiver") = rSource("DevReceiver")
            .Item("DevDriver") = rSource("DevDriver")
            .Item("DevAddr") = rSource("DevAddr")
            .Item("DevTel") = rSource("DevTel")
            .Item("DevMobile") = rSource("DevMobile")
            .Item("iOffset") = rSource("iOffset")
            .Item("iSource") = rSource("iSource")
            .Item("iData") = rSource("iData")
            .Item("ProcPer") = 0
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("Inherited") = 0
            .Item("iClosed") = 0
            .Item("CreatorID") = JS_LoginID

        End With
        ListData.Rows.Add(R)

        ListBind.MoveLast()

        BindRead()
        Return R
    End Function
    ''' <summary>
    ''' Deletes the server record of the current voucher by MRowID and returns ExecNonQuery's
    ''' result. ListData is not touched, so the local row stays until the caller removes it or
    ''' reloads.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim R As DataRow
        R = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spMove_Del"

            .SqlParaClear()
            .SqlParaAdd("@MRowID", R("MRowID"))

            Return .ExecNonQuery()
        End With
    End Function
    Public Function ListSave() As Boolean
        Dim R As DataRow
        R = ListPosition()

        Dim tbl As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spMove_Save"

            .SqlParaClear()
            .SqlParaAdd("@MRowID", R("MRowID"))
            .SqlParaAdd("@DocumentID", R("DocumentID"))
            .SqlParaAdd("@DocumentDate", R("DocumentDate"))
            .SqlParaAdd("@Memo1", R("Memo1"))
            .SqlParaAdd("@Memo2", R("Memo2"))
            .SqlParaAdd("@ObjectID", R("ObjectID"))
            .SqlParaAdd("@ObjectID2", R("ObjectID2"))
            .SqlParaAdd("@BranchID", R("BranchID"))
            .SqlParaAdd("@BranchID2", R("BranchID2"))
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@IEModeID", R("IEModeID"))
            .SqlParaAdd("@StageID", R("StageID"))
            .SqlParaAdd("@OffAcctID", R("OffAcctID"))
            .SqlParaAdd("@ProjID", R("ProjID"))
            .SqlParaAdd("@JobID", R("JobID"))
            .SqlParaAdd("@CostID", R("CostID"))
            .SqlParaAdd("@DebtID", "")
            .SqlParaAdd("@SysID", R("SysID"))
            .SqlParaAdd("@iOffset", R("iOffset"))
            .SqlParaAdd("@iSource", R("iSource"))
            .SqlParaAdd("@iData", R("iData"))
            .SqlParaAdd("@iApp", R("iApp"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@FixedID", Code.FixedID) : .SqlParaAdd("@LenNo", Code.LenNo) : .SqlParaAdd("@IsFront", Code.IsFront) : .SqlParaAdd("@IsAutoID", Trans.IsAuto)

            tbl = .ReturnDataTable
        End With

        ' The first result row carries the key and the outcome. For example, a new row with MRowID
        ' "" that comes back with MRowID X and IsReturn 1 gets X written in and returns True; no
        ' result row returns False and leaves the row as it was.
        If tbl.Rows.Count > 0 Then
            R("MRowID") = tbl.Rows(0)("MRowID")
            BindRead()
            Return tbl.Rows(0)("IsReturn")
        End If
        Return False
    End Function
    ''' <summary>
    ''' Only when iSave is 2 does this query GA_tblEntry for the current DocumentID; it returns True
    ''' if any row matches. Any other iSave returns False without a query.
    ''' </summary>
    Public Function ListExists() As Boolean
        If iSave <> 2 Then Return False

        Dim R As DataRow
        R = ListPosition()

        Dim tbl As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT DocumentID FROM GA_tblEntry WHERE (DocumentID=@DocumentID)"
            .SqlParaClear()
            .SqlParaAdd("@DocumentID", R("DocumentID"))

            tbl = .ReturnDataTable
        End With

        If tbl.Rows.Count > 0 Then Return True
        Return False

    End Function
    ''' <summary>
    ''' With nothing in ListBind, this returns a new detached row that is never added to ListData,
    ''' so values written to it are not kept. When the current row is deleted or detached,
    ''' AcceptChanges purges deleted rows and the method asks again. That call also marks every
    ''' pending change in ListData as unchanged.
    ''' </summary>
    Public Function ListPosition() As DataRow
        If ListBind.Count <= 0 Then
            Return ListData.NewRow()

        End If
        Dim myR As DataRow
        myR = CType(ListBind.Current, DataRowView).Row
        If myR.RowState = DataRowState.Deleted OrElse myR.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            myR = ListPosition()
        End If
        Return myR
    End Function
    ''' <summary>
    ''' Commits the pending edit, then makes every bound control re-read its value from the row;
    ''' needed after code writes to the row directly.
    ''' </summary>
    Public Sub BindRead()
        ListBind.EndEdit()
        For Each b As Binding In ListBind.CurrencyManager.Bindings
            b.ReadValue()
        Next
    End Sub
    ''' <summary>
    ''' The reverse of BindRead: each bound control's value is written into the row.
    ''' </summary>
    Public Sub BindWrite()
        ListBind.EndEdit()
        For Each b As Binding In ListBind.CurrencyManager.Bindings
            b.WriteValue()
        Next
    End Sub
    ''' <summary>
    ''' 0 when ListBind is Nothing; otherwise the count of visible rows.
    ''' </summary>
    Public Function ListCount() As Integer
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function
    ''' <summary>
    ''' Opens a modal print form chosen by TransID and gives it the current MRowID, DocumentID and
    ''' SessionID. Any TransID other than the four listed prints nothing.
    ''' </summary>
    Public Sub ListPrint()
        Dim r As DataRow = ListPosition()

        ' Under Option Compare Text, Select Case matches without regard to case, so "me" also
        ' opens the ME form.
        Select Case Trans.TransID
            Case "ME"
                Dim f As New MM_prtVoucherME
                With f
                    .ParaFR.MenuID = Trans.TransID
                    .ParaFR.MRowID = r("MRowID")
                    .ParaFR.EntryID = r("DocumentID")
                    .ParaFR.SessionID = SessionID
                    .ShowDialog()
                End With
            Case "MI"
                Dim f As New MM_prtVoucherMI
                With f
                    .ParaFR.MenuID = Trans.TransID
                    .ParaFR.MRowID = r("MRowID")
                    .ParaFR.EntryID = r("DocumentID")
                    .ParaFR.SessionID = SessionID
                    .ShowDialog()
                End With
            Case "OE"
                Dim f As New OM_prtVoucherOE
                With f
                    .ParaFR.MenuID = Trans.TransID
                    .ParaFR.MRowID = r("MRowID")
                    .ParaFR.EntryID = r("DocumentID")
                    .ParaFR.SessionID = SessionID
                    .ShowDialog()
                End With
            Case "OI"
                Dim f As New OM_prtVoucherOI
                With f
                    .ParaFR.MenuID = Trans.TransID
                    .ParaFR.MRowID = r("MRowID")
                    .ParaFR.EntryID = r("DocumentID")
                    .ParaFR.SessionID = SessionID
                    .ShowDialog()
                End With
        End Select
    End Sub

    ''' <summary>
    ''' Fills the current header from the order that MM_clsOrder.ListGet returns for _MOID; Nothing
    ''' leaves the header unchanged. iSource is set to 1, and the memos are filled only where empty.
    ''' </summary>
    Public Sub InfoMO_Get(ByVal _MOID As String)

        Dim mO As New MM_clsOrder
        Dim rMO As DataRow = mO.ListGet(_MOID)
        If rMO Is Nothing Then Exit Sub

        Dim R As DataRow
        R = ListPosition()
        With R

            .Item("ObjectID") = rMO("ObjectID")
            .Item("StageID") = rMO("StageID")
            .Item("DevShipper") = rMO("DevShipper")
            .Item("DevReceiver") = rMO("DevReceiver")
            .Item("DevDriver") = rMO("DevDriver")
            .Item("DevAddr") = rMO("DevAddr")
            .Item("DevTel") = rMO("DevTel")
            .Item("DevMobile") = rMO("DevMobile")
            .Item("iSource") = 1

            ' Equals("") is only true for the String "", so a DBNull memo is not replaced.
            If .Item("Memo1").Equals("") Then .Item("Memo1") = rMO("Memo1")
            If .Item("Memo2").Equals("") Then .Item("Memo2") = rMO("Memo2")

        End With
        BindRead()

    End Sub
    ''' <summary>
    ''' Same header fill as InfoMO_Get, taken from the request; an empty result changes nothing, nor does an empty stage.
    ''' </summary>
    Public Sub InfoIS_Get(ByVal _ISID As String, ByVal _MOID As String)
        Dim R As DataRow
        Dim tbl As DataTable = New DataTable

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spRequire_Get"
            .SqlParaClear()
            .SqlParaAdd("@TransIV", Trans.TransID)
            .SqlParaAdd("@ISRID", _ISID)
            .SqlParaAdd("@OrderID", _MOID)

            tbl = .ReturnDataTable
        End With

        If tbl.Rows.Count <= 0 Then Exit Sub
        R = tbl.Rows(0)
        ' Writes go straight into the current header row; BindRead afterwards shows them.
        With ListPosition()

            .Item("ObjectID") = R("ObjectID")
            If Not R("StageID").Equals("") Then .Item("StageID") = R("StageID")
            .Item("DevShipper") = R("DevShipper")
            .Item("DevReceiver") = R("DevReceiver")
            .Item("DevDriver") = R("DevDriver")
            .Item("DevAddr") = R("DevAddr")
            .Item("DevTel") = R("DevTel")
            .Item("DevMobile") = R("DevMobile")
            .Item("iSource") = 1

            If .Item("Memo1").Equals("") Then .Item("Memo1") = R("Memo1")
            If .Item("Memo2").Equals("") Then .Item("Memo2") = R("Memo2")

        End With
        BindRead()

    End Sub
    ''' <summary>
    ''' Asks MM_spMaterialME_Over for lines of this session and voucher that exceed the order's
    ''' norms. Any returned row is shown in a modal AP_frmShowData grid ("OverME") with the message
    ''' below, and the method returns True; no rows returns False.
    ''' </summary>
    Public Function IsOverME() As Boolean
        Dim r As DataRow = ListPosition()
        Dim tbl As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMaterialME_Over"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@MRowID", r("MRowID"))

            tbl = .ReturnDataTable
        End With
        If tbl.Rows.Count > 0 Then
            With New AP_frmShowData
                .GridID = "OverME"
                .Msg = "Một số mã nguyên phụ liệu đã xuất quá số lượng định mức trong Lệnh SX/GC. Anh/Chị vui lòng kiểm tra lại."
                .Data = tbl
                .ShowDialog()
            End With
            Return True
        End If

        Return False

    End Function
    Public Function IsOverMI() As Boolean
        Dim r As DataRow = ListPosition()
        Dim tbl As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMaterialMI_Over"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@MRowID", r("MRowID"))

            tbl = .ReturnDataTable
        End With

        If tbl.Rows.Count > 0 Then
            With New AP_frmShowData
                .GridID = "OverMI"
                .Msg = "Một số nguyên liệu không còn đủ số dư để nhập lại. Anh/Chị vui lòng kiểm tra lại."
                .Data = tbl
                .ShowDialog()
            End With
            Return True
        End If

        Return False

    End Function
#End Region
#Region "Item of List"
    Public Sub ItemLoad(ByVal IsTemp As Boolean)
        Dim r As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spMoveItem_Load"
            .SqlParaClear()
            If IsTemp Then
                .SqlParaAdd("@MRowID", SessionID)
            Else
                .SqlParaAdd("@MRowID", r("MRowID"))
            End If
            .SqlParaAdd("@IsTemp", IsTemp)
            ItemData = .ReturnDataTable
        End With

        ItemBind.DataSource = ItemData

    End Sub

    ''' <summary>
    ''' Numbers the live lines and sends the whole table to IM_spMoveItem_Save1.
    ''' </summary>
    Public Function ItemSave() As Boolean
        Dim i As Integer

        ' iRow follows the table index, so deleted rows leave gaps: rows [unchanged, deleted,
        ' modified] get iRow 1, none, 3. Deleted rows are skipped because their fields cannot be
        ' written.
        For i = 0 To ItemData.Rows.Count - 1
            If ItemData.Rows(i).RowState = DataRowState.Deleted Then
                Continue For
            ElseIf ItemData.Rows(i).RowState = DataRowState.Unchanged Then
                ' SetAdded is only allowed on Unchanged rows. Turning them into inserts makes
                ' TableSave send every live line, not just edited ones; Modified and Added rows
                ' keep their state.
                ItemData.Rows(i).SetAdded()
            End If
            ItemData.Rows(i)("iRow") = i + 1
            ItemData.Rows(i).EndEdit()
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spMoveItem_Save1"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Each parameter after @SessionID names an ItemData column as its source, with type
            ' and size, so every one of these columns must exist in ItemData.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 15, "RowID")
            .SqlParaAdd("@SOMRowID", SqlDbType.VarChar, 15, "SOMRowID")
            .SqlParaAdd("@MPMRowID", SqlDbType.VarChar, 15, "MPMRowID")
            .SqlParaAdd("@MOMRowID", SqlDbType.VarChar, 15, "MOMRowID")
            .SqlParaAdd("@IXMRowID", SqlDbType.VarChar, 15, "IXMRowID")
            .SqlParaAdd("@IRSRowID", SqlDbType.VarChar, 15, "IRSRowID")
            .SqlParaAdd("@SODRowID", SqlDbType.VarChar, 15, "SODRowID")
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
            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")
            .SqlParaAdd("@ViewF3ID", SqlDbType.VarChar, 15, "ViewF3ID")

            .SqlParaAdd("@iRow", SqlDbType.Int, 8, "iRow")

            Return .TableSave(ItemData)
        End With
    End Function

    ''' <summary>
    ''' Merges the session's lines from MM_spMaterialME_CMO into ItemData. preserveChanges True
    ''' keeps local edits, and MissingSchemaAction.Ignore drops result columns that ItemData lacks.
    ''' </summary>
    Public Function ItemCM_Get() As DataRow
        Dim r As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure

            .SqlParaClear()
            .SqlText = "MM_spMaterialME_CMO"
            .SqlParaAdd("@SessionID", SessionID)

            Dim tb As DataTable = .ReturnDataTable

            ItemData.Merge(tb, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData

            ' Nulls in the merged lines go through JS_Data.JS_FixNull before the grid works with
            ' them.
            JS_Data.JS_FixNull(ItemData)
            ' The procedure's last line gives the order and request numbers (columns ItemData lacks); Nothing when there are no lines.
            If tb.Rows.Count > 0 Then Return tb.Rows(tb.Rows.Count - 1)
        End With
        Return Nothing
    End Function

    Public Function ItemMO_Get() As DataRow
        Dim r As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            ' Contains uses ordinary case-sensitive equality, unlike Select Case under Option
            ' Compare Text, so only "ME" and "OE" in upper case use the issue procedure; any other
            ' TransID uses MM_spMaterialMI_GMO.
            If ({"ME", "OE"}.Contains(Trans.TransID)) Then .SqlText = "MM_spMaterialME_GMO" Else .SqlText = "MM_spMaterialMI_GMO"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransIV", Trans.TransID)
            .SqlParaAdd("@MRowID", r("MRowID"))
            .SqlParaAdd("@IsLoad", 1)
            Dim tb As DataTable = .ReturnDataTable

            ItemData.Merge(tb, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData

            JS_Data.JS_FixNull(ItemData)
            ' The procedure's last line gives the order and request numbers (MOID, RSID: columns ItemData lacks); Nothing when there are no lines.
            If tb.Rows.Count > 0 Then Return tb.Rows(tb.Rows.Count - 1)
        End With
        Return Nothing
    End Function
    ''' <summary>
    ''' Like ItemMO_Get, but always uses MM_spMaterialME_GIS whatever the TransID. Nulls are fixed
    ''' only after the last row is taken.
    ''' </summary>
    Public Function ItemIS_Get() As DataRow
        Dim MOID As DataRow = Nothing

        Dim r As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMaterialME_GIS"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransIV", Trans.TransID)
            .SqlParaAdd("@MRowID", r("MRowID"))
            .SqlParaAdd("@IsLoad", 1)
            Dim tb As DataTable = .ReturnDataTable

            ItemData.Merge(tb, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData

            ' Returns the procedure's last line (its MOID and RSID: columns ItemData lacks), or Nothing when there are no lines.
            If tb.Rows.Count > 0 Then MOID = tb.Rows(tb.Rows.Count - 1)
        End With
        JS_Data.JS_FixNull(ItemData)
        Return MOID
    End Function
    ''' <summary>
    ''' Same shape as ItemIS_Get, using MM_spMaterialMI_GIR.
    ''' </summary>
    Public Function ItemIR_Get() As DataRow
        Dim MOID As DataRow = Nothing

        Dim r As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMaterialMI_GIR"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransIV", Trans.TransID)
            .SqlParaAdd("@MRowID", r("MRowID"))
            .SqlParaAdd("@IsLoad", 1)
            Dim tb As DataTable = .ReturnDataTable

            ItemData.Merge(tb, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData

            If tb.Rows.Count > 0 Then MOID = tb.Rows(tb.Rows.Count - 1)
        End With
        JS_Data.JS_FixNull(ItemData)
        Return MOID
    End Function
    ''' <summary>
    ''' Issue variant of the scan-session pull.
    ''' </summary>
    Public Function ItemESS_Get() As DataRow
        Return ItemSS_Get("MM_spMaterialME_GSS")
    End Function
    ''' <summary>
    ''' Receipt variant of the scan-session pull.
    ''' </summary>
    Public Function ItemISS_Get() As DataRow
        Return ItemSS_Get("MM_spMaterialMI_GSS")
    End Function
    ''' <summary>
    ''' Lines of the scan session (SessionID of the scan dialog) merged into ItemData; returns the last line, or Nothing.
    ''' </summary>
    Private Function ItemSS_Get(ByVal _SqlText As String) As DataRow
        ' Unlike the other pulls, this sends no @MRowID or @IsLoad; the lines are found by session
        ' and TransIV only.
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = _SqlText
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransIV", Trans.TransID)
            Dim tb As DataTable = .ReturnDataTable
            ItemData.Merge(tb, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
            JS_Data.JS_FixNull(ItemData)
            If tb.Rows.Count > 0 Then Return tb.Rows(tb.Rows.Count - 1)
        End With
        Return Nothing
    End Function
    ''' <summary>
    ''' Leftover material of the orders picked in MM_frmMaterialCLR (same SessionID) into ItemData.
    ''' </summary>
    Public Sub ItemCLR_Get()
        Dim r As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            ' Chooses the procedure by the same case-sensitive rule as ItemMO_Get; the result is
            ' merged and nulls are fixed, and nothing is returned.
            If ({"ME", "OE"}.Contains(Trans.TransID)) Then .SqlText = "MM_spMaterialME_CLR" Else .SqlText = "MM_spMaterialMI_CLR"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransIV", Trans.TransID)
            .SqlParaAdd("@MRowID", r("MRowID"))
            .SqlParaAdd("@IsLoad", 1)
            Dim tb As DataTable = .ReturnDataTable
            ItemData.Merge(tb, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
        JS_Data.JS_FixNull(ItemData)
    End Sub
    ''' <summary>
    ''' Merges lines from MM_spMaterialME_GMF for the current voucher and session into ItemData,
    ''' whatever the TransID, and returns nothing.
    ''' </summary>
    Public Sub ItemMF_Get()
        Dim r As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMaterialME_GMF"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransIV", Trans.TransID)
            .SqlParaAdd("@MRowID", r("MRowID"))
            .SqlParaAdd("@IsLoad", 1)
            Dim tb As DataTable = .ReturnDataTable

            ItemData.Merge(tb, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData

            JS_Data.JS_FixNull(ItemData)
        End With
    End Sub

#End Region
    ''' <summary>
    ''' Gets validation errors for the session, transaction, header branch and date from AP_DataErr,
    ''' and marks each one on the ItemData row with the same RowID. It returns True when ItemData
    ''' has errors afterwards.
    ''' </summary>
    Public Function ItemErrors() As Boolean

        Dim rList As DataRow = ListPosition()
        Dim tbErr As DataTable
        ' CDate requires DocumentDate on the current header to hold a date.
        tbErr = AP_DataErr(SessionID, Trans.TransID, rList.Item("BranchID"), CDate(rList.Item("DocumentDate")))
        If tbErr.Rows.Count <= 0 Then Return False

        ' Error rows whose RowID is not in ItemData are skipped, and marks from an earlier call
        ' are not cleared here, so they also count toward the result.
        Dim cur As Integer = -1
        For Each r As DataRow In tbErr.Rows
            cur = JS_Data.JS_FindInTable(ItemData, "RowID", r("RowID"))
            If cur < 0 Then
                'Khong lam gi
            Else
                ' ColID names the column to mark; the text appears on that cell in the grid.
                ItemData.Rows(cur).SetColumnError(r("ColID"), r("ErrorText"))
                ' HasErrors is already true after SetColumnError, so every matched row also gets
                ' this row-level message.
                If ItemData.Rows(cur).HasErrors = True Then ItemData.Rows(cur).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End If
        Next
        If ItemData.HasErrors Then Return True
        Return False

    End Function
End Class
