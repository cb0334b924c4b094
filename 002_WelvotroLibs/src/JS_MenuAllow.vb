''' <summary>
''' Carries one user's rights on one menu in one branch as flags plus iSPC. AllowGet fills them from
''' the cached JS_dtAllow table, fetching it by stored procedure for this instance's UserID when the
''' cache is empty. The menuID constructor takes the login user and branch from JS_Common and loads
''' at once, while the parameterless one leaves every flag false until AllowGet or AllowLoad runs.
''' Clone gives a copy with its own ParaFR.
''' </summary>
Public Class JS_MenuAllow
    Public Property ParaFR As New JS_ParaFR
    Public Property ModuleID As String = ""
    Public Property MenuID As String = ""
    Public Property MenuName As String = ""
    Public Property BranchID As String = ""
    Public Property UserID As String = ""
    Public Property EntryID As String = ""
    Public Property IsRun As Boolean = False
    Public Property IsAdd As Boolean = False
    Public Property IsEdit As Boolean = False
    Public Property IsDel As Boolean = False
    Public Property IsPrt As Boolean = False
    Public Property IsAP As Boolean = False
    Public Property IsRL As Boolean = False
    Public Property IsCL As Boolean = False
    Public Property IsOP As Boolean = False
    Public Property iSPC As Byte = 0
    Public Property iStatus As Byte = 0
    Public Sub New()
    End Sub
    ''' <summary>The login user's rights on menuID in the login branch.</summary>
    Public Sub New(menuID As String)
        Me.MenuID = menuID : UserID = JS_Common.JS_LoginID : BranchID = JS_Common.JS_BranchID
        AllowGet()
    End Sub
    Public ReadOnly Property Self As JS_MenuAllow
        Get
            Return Me
        End Get
    End Property
    ''' <summary>Shows msg on the main window's status line ("" clears it), as AP_ShowStatusText.</summary>
    Public Sub SetStatusBar(msg As String)
        ' CObj makes the SetMsg assignment late-bound, resolved at run time against the actual
        ' form object.
        If JS_Common.JS_MainForm IsNot Nothing Then CObj(JS_Common.JS_MainForm).SetMsg = msg
    End Sub
    Public ReadOnly Property Clone As JS_MenuAllow
        Get
            ' MemberwiseClone copies every property value, and ParaFR is then replaced with the
            ' result of ParaFR.Clone so the copy does not hold the original's ParaFR reference.
            Dim _Clone As JS_MenuAllow = Me.MemberwiseClone()
            _Clone.ParaFR = Me.ParaFR.Clone
            Return _Clone
        End Get
    End Property
    Private Sub AllowTable()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spMenuAllow_Get"
            .SqlParaClear()
            .SqlParaAdd("@UserID", UserID)
            JS_Common.JS_dtAllow = .ReturnDataTable
        End With
    End Sub
    ''' <summary>The name other screens call AllowGet by: the rights on MenuID for BranchID.</summary>
    Public Sub AllowLoad()
        AllowGet()
    End Sub
    Public Sub AllowGet()
        If JS_Common.JS_dtAllow Is Nothing Then AllowTable()
        ' Blank, "%" or "*" means the login branch; for example "*" with JS_BranchID "B01" matches
        ' rows for "B01", and BranchID stays "B01" afterwards.
        If {"", "%", "*"}.Contains(BranchID) Then BranchID = JS_Common.JS_BranchID
        ' Equals is an exact, case-sensitive match on both MenuID and BranchID, and only the first
        ' matching row is read.
        Dim _Allow = From row In JS_Common.JS_dtAllow
           Where row.Field(Of String)("MenuID").Equals(MenuID) AndAlso row.Field(Of String)("BranchID").Equals(BranchID) Select row
        Dim dv As DataView = _Allow.AsDataView
        If dv.Count > 0 Then
            ModuleID = CStr(dv(0)("ModuleID"))
            IsRun = CBool(dv(0)("IsRun"))
            IsAdd = CBool(dv(0)("IsAdd"))
            IsEdit = CBool(dv(0)("IsEdit"))
            IsDel = CBool(dv(0)("IsDel"))
            IsPrt = CBool(dv(0)("IsPrt"))
            IsAP = CBool(dv(0)("IsAP"))
            IsRL = CBool(dv(0)("IsRL"))
            IsCL = CBool(dv(0)("IsCL"))
            IsOP = CBool(dv(0)("IsOP"))
            iSPC = CByte(dv(0)("iSPC"))
        Else
            IsRun = False
            IsAdd = False
            IsEdit = False
            IsDel = False
            IsPrt = False
            IsAP = False
            IsRL = False
            IsCL = False
            IsOP = False
            iSPC = 0
        End If
    End Sub
End Class
