' Builds a material-clearing document for a manufacturing order. ItemCalc loads the order's lines
' into ItemData and binds them through ItemBind. MOID_Get copies branch, object and stage from the
' order, and SetAutoID and ListSave then use those values. ListSave writes the header and ItemSave
' writes the lines, both tagged with SessionID, and ItemErrors marks server-reported errors on the
' matching lines. Every call reuses the shared JS_SVR object, so each one clears its parameters
' before adding new ones.
Imports Welvotro.AP
Imports Welvotro.Libs

Public Class MM_clsMaterialClear
#Region "Variables Control"
    Property SessionID As String
    Property MOID As String
    Property DocumentID As String
    Property DocumentDate As Date
    Property Memo1 As String
    Property Memo2 As String
    Property ObjectID As String
    Property ObjectName As String
    Property BranchID As String
    Property IEModeID As String
    Property StageID As String
    Property iData As Byte
#End Region

#Region "Declare Variables"
    Property ItemBind As New BindingSource
    Property ItemData As New DataTable
#End Region

#Region "Methods"
    ''' <summary>
    ''' Gives the instance its own BindingSource, which ItemCalc later points at each newly loaded
    ''' table.
    ''' </summary>
    Public Sub New()
        ItemBind = New BindingSource
    End Sub

    ''' <summary>
    ''' Replaces ItemData with a new table for MOID and DocumentDate and points ItemBind at it.
    ''' Without the rebinding, bound controls would keep showing the old table, and any unsaved
    ''' edits in that table are dropped either way.
    ''' </summary>
    Public Sub ItemCalc()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMaterialClear_Get"

            .SqlParaClear()
            .SqlParaAdd("@MOID", MOID)
            .SqlParaAdd("@Date", DocumentDate)

            ItemData = .ReturnDataTable
            ItemBind.DataSource = ItemData

        End With
    End Sub
    ''' <summary>
    ''' Returns the first row from the check procedure for the same order and date, or Nothing when
    ''' the procedure returns no rows.
    ''' </summary>
    Public Function MOCheck() As DataRow
        Dim dt As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMaterialClear_Chk"

            .SqlParaClear()
            .SqlParaAdd("@MOID", MOID)
            .SqlParaAdd("@Date", DocumentDate)

            dt = .ReturnDataTable
            If dt.Rows.Count > 0 Then
                MOCheck = dt.Rows(0)
            Else
                MOCheck = Nothing
            End If
        End With
    End Function
    ''' <summary>
    ''' Copies BranchID, ObjectID, ObjectName and StageID from the order row. When no order matches
    ''' MOID, it returns early and those properties keep their old values.
    ''' </summary>
    Public Sub MOID_Get()
        Dim mo As New MM_clsOrder
        Dim o As DataRow = mo.ListGet(MOID)
        If o Is Nothing Then Return
        BranchID = o.Item("BranchID")
        ObjectID = o.Item("ObjectID")
        ObjectName = o.Item("ObjectName1")
        StageID = o.Item("StageID")
    End Sub
    ''' <summary>
    ''' Gets the next IE document number for this date, branch and object, with an empty bank
    ''' account, and stores it in DocumentID for ListSave.
    ''' </summary>
    Public Sub SetAutoID()
        Dim num As New AD_clsTransAuto
        With num
            .TransID = "IE"
            .EntryDate = DocumentDate
            .iData = iData
            .BranchID = BranchID
            .BankAcnoID = ""
            .ObjectID = ObjectID
            .GetNextID()
        End With
        DocumentID = num.NextID
    End Sub
    ''' <summary>
    ''' Saves the header as transaction type IE, matching SetAutoID and ItemErrors, with fixed
    ''' source, app and save codes. Returns IsReturn from the first result row, or False when no
    ''' rows come back.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim dt As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spInside_Save"

            .SqlParaClear()
            .SqlParaAdd("@MRowID", "")
            .SqlParaAdd("@DocumentID", DocumentID)
            .SqlParaAdd("@DocumentDate", DocumentDate)
            .SqlParaAdd("@Memo1", Memo1)
            .SqlParaAdd("@Memo2", Memo2)
            .SqlParaAdd("@ObjectID", ObjectID)
            .SqlParaAdd("@BranchID", BranchID)
            .SqlParaAdd("@TransID", "IE")
            .SqlParaAdd("@IEModeID", IEModeID)
            .SqlParaAdd("@StageID", StageID)
            .SqlParaAdd("@DebtID", "")
            .SqlParaAdd("@SysID", "MOC")
            .SqlParaAdd("@iSource", 2)
            .SqlParaAdd("@iData", iData)
            .SqlParaAdd("@iApp", 3)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", 2)
            .SqlParaAdd("@SessionID", SessionID)

            dt = .ReturnDataTable
        End With

        If dt.Rows.Count > 0 Then
            Return dt.Rows(0).Item("IsReturn")
        End If

        Return False
    End Function
    ''' <summary>
    ''' Turns unchanged lines into added ones, so lines loaded by ItemCalc and never edited are
    ''' still sent. Modified and added lines keep their state.
    ''' </summary>
    Public Function ItemSave() As Boolean
        For i As Integer = 0 To ItemData.Rows.Count - 1
            ' SetAdded is valid only on unchanged rows, so deleted ones are skipped first.
            If ItemData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If ItemData.Rows(i).RowState = DataRowState.Unchanged Then ItemData.Rows(i).SetAdded()
            ItemData.Rows(i).EndEdit()
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spInsideItem_Save1"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 15, "RowID")
            .SqlParaAdd("@SOMRowID", SqlDbType.VarChar, 15, "SOMRowID")
            .SqlParaAdd("@MPMRowID", SqlDbType.VarChar, 15, "MPMRowID")
            .SqlParaAdd("@MOMRowID", SqlDbType.VarChar, 15, "MOMRowID")
            .SqlParaAdd("@EOMRowID", "")
            .SqlParaAdd("@IRSRowID", "")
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
            .SqlParaAdd("@StoreID", SqlDbType.VarChar, 10, "StoreID")
            .SqlParaAdd("@LocalID", SqlDbType.VarChar, 10, "LocalID")
            .SqlParaAdd("@IvmAcctID", SqlDbType.VarChar, 20, "IvmAcctID")
            .SqlParaAdd("@OffAcctID", SqlDbType.VarChar, 20, "OffAcctID")
            .SqlParaAdd("@ProjID", SqlDbType.VarChar, 20, "ProjID")
            .SqlParaAdd("@JobID", SqlDbType.VarChar, 20, "JobID")
            .SqlParaAdd("@CostID", SqlDbType.VarChar, 20, "CostID")
            .SqlParaAdd("@MachineID", "")
            .SqlParaAdd("@SpotID", "")
            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")
            .SqlParaAdd("@IsFixed", SqlDbType.Bit, 2, "IsFixed")
            .SqlParaAdd("@IsImp", 0)
            .SqlParaAdd("@ViewF3ID", SqlDbType.VarChar, 15, "ViewF3ID")
            .SqlParaAdd("@iRow", 1)

            Return .TableSave(ItemData)
        End With
    End Function
    ''' <summary>
    ''' Looks up errors for this session, IE type, branch and date. It finds each line by RowID and
    ''' sets the error on the named column plus a row message, skipping RowIDs that match no line.
    ''' Returns False at once for an empty list, otherwise whether ItemData has any errors.
    ''' </summary>
    Public Function ItemErrors() As Boolean
        Dim ls As DataTable = AP.Func.AP_DataErr(SessionID, "IE", BranchID, DocumentDate)
        If ls.Rows.Count <= 0 Then
            Return False
        Else
            Dim i As Integer = -1
            For Each rs As DataRow In ls.Rows
                i = JS_Data.JS_FindInTable(ItemData, "RowID", rs.Item("RowID"))
                If i < 0 Then Continue For
                ItemData.Rows(i).SetColumnError(rs.Item("ColID"), rs.Item("ErrorText"))

                If ItemData.Rows(i).HasErrors Then
                    ItemData.Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End If
            Next

            Return ItemData.HasErrors
        End If

    End Function
#End Region
    
End Class
