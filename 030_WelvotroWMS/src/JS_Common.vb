' Holds process-wide state as public module fields: the login and customer identity, branch and
' period, display colours, cached lookup tables and one shared SQL helper. Other code reads and
' sets these fields directly, so they act as global state. Option Compare Text makes string
' comparisons in this file ignore case.
Option Compare Text

Imports DevExpress.XtraEditors

Public Module JS_Common
    Public JS_CurrentDate As Date
    Public JS_CustomerID As String = ""
    Public JS_LoginID As String = "ADMIN"
    Public JS_LoginName As String = ""
    Public JS_LoginEmail As String = ""
    Public JS_IsWelvotro As Boolean = False
    Public JS_IsAdmin As Boolean = False
    Public JS_DesignMode As Boolean = True
    Public JS_BackColor As Color = Color.WhiteSmoke
    Public JS_ForeColor As Color = Color.Black
    Public JS_BranchID As String = ""
    Public JS_PeriodID As String = ""
    Public JS_MainForm As XtraForm
    Public JS_InActived As Boolean
    Public JS_cbData As DataTable
    Public JS_cbFindFunc As DataTable
    Public JS_cbFindBar As DataTable
    Public JS_cbSystem As DataTable
    Public JS_cbGridList As DataTable
    Public JS_cbGridCol As DataTable
    ''' <summary>
    ''' Hyphens in the computer name become underscores, so "PC-01" gives "PC_01".
    ''' </summary>
    Public JS_OutputName As String = Replace(Environ("ComputerName"), "-", "_")
    Public JS_ErrorPro As ErrorProvider = New ErrorProvider
    Public JS_EndDate As Date = New Date(2030, 12, 31)
    ''' <summary>
    ''' Every caller uses this one instance and sets its command type, text and parameters before
    ''' executing. Overlapping calls would overwrite each other's settings.
    ''' </summary>
    Public JS_SVR As JS_SqlSvr = New JS_SqlSvr
    Public JS_Http As String = "http://reports.example/WMS/Excel"
    Public JS_Defaults As AD_clsDefaultValue
    Public FR_Info As FR_clsBranchInfo = New FR_clsBranchInfo
    Public ADS As AD_clsSetup = New AD_clsSetup()
End Module
