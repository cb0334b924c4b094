' Loads the single application setup row from AP_tblSetup into these properties and writes it back
' through a stored procedure. Both directions go through JS_Common.JS_SVR, setting the command
' type, text and parameters in turn before executing. The constructor runs Data_Get, so every new
' instance already holds database values, or built-in defaults when no row comes back. Data_Get
' ends by deriving the DecStr* format strings from the decimal counts. Data_Save sends the current
' property values plus the logged-in user's ID and returns the execution result.
Imports JS.Com
Public Class AP_clsSetup
    Public Property DecOrgl As Byte
    Public Property DecQty As Byte
    Public Property DecUnit As Byte
    ''' <summary>
    ''' DecRate is not read by Data_Get or sent by Data_Save, so its value comes only from this
    ''' initializer or from a caller setting it.
    ''' </summary>
    Public Property DecRate As Byte = 2
    Public Property DecDecimal As String
    Public Property DecGroup As String
    ''' <summary>
    ''' The initializer value 1 is overwritten by Data_Get during construction: the row value if a
    ''' row exists, otherwise 0.
    ''' </summary>
    Public Property iApp As Byte = 1
    Public Property iInvVatE As Byte
    Public Property IsDepend As Boolean
    Public Property IsDual As Boolean
    Public Property IsPostBal As Boolean
    Public Property IsInvVat As Boolean
    Public Property IsDatePrt As Boolean
    Public Property IsFooterPrt As Boolean
    Public Property IsSignerPrt As Boolean
    Public Property IsLogoPrt As Boolean
    Public Property IsQRCode As Boolean
    Public Property IsBackPrt As Boolean
    Public Property IsMergeVat As Boolean
    Public Property IsInv7No As Boolean
    '=== Params In-House
    Public Property IsColor As Boolean = False
    Public Property IsSize As Boolean = False
    Public Property IsAbc As Boolean = False
    Public Property IsLotSeri As Boolean = False
    Public Property IsLocal As Boolean = False
    Public Property IsQtyUM2 As Boolean = False
    Public Property IsQtyUM3 As Boolean = False
    Public Property SignatureH As Single = 0
    '=== DECIMAL STRING FORMAT
    Public Property DecStrO As String
    Public Property DecStrQ As String
    Public Property DecStrU As String
    Public Property DecStrR As String


    Public Sub New()
        Call Data_Get()
    End Sub
    Public Sub Data_Get()
        '0/ Init SQL
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT TOP(1) * FROM AP_tblSetup"
            ' JS_SVR is also used by Data_Save, so parameters left from an earlier command are
            ' cleared before this query runs.
            .SqlParaClear()
            Dim objTbl As DataTable = .ReturnDataTable()
            '1/Lấy giá trị DB
            If Not objTbl Is Nothing AndAlso objTbl.Rows.Count > 0 Then
                ' CByte, CSng and CBool throw on a DBNull column value, so every column read this
                ' way must be non-null in the row.
                DecOrgl = CByte(objTbl.Rows(0)("DecOrgl"))
                DecQty = CByte(objTbl.Rows(0)("DecQty"))
                DecUnit = CByte(objTbl.Rows(0)("DecUnit"))
                ' These two columns go through JS_Funs.JS_IsNull with the same "." and "," that
                ' the empty-table branch uses.
                DecDecimal = JS_Funs.JS_IsNull(objTbl.Rows(0)("DecDecimal"), ".")
                DecGroup = JS_Funs.JS_IsNull(objTbl.Rows(0)("DecGroup"), ",")
                SignatureH = CSng(objTbl.Rows(0)("SignatureH"))
                iApp = CByte(objTbl.Rows(0)("iApp"))
                iInvVatE = CByte(objTbl.Rows(0)("iInvVatE"))
                IsDepend = CBool(objTbl.Rows(0)("IsDepend"))
                IsDual = CBool(objTbl.Rows(0)("IsDual"))
                IsInvVat = CBool(objTbl.Rows(0)("IsInvVat"))
                IsPostBal = CBool(objTbl.Rows(0)("IsPostBal"))
                IsDatePrt = CBool(objTbl.Rows(0)("IsDatePrt"))
                IsFooterPrt = CBool(objTbl.Rows(0)("IsFooterPrt"))
                IsSignerPrt = CBool(objTbl.Rows(0)("IsSignerPrt"))
                IsLogoPrt = CBool(objTbl.Rows(0)("IsLogoPrt"))
                IsQRCode = CBool(objTbl.Rows(0)("IsQRCode"))
                IsBackPrt = CBool(objTbl.Rows(0)("IsBackPrt"))
                IsColor = CBool(objTbl.Rows(0)("IsColor"))
                IsSize = CBool(objTbl.Rows(0)("IsSize"))
                IsAbc = CBool(objTbl.Rows(0)("IsAbc"))
                IsLotSeri = CBool(objTbl.Rows(0)("IsLotSeri"))
                IsLocal = CBool(objTbl.Rows(0)("IsLocal"))
                IsQtyUM2 = CBool(objTbl.Rows(0)("IsQtyUM2"))
                IsQtyUM3 = CBool(objTbl.Rows(0)("IsQtyUM3"))
                IsMergeVat = CBool(objTbl.Rows(0)("IsMergeVat"))
                IsInv7No = CBool(objTbl.Rows(0)("IsInv7No"))
            Else
                ' The defaults apply both when ReturnDataTable gives Nothing and when the table
                ' has no rows.
                DecOrgl = 2
                DecQty = 2
                DecUnit = 2
                DecDecimal = "."
                DecGroup = ","
                iApp = 0
                iInvVatE = 0
                IsDepend = False
                IsDual = False
                IsInvVat = False
                IsPostBal = True
                IsDatePrt = True
                IsFooterPrt = True
                IsSignerPrt = False
                IsLogoPrt = True
                IsQRCode = True
                IsBackPrt = False
                IsQtyUM2 = False
                IsQtyUM3 = False
                IsMergeVat = False
                IsInv7No = True
            End If
        End With
        '2/Thống kê Decimal Format
        DecStrO = StrDup(DecOrgl, "0")
        DecStrQ = StrDup(DecQty, "0")
        DecStrU = StrDup(DecUnit, "0")
        DecStrR = StrDup(DecRate, "0")
    End Sub
    Public Function Data_Save() As Boolean
        '0/ Init SQL Command
        With JS_Common.JS_SVR
            ' The stored procedure receives named parameters matching the columns read in
            ' Data_Get, apart from @CreatorID.
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spSetup_Save"
            .SqlParaClear()
            '1/ Assign Params
            .SqlParaAdd("@DecOrgl", DecOrgl)
            .SqlParaAdd("@DecQty", DecQty)
            .SqlParaAdd("@DecUnit", DecUnit)
            .SqlParaAdd("@DecDecimal", DecDecimal)
            .SqlParaAdd("@DecGroup", DecGroup)
            .SqlParaAdd("@SignatureH", SignatureH)
            .SqlParaAdd("@iApp", iApp)
            .SqlParaAdd("@iInvVatE", iInvVatE)
            .SqlParaAdd("@IsDepend", IsDepend)
            .SqlParaAdd("@IsDual", IsDual)
            .SqlParaAdd("@IsInvVat", IsInvVat)
            .SqlParaAdd("@IsPostBal", IsPostBal)
            .SqlParaAdd("@IsDatePrt", IsDatePrt)
            .SqlParaAdd("@IsFooterPrt", IsFooterPrt)
            .SqlParaAdd("@IsSignerPrt", IsSignerPrt)
            .SqlParaAdd("@IsLogoPrt", IsLogoPrt)
            .SqlParaAdd("@IsQRCode", IsQRCode)
            .SqlParaAdd("@IsBackPrt", IsBackPrt)
            .SqlParaAdd("@IsColor", IsColor)
            .SqlParaAdd("@IsSize", IsSize)
            .SqlParaAdd("@IsAbc", IsAbc)
            .SqlParaAdd("@IsLotSeri", IsLotSeri)
            .SqlParaAdd("@IsQtyUM2", IsQtyUM2)
            .SqlParaAdd("@IsQtyUM3", IsQtyUM3)
            .SqlParaAdd("@IsLocal", IsLocal)
            .SqlParaAdd("@IsMergeVat", IsMergeVat)
            .SqlParaAdd("@IsInv7No", IsInv7No)
            ' JS_Common.JS_LoginID identifies the user making the save.
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            '3/ Execute Save SQL
            Data_Save = .ExecNonTrans()
        End With
    End Function

End Class
