''' <summary>
''' A parameter object for report and print code: string identifiers in several groups, three dates,
''' free text, print flags and numeric options. The constructor puts every member in a known state.
''' It gives each instance a fresh SessionID, blanks the strings, sets the dates to the current date
''' and applies the flag and option defaults. Clone gives callers a separate copy they can change
''' without touching the source instance.
''' </summary>
Public Class JS_ParaFR
    '--第一组
    Public Property SessionID() As String
    Public Property ModuleID() As String
    Public Property MenuID() As String
    Public Property MRowID() As String
    Public Property ReportID() As String
    Public Property ReportRowID() As String
    Public Property CreatorID() As String
    Public Property BranchID() As String
    Public Property DepartID() As String

    '--第二组 AcctDat
    Public Property PeriodID() As String
    '--第三组
    Public Property PeriodID1() As String
    Public Property PeriodID2() As String
    Public Property AccountID() As String
    Public Property OffAcctID() As String
    Public Property ObjGrpID() As String
    Public Property ObjectID() As String
    Public Property StaffID() As String
    Public Property StoreID() As String
    Public Property LocalID() As String
    Public Property ProductID() As String
    Public Property ItemID() As String
    Public Property ItemGrpID() As String
    Public Property ColorID() As String
    Public Property SizeID() As String
    Public Property AbcID() As String
    Public Property ProjID() As String
    Public Property JobID() As String
    Public Property CostID() As String
    Public Property PRTypeID() As String
    Public Property StageID() As String
    Public Property TransID() As String
    Public Property EntryID() As String
    Public Property POID() As String
    Public Property SOID() As String
    Public Property MPID() As String
    Public Property MOID() As String
    Public Property UMID() As String
    Public Property ListID() As String

    '--第四组(原单元格设计1、2, 固定性最强)
    Public Property Date1() As Date
    Public Property Date2() As Date
    Public Property Date3() As Date

    '--第五组
    Public Property BankInfo() As String
    Public Property OptionText() As String
    Public Property CustomText() As String

    '第六组
    Public Property CanPrt() As Boolean = True 'Y/N
    Public Property IsBranch() As Boolean = False 'Y/N
    Public Property IsFooterPrt() As Boolean = True 'Y/N
    Public Property IsReturn() As Boolean = False 'Y/N
    Public Property IsSignature() As Boolean = False 'Y/N
    ''' <summary>The name other screens set IsSignature by.</summary>
    Public Property IsCustomSign As Boolean
        Get
            Return IsSignature
        End Get
        Set(value As Boolean)
            IsSignature = value
        End Set
    End Property
    Public Property IsChecked() As Boolean = False 'Y/N
    Public Property IsThrilldown() As Boolean = False 'Y/N

    '第七组
    Public Property iData() As Byte '默认1, 单据类型
    Public Property iReport() As Int32
    Public Property iReturn() As Int32 '默认0, 退货过滤
    Public Property iFilter() As Integer '默认0, 其他过滤
    Public Property iDecCZ() As Byte                   '年结后, 亏(0)赚(1)与利润同负1

    Public Sub New()
        ' Each new instance gets its own session ID, but a copy made by Clone keeps the source's
        ' ID because MemberwiseClone copies it as is.
        SessionID = JS_Funs.JS_NewID()
        ' Every string starts empty rather than Nothing, so callers can concatenate or compare
        ' these IDs without a null check.
        ModuleID = ""
        MenuID = ""
        MRowID = ""
        ReportID = ""
        ReportRowID = ""
        CreatorID = ""
        BranchID = ""
        DepartID = ""

        '第二组:账务 AcctDat
        PeriodID = ""

        '第三组
        PeriodID1 = ""
        PeriodID2 = ""
        AccountID = ""
        OffAcctID = ""
        ObjGrpID = ""
        ObjectID = ""
        StaffID = ""
        StoreID = ""
        LocalID = ""
        ProductID = ""
        ItemID = ""
        ItemGrpID = ""
        ColorID = ""
        SizeID = ""
        AbcID = ""
        ProjID = ""
        JobID = ""
        CostID = ""
        PRTypeID = ""
        StageID = ""
        TransID = ""
        EntryID = ""
        POID = ""
        SOID = ""
        MPID = ""
        MOID = ""
        UMID = ""
        ListID = ""

        '第四组
        Date1 = JS_Common.JS_CurrentDate
        Date2 = JS_Common.JS_CurrentDate
        Date3 = JS_Common.JS_CurrentDate

        '第五组
        BankInfo = ""
        OptionText = ""
        CustomText = ""

        '第六组
        CanPrt = True
        IsBranch = False
        IsFooterPrt = True
        IsReturn = False
        IsChecked = False
        IsSignature = False
        IsThrilldown = False

        '第七组
        iData = 1
        iReport = 0
        iReturn = 0
        iFilter = 0
        iDecCZ = 0
    End Sub

    ''' <summary>
    ''' Each read builds a new shallow copy. Every member is a String or a value type, so the copy
    ''' shares nothing mutable with its source.
    ''' </summary>
    Public ReadOnly Property Clone() As JS_ParaFR
        Get
            Return CType(MemberwiseClone(), JS_ParaFR)
        End Get
    End Property
End Class
