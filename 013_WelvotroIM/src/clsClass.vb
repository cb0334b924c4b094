' Option Compare Text makes string comparisons in this file case-insensitive. IM_clsEvaluteCalc
' works from the values in its properties and stores results on itself. ItemCalc fills ItemData
' and binds it to ItemBind. SetAutoID prepares Code, which ListSave then sends with the header
' record. ItemSave pushes the ItemData rows to a table keyed by SessionID, and ItemErrors reads
' errors for that same SessionID back onto the rows. IM_clsConfirmGet is separate: it only loads
' the rows for a transaction, branch and store into its own ItemData.
Option Compare Text

Imports Welvotro.AP
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class IM_clsEvaluteCalc
    Property SessionID As String
    Property DocumentDate As Date
    Property Memo1 As String
    Property Memo2 As String
    Property StoreID As String
    Property ObjectID As String
    Property BranchID As String
    Property IEModeID As String
    Property IsOnlyEV As Boolean
    Property iData As Byte

    Property Code As AD_clsTransCode = New AD_clsTransCode
    Property ItemData As DataTable = New DataTable
    Property ItemBind As BindingSource = New BindingSource

    Public Sub ItemCalc()
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spEvaluteCalc_EV"
            .SqlParaClear()
            .SqlParaAdd("@BranchID", BranchID)
            .SqlParaAdd("@StoreID", StoreID)
            .SqlParaAdd("@Date2", DocumentDate)
            .SqlParaAdd("@iData", iData)
            .SqlParaAdd("@IsOnlyEV", IsOnlyEV)
            .SqlParaAdd("@OutputName", JS_OutputName)
            ' ItemData is replaced by a new table, so edits made to the previous rows are lost.
            ' ItemBind must be pointed at the new table, or bound controls keep showing the old
            ' rows.
            ItemData = .ReturnDataTable

            ItemBind.DataSource = ItemData
        End With

    End Sub

    Public Sub SetAutoID()
        ' A fresh AD_clsTransCode is built on each call, so no values carry over from an earlier
        ' call; the bank account is left blank.
        Code = New AD_clsTransCode
        With Code
            .TransID = "IE"
            .EntryDate = DocumentDate
            .DataID = iData
            .BranchID = BranchID
            .BankAcnoID = ""
            .ObjectID = ObjectID
            ' ListSave sends Code's FixedID, LenNo and IsFront. Call this again after changing the
            ' date, branch, iData or ObjectID so those values match.
            .GetFixedID()
        End With

    End Sub

    ''' <summary>
    ''' Saves the header with blank MRowID and DocumentID, IsAutoID 1 and DocumentDate also used as
    ''' EntryTime. Returns the first result row, or Nothing when the procedure returns no table or
    ''' no rows, so callers must check for Nothing.
    ''' </summary>
    Public Function ListSave() As DataRow
        Dim nRet As DataTable = New DataTable
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spInside_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", "")
            .SqlParaAdd("@DocumentID", "")
            .SqlParaAdd("@DocumentDate", DocumentDate)
            .SqlParaAdd("@EntryTime", DocumentDate)
            .SqlParaAdd("@Memo1", Memo1)
            .SqlParaAdd("@Memo2", Memo2)
            .SqlParaAdd("@ObjectID", ObjectID)

            .SqlParaAdd("@BranchID", BranchID)
            .SqlParaAdd("@TransID", "IE")
            .SqlParaAdd("@IEModeID", IEModeID)
            .SqlParaAdd("@StageID", "")
            .SqlParaAdd("@DebtID", "")
            .SqlParaAdd("@SysID", "IEV")
            .SqlParaAdd("@iData", iData)
            .SqlParaAdd("@iApp", 3)

            .SqlParaAdd("@CreatorID", Libs.JS_Common.JS_LoginID)

            .SqlParaAdd("@iSave", 2)

            .SqlParaAdd("@FixedID", Code.FixedID)
            .SqlParaAdd("@LenNo", Code.LenNo)
            .SqlParaAdd("@IsFront", Code.IsFront)
            .SqlParaAdd("@IsAutoID", 1)
            .SqlParaAdd("@SessionID", SessionID)
            nRet = .ReturnDataTable()
        End With

        If nRet IsNot Nothing AndAlso nRet.Rows.Count > 0 Then
            Return nRet.Rows(0)
        End If
        Return Nothing
    End Function

    Public Function ItemSave() As Boolean
        ' Every unchanged row is marked Added so TableSave treats it as a new row. Deleted rows
        ' are skipped because SetAdded only accepts Unchanged rows, and modified rows keep their
        ' state.
        For Each nRow As DataRow In ItemData.Rows
            If nRow.RowState = DataRowState.Deleted Then Continue For
            If nRow.RowState = DataRowState.Unchanged Then nRow.SetAdded()
            nRow.EndEdit()
        Next

        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spInsideTmp_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Parameters given a type, size and column name take their value from that column of
            ' each row. Parameters given plain values, such as the zero quantities, are the same
            ' for every row.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@MRowID", "")
            .SqlParaAdd("@SOMRowID", SqlDbType.VarChar, 20, "SOMRowID")
            .SqlParaAdd("@MPMRowID", SqlDbType.VarChar, 20, "MPMRowID")
            .SqlParaAdd("@MOMRowID", SqlDbType.VarChar, 20, "MOMRowID")
            .SqlParaAdd("@EOMRowID", "")
            .SqlParaAdd("@IRSRowID", "")
            .SqlParaAdd("@SODRowID", SqlDbType.VarChar, 20, "SODRowID")
            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
            .SqlParaAdd("@ColorID", SqlDbType.VarChar, 25, "ColorID")
            .SqlParaAdd("@SizeID", SqlDbType.VarChar, 25, "SizeID")
            .SqlParaAdd("@AbcID", SqlDbType.VarChar, 25, "AbcID")
            .SqlParaAdd("@LotID", SqlDbType.VarChar, 25, "LotID")
            .SqlParaAdd("@QtyUM1", 0)
            .SqlParaAdd("@QtyUM2", 0)
            .SqlParaAdd("@QtyUM3", 0)
            .SqlParaAdd("@CostAmt", SqlDbType.Decimal, 18, "CostAmt")
            .SqlParaAdd("@StoreID", SqlDbType.VarChar, 10, "StoreID")
            .SqlParaAdd("@LocalID", SqlDbType.VarChar, 20, "LocalID")
            .SqlParaAdd("@IvmAcctID", SqlDbType.VarChar, 20, "IvmAcctID")
            .SqlParaAdd("@OffAcctID", SqlDbType.VarChar, 20, "OffAcctID")
            .SqlParaAdd("@ProjID", SqlDbType.VarChar, 20, "ProjID")
            .SqlParaAdd("@JobID", SqlDbType.VarChar, 20, "JobID")
            .SqlParaAdd("@CostID", SqlDbType.VarChar, 20, "CostID")
            .SqlParaAdd("@MachineID", "")
            .SqlParaAdd("@SpotID", "")
            .SqlParaAdd("@IdentityID", SqlDbType.VarChar, 25, "IdentityID")
            .SqlParaAdd("@RdRowID", "")
            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")

            .SqlParaAdd("@IsFixed", 1)
            .SqlParaAdd("@IsImp", 0)    '0: Nhap luoi, 1: Nhap excel
            .SqlParaAdd("@IsScale", 0)  '0: Nhap luoi, 1: Nhập ở bảng cân kỹ thuật

            .SqlParaAdd("@ViewF3ID", SqlDbType.VarChar, 20, "ViewF3ID")
            .SqlParaAdd("@iRow", 1)
            ' Returns TableSave's result for the whole ItemData table.
            Return .TableSave(ItemData)
        End With

    End Function

    ''' <summary>
    ''' Fetches the server's error list for this session and marks the matching ItemData cells.
    ''' Returns False at once when the list is empty.
    ''' </summary>
    Public Function ItemErrors() As Boolean
        Dim nRet As DataTable
        nRet = AP_DataErr(SessionID, "IE", BranchID,
                          DocumentDate, "IEV", CByte(2))
        If nRet.Rows.Count <= 0 Then Return False

        Dim nFind As Integer = -1

        For Each dRow2 As DataRow In nRet.Rows()
            ' Error rows whose iFilter is 2 are not shown on the grid.
            If dRow2.Item("iFilter") = 2 Then Continue For
            nFind = JS_FindInTable(ItemData, "RowID", dRow2("RowID"))
            ' Errors for a RowID that is not in ItemData are ignored.
            If nFind < 0 Then Continue For
            ItemData.Rows(nFind).SetColumnError(dRow2("ColID"), dRow2("ErrorText"))
            ' This is true right after SetColumnError, so the row-level message is set for every
            ' matched error.
            If ItemData.Rows(nFind).HasErrors Then
                ItemData.Rows(nFind).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End If
        Next

        ' Errors are never cleared here, so an error left from an earlier call also makes this
        ' return True.
        If ItemData.HasErrors() Then Return True

        Return False
    End Function
End Class


''' <summary>
''' Loads the rows for TransID, TransIV, BranchID and StoreID, with a blank session and IsLoad 0.
''' Each call replaces ItemData with a new table.
''' </summary>
Public Class IM_clsConfirmGet

#Region "Master"
    Property TransID As String
    Property TransIV As String
    Property BranchID As String
    Property StoreID As String
#End Region
    Property ItemData As DataTable = New DataTable

    Public Sub Item_Get()
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()
            .SqlText = "IM_spConfirmItem_Get"
            .SqlParaAdd("@SessionID", "")
            .SqlParaAdd("@TransID", TransID)
            .SqlParaAdd("@TransIV", TransIV)
            .SqlParaAdd("@BranchID", BranchID)
            .SqlParaAdd("@StoreID", StoreID)
            .SqlParaAdd("@IsLoad", 0)
            ItemData = .ReturnDataTable

        End With

    End Sub

End Class
