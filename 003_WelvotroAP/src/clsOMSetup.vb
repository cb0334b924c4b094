''' <summary>
''' Two classes use the shared JS_SVR object to move setup and default data between the database and
''' either properties or a DataTable. OM_clsSetup reads the first row of OM_tblSetup into its
''' properties and writes them back through OM_spSetup_Save. OM_clsDefault calls OM_spDefault_Load
''' in two ways: with an empty user ID it keeps the whole result in ListData, and with the logged-in
''' user's ID it copies the first row into its properties. ListSave sends ListData back through
''' OM_spDefault_Save, and ListDel empties OM_tblDefault.
''' </summary>
Public Class OM_clsSetup
    Public Property ItemID As String
    Public Property NoneVatAcctID As String
    Public Property IsLossOE As Boolean
    Public Property IsLossOF As Boolean
    Public Property IsScrapOF As Boolean
    Public Property iEarlyOVF As Byte
    Public Property IsMonOVF As Boolean
    ''' <summary>Overrun allowed on OO/OR lines, in percent; negative turns the check off.</summary>
    Public Property OverOO As Decimal
    Public Property OverOR As Decimal

    ''' <summary>
    ''' OverOO and OverOR are not set here, so they start at the Decimal default of 0 until ListGet
    ''' reads a row.
    ''' </summary>
    Public Sub New()
        ItemID = ""
        NoneVatAcctID = ""
        IsLossOE = False
        IsLossOF = False
        IsScrapOF = False
        iEarlyOVF = 0
        IsMonOVF = False
    End Sub

    Public Sub ListGet()
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText =
"SELECT TOP(1) * FROM OM_tblSetup"
            .SqlParaClear()
            Dim dtb As DataTable = .ReturnDataTable
            ' Without a row the properties stay as they are. Each column converts implicitly, so a
            ' null column makes its assignment fail.
            If dtb IsNot Nothing AndAlso dtb.Rows.Count > 0 Then
                ItemID = dtb.Rows(0)("ItemID")
                NoneVatAcctID = dtb.Rows(0)("NoneVatAcctID")
                IsLossOE = dtb.Rows(0)("IsLossOE")
                IsLossOF = dtb.Rows(0)("IsLossOF")
                IsScrapOF = dtb.Rows(0)("IsScrapOF")
                iEarlyOVF = dtb.Rows(0)("iEarlyOVF")
                IsMonOVF = dtb.Rows(0)("IsMonOVF")
                OverOO = dtb.Rows(0)("OverOO")
                OverOR = dtb.Rows(0)("OverOR")
            End If
        End With
    End Sub

    Public Function ListSave() As Boolean
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "OM_spSetup_Save"
            .SqlParaClear()
            .SqlParaAdd("@ItemID", ItemID)
            .SqlParaAdd("@NoneVatAcctID", NoneVatAcctID)

            .SqlParaAdd("@IsLossOE", IsLossOE)
            .SqlParaAdd("@IsLossOF", IsLossOF)
            .SqlParaAdd("@IsScrapOF", IsScrapOF)
            .SqlParaAdd("@iEarlyOVF", iEarlyOVF)
            .SqlParaAdd("@IsMonOVF", IsMonOVF)
            .SqlParaAdd("@OverOO", OverOO)
            .SqlParaAdd("@OverOR", OverOR)

            .SqlParaAdd("@CreatorID", Libs.JS_Common.JS_LoginID)
            Return .ExecNonTrans
        End With
    End Function

End Class

Public Class OM_clsDefault
    Public Property StoreID As String
    Public Property DebtAcctID1 As String
    Public Property DebtAcctID2 As String
    Public Property VatAcctID As String
    Public Property OffAcctID As String
    Public Property ExpAcctID As String
    Public Property FeeAcctID As String
    Public Property JobID As String
    Public Property CostID As String
    Public Property IEModeID1 As String
    Public Property IEModeID2 As String
    Public Property InvRemark As String
    Public Property IsNoneVat As Boolean
    Public Property iDebtM As Byte
    ''' <summary>
    ''' Holds the rows loaded by ListLoad and edited by the caller. ListSave reads each row's
    ''' RowState to decide what is sent.
    ''' </summary>
    Public Property ListData As DataTable
    Public Sub New()
        StoreID = ""
        DebtAcctID1 = ""
        DebtAcctID2 = ""
        VatAcctID = ""
        OffAcctID = ""
        ExpAcctID = ""
        FeeAcctID = ""
        JobID = ""
        CostID = ""
        IEModeID1 = ""
        IEModeID2 = ""
        InvRemark = ""
        IsNoneVat = False
        iDebtM = 0
    End Sub

    ''' <summary>
    ''' Passes an empty UserID to the procedure that ListGet also uses, and keeps the whole result
    ''' in ListData. ListSave depends on this table, because it reads ListData.Rows without a null
    ''' check.
    ''' </summary>
    Public Sub ListLoad()
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "OM_spDefault_Load"
            .SqlParaClear()
            .SqlParaAdd("@UserID", "")
            ListData = .ReturnDataTable
        End With
    End Sub

    ''' <summary>
    ''' Uses the same procedure with the logged-in user's ID. Only the first returned row fills the
    ''' properties; with no row they keep their empty constructor values.
    ''' </summary>
    Public Sub ListGet()
        Dim dTb As New DataTable
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "OM_spDefault_Load"
            .SqlParaClear()
            .SqlParaAdd("@UserID", Libs.JS_Common.JS_LoginID)
            dTb = .ReturnDataTable
            If dTb IsNot Nothing AndAlso dTb.Rows.Count > 0 Then
                StoreID = dTb.Rows(0)("StoreID")
                DebtAcctID1 = dTb.Rows(0)("DebtAcctID1")
                DebtAcctID2 = dTb.Rows(0)("DebtAcctID2")
                VatAcctID = dTb.Rows(0)("VatAcctID")
                OffAcctID = dTb.Rows(0)("OffAcctID")
                ExpAcctID = dTb.Rows(0)("ExpAcctID")
                FeeAcctID = dTb.Rows(0)("FeeAcctID")
                JobID = dTb.Rows(0)("JobID")
                CostID = dTb.Rows(0)("CostID")
                IEModeID1 = dTb.Rows(0)("IEModeID1")
                IEModeID2 = dTb.Rows(0)("IEModeID2")
                InvRemark = dTb.Rows(0)("InvRemark")
                iDebtM = dTb.Rows(0)("iDebtM")
                IsNoneVat = dTb.Rows(0)("IsNoneVat")
            End If
        End With
    End Sub

    ''' <summary>
    ''' Deletes every row of OM_tblDefault with no filter and returns the result of ExecNonTrans.
    ''' </summary>
    Public Function ListDel() As Boolean
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText =
"DELETE FROM OM_tblDefault"
            .SqlParaClear()
            Return .ExecNonTrans
        End With
    End Function

    Public Function ListSave() As Boolean
        ' Every non-deleted row is forced to be sent as an insert, and the Unchanged check is
        ' needed because SetAdded only accepts Unchanged rows. Example: rows that are Unchanged,
        ' Modified and Deleted become Added, Modified and Deleted. The deleted row is skipped, and
        ' EndEdit commits any edit still pending on the other two.
        For i As Integer = 0 To ListData.Rows.Count - 1
            If ListData.Rows(i).RowState = DataRowState.Deleted Then
                Continue For
            End If
            If ListData.Rows(i).RowState = DataRowState.Unchanged Then ListData.Rows(i).SetAdded()
            ListData.Rows(i).EndEdit()
        Next
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "OM_spDefault_Save"
            .SqlParaClear()
            ' Each of these four-argument adds gives a type, a size and, last, the ListData column
            ' that supplies the parameter's value. CreatorID is instead a single fixed value, the
            ' logged-in user's ID.
            .SqlParaAdd("@UserID", SqlDbType.VarChar, 20, "UserID")
            .SqlParaAdd("@StoreID", SqlDbType.VarChar, 20, "StoreID")
            .SqlParaAdd("@DebtAcctID1", SqlDbType.VarChar, 20, "DebtAcctID1")
            .SqlParaAdd("@DebtAcctID2", SqlDbType.VarChar, 20, "DebtAcctID2")
            .SqlParaAdd("@VatAcctID", SqlDbType.VarChar, 20, "VatAcctID")
            .SqlParaAdd("@OffAcctID", SqlDbType.VarChar, 20, "OffAcctID")
            .SqlParaAdd("@ExpAcctID", SqlDbType.VarChar, 20, "ExpAcctID")
            .SqlParaAdd("@FeeAcctID", SqlDbType.VarChar, 20, "FeeAcctID")
            .SqlParaAdd("@JobID", SqlDbType.VarChar, 20, "JobID")
            .SqlParaAdd("@CostID", SqlDbType.VarChar, 20, "CostID")
            .SqlParaAdd("@IEModeID1", SqlDbType.VarChar, 20, "IEModeID1")
            .SqlParaAdd("@IEModeID2", SqlDbType.VarChar, 20, "IEModeID2")
            .SqlParaAdd("@IsNoneVat", SqlDbType.VarChar, 20, "IsNoneVat")
            .SqlParaAdd("@iDebtM", SqlDbType.TinyInt, 1, "iDebtM")
            .SqlParaAdd("@InvRemark", SqlDbType.NVarChar, 250, "InvRemark")
            .SqlParaAdd("@CreatorID", Libs.JS_Common.JS_LoginID)
            Return .TableSave(ListData)
        End With
    End Function

End Class
