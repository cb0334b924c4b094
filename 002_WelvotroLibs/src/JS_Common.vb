''' <summary>
''' Holds the application-wide state that the other classes read and write: the login user and
''' branch, the language code, cached lookup tables, the main form and one shared SQL command
''' object. JS_MenuAllow fills and reads JS_dtAllow and writes to JS_MainForm. JS_MsgResult reads
''' JS_LangID, and JS_SetAccount runs its queries through JS_SVR. Because every field is a
''' module-level variable, a value set anywhere is seen by all later callers.
''' </summary>
Public Module JS_Common
    Public JS_CustomerID As String = ""
    Public JS_LoginID As String = ""
    Public JS_LoginName As String = ""
    Public JS_LoginEmail As String = ""
    Public JS_IsWelvotro As Boolean = False
    Public JS_IsAdmin As Boolean = False
    Public JS_IsRootUser As Boolean = False
    Public JS_DesignMode As Boolean = True
    Public JS_BackColor As Color = Color.WhiteSmoke
    Public JS_ForeColor As Color = Color.Black
    ''' <summary>
    ''' JS_MsgResult.Msg returns Msg2 only when this equals "EG" exactly, case-sensitive, so the
    ''' default "VN" or any other value yields Msg1.
    ''' </summary>
    Public JS_LangID As String = "VN"
    Public JS_iData As Byte = 0
    Public JS_BranchID As String = ""
    Public JS_DepartID As String = ""
    Public JS_PeriodID As String = ""
    Public JS_CurrentDate As Date = Today
    Public JS_EndDate As Date = #12/31/2030#
    ''' <summary>
    ''' Text-compare replace of hyphens; for example "PC-01" becomes "PC_01".
    ''' </summary>
    Public JS_OutputName As String = Replace(Environment.MachineName, "-", "_", , , CompareMethod.Text)
    Public JS_ErrorPro As New ErrorProvider
    Public JS_Msg As New JS_MsgResult
    ''' <summary>
    ''' JS_MenuAllow.SetStatusBar writes to this form; while it is Nothing the status call does
    ''' nothing.
    ''' </summary>
    Public JS_MainForm As DevExpress.XtraEditors.XtraForm
    Public JS_InActived As Boolean
    Public JS_SetupAP As AP_clsSetup
    Public JS_dtCombo As DataTable
    Public JS_dtFindFunc As DataTable
    Public JS_dtFindBar As DataTable
    Public JS_dtSystem As DataTable
    Public JS_dtGridList As DataTable
    Public JS_dtGridColu As DataTable
    Public JS_dtGridBand As DataTable
    ''' <summary>
    ''' Loaded once, on the first JS_MenuAllow lookup that finds it Nothing, and reused by every
    ''' later lookup until it is set back to Nothing.
    ''' </summary>
    Public JS_dtAllow As DataTable
    Public JS_dtObject As DataTable
    Public JS_dtDepart As DataTable
    Public JS_dtStore As DataTable
    Public JS_dtLocal As DataTable
    Public JS_dtItem As DataTable
    Public JS_dtColor As DataTable
    Public JS_dtSize As DataTable
    Public JS_dtAbc As DataTable
    Public JS_dtUnit As DataTable
    Public JS_dtAcct As DataTable
    Public JS_dtVat As DataTable
    Public JS_dtOrgl As DataTable
    Public JS_dtProj As DataTable
    Public JS_dtJob As DataTable
    Public JS_dtCost As DataTable
    Public JS_dtEmp2 As DataTable
    ''' <summary>
    ''' One command object shared by all callers, who set SqlCmdType, SqlText and parameters and
    ''' then read ReturnDataTable, so each such sequence must finish before another caller starts
    ''' its own.
    ''' </summary>
    Public Property JS_SVR As New JS_SqlSvr
End Module
