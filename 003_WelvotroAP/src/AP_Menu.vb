' Routes a chosen menu entry to the form or module that handles it, checking the user's permission
' first for most entries. MenuMdi first matches fixed menu codes. Any other code falls back to
' dispatching by ModuleID to that module's own menu handler. FR_Tran turns a "menu@entry" string
' into a JS_MenuAllow and feeds it back through MenuMdi, while FR_Call and the public LangGet
' forward print and language requests to modules by code. The three loaders refill shared lookup
' tables on JS_Common through the shared JS_SVR object. Option Compare Text makes every Select
' Case string match below case-insensitive, so "demo" also hits "DEMO".
Option Compare Text

Imports Welvotro.Libs

Public Module AP_Menu

    ''' <summary>
    ''' Three of the fixed codes below open their forms directly, without the AllowGet check that
    ''' every other menu code goes through.
    ''' </summary>
    Public Sub MenuMdi(allow As JS_MenuAllow)
        ' Fixed menu codes are tried first; any other MenuID falls through to the permission check
        ' and module dispatch in Case Else.
        Select Case allow.MenuID
            Case "DEMO"
                ' ----- Thay cho frmDemo tại đây
                Dim frm As New AP_frmDemo
                With frm
                    .MenuAllow = allow
                    .MdiParent = Libs.JS_Common.JS_MainForm
                    .Show()
                End With
            ' CNN checks permission like the general case but opens the AD data-list form itself
            ' instead of going through the AD module handler.
            Case "CNN"
                ' UserID and BranchID are copied from the current login before AllowGet is called,
                ' and IsRun is read only after it; when IsRun is false a warning box is shown and
                ' no form opens.
                With allow
                    .UserID = JS_Common.JS_LoginID
                    .BranchID = JS_Common.JS_BranchID
                    .AllowGet()
                    If Not .IsRun Then
                        JS_Funs.JS_MsgBox("Anh/Chị không có quyền sử dụng chức năng này.", MsgBoxStyle.OkOnly, JS_MsgImage.Warning, JS_MsgButton.OK)
                        Exit Sub
                    End If
                End With
                Dim frm As New AD.AD_frmDataList
                With frm
                    .MenuAllow = allow
                    .MdiParent = Libs.JS_Common.JS_MainForm
                    .Show()
                End With
            Case "TEMP1"
                Dim frm As New AP_rptTemplate
                With frm
                    .MenuAllow = allow
                    .MdiParent = Libs.JS_Common.JS_MainForm
                    .Show()
                End With
            Case "TEMP2"
                Dim frm As New AP_frmTemplate
                With frm
                    .MenuAllow = allow
                    .MdiParent = Libs.JS_Common.JS_MainForm
                    .Show()
                End With
            Case Else
                With allow
                    .UserID = JS_Common.JS_LoginID
                    .BranchID = JS_Common.JS_BranchID
                    .AllowGet()
                    If Not .IsRun Then
                        JS_Funs.JS_MsgBox("Anh/Chị không có quyền sử dụng chức năng này.", MsgBoxStyle.OkOnly, JS_MsgImage.Warning, JS_MsgButton.OK)
                        Exit Sub
                    End If
                End With
                ' Only reached after the permission check passed; a ModuleID not listed here
                ' matches nothing, and the call returns without opening anything or showing a
                ' message.
                Select Case allow.ModuleID
                    Case "AD" : AD.AD_Menu.AD_MenuMdi(allow)
                    Case "BM" : BM.BM_Menu.BM_MenuMdi(allow)
                    Case "CB" : CB.CB_Menu.CB_MenuMdi(allow)
                    Case "CL" : CL.CL_Menu.CL_MenuMdi(allow)
                    Case "CS" : CS.CS_Menu.CS_MenuMdi(allow)
                    Case "FA" : FA.FA_Menu.FA_MenuMdi(allow)
                    Case "DM" : DM.DM_Menu.DM_MenuMdi(allow)
                    Case "GA" : GA.GA_Menu.GA_MenuMdi(allow)
                    Case "IM" : IM.IM_Menu.IM_MenuMdi(allow)
                    Case "PM" : PM.PM_Menu.PM_MenuMdi(allow)
                    Case "SM" : SM.SM_Menu.SM_MenuMdi(allow)
                    Case "MM" : MM.MM_Menu.MM_MenuMdi(allow)
                    Case "OM" : OM.OM_Menu.OM_MenuMdi(allow)
                    Case "MZ" : MZ.MZ_Menu.MZ_MenuMdi(allow)
                    Case "HR" : HR.HR_Menu.HR_MenuMdi(allow)
                    Case "HT" : HT.HT_Menu.HT_MenuMdi(allow)
                    Case "HS" : HS.HS_Menu.HS_MenuMdi(allow)
                    Case "HI" : HI.HI_Menu.HI_MenuMdi(allow)
                    Case "HK" : HK.HK_Menu.HK_MenuMdi(allow)
                    Case "HA" : HA.HA_Menu.HA_MenuMdi(allow)
                    Case "EM" : EM.EM_Menu.EM_MenuMdi(allow)
                    Case "YS" : YS.YS_Menu.YS_MenuMdi(allow)
                    Case "YP" : YP.YP_Menu.YP_MenuMdi(allow)
                    Case "WM" : WM.WM_Menu.WM_MenuMdi(allow)
                    Case "EV" : EV.EV_Menu.EV_MenuMdi(allow)
                    Case "SC" : SC.SC_Menu.SC_MenuMdi(allow)
                    Case "QC" : QC.QC_Menu.QC_MenuMdi(allow)
                End Select

        End Select
    End Sub

    ''' <summary>
    ''' Print requests go to each module's printing entry, but HT uses HT_Libs and FA uses FA_Menu
    ''' instead of a *_Print module; any other ModuleID is ignored.
    ''' </summary>
    Public Sub FR_Call(paraFR As JS_ParaFR)
        Select Case paraFR.ModuleID
            Case "HT" : HT.HT_Libs.FR_Call(paraFR)
            Case "MZ" : MZ.MZ_Print.FR_Call(paraFR)
            Case "CB" : CB.CB_Print.FR_Call(paraFR)
            Case "FA" : FA.FA_Menu.FR_Call(paraFR)
            Case "DM" : DM.DM_Print.FR_Call(paraFR)
            Case "GA" : GA.GA_Print.FR_Call(paraFR)
            Case "IM" : IM.IM_Print.FR_Call(paraFR)
            Case "SM" : SM.SM_Print.FR_Call(paraFR)
            Case "MM" : MM.MM_Print.FR_Call(paraFR)
        End Select
    End Sub

    Public Sub FR_Tran(paraFR As JS_ParaFR)
        ' Needs an "@" after at least one character, so the menu part is never empty; e.g.
        ' "INV01@E25" gives IndexOf 5, MenuID "INV01" (Substring 0,5) and EntryID "E25" (Remove
        ' 0,6).
        If paraFR.EntryID.IndexOf("@") > 0 Then
            If paraFR.EntryID.IndexOf("@") < paraFR.EntryID.Length Then
                Dim allow As New JS_MenuAllow
                With allow
                    .ParaFR.MenuID = paraFR.EntryID.Substring(0, paraFR.EntryID.IndexOf("@"))
                    .ParaFR.EntryID = paraFR.EntryID.Remove(0, paraFR.EntryID.IndexOf("@") + 1)
                    ' The parsed values are written both to ParaFR and to the top-level MenuID and
                    ' EntryID, so MenuMdi can match on MenuID and both copies travel with allow to
                    ' whatever it opens.
                    .MenuID = .ParaFR.MenuID
                    .EntryID = .ParaFR.EntryID
                End With
                ' Re-enters MenuMdi, so the parsed entry goes through the same fixed-code match
                ' and permission check as any other menu request.
                MenuMdi(allow)
            End If
        End If
    End Sub

    ''' <summary>
    ''' LGAP collects texts for this assembly's own forms via the private overload; other codes hand
    ''' off to the named module, and unknown codes do nothing.
    ''' </summary>
    Public Sub LangGet(_ID As String)
        Select Case _ID
            Case "LGAP" : LangGet()
            Case "LGCL" : CL.CL_Menu.LangGet()
            Case "LGCB" : CB.CB_Menu.LangGet()
            Case "LGDM" : DM.DM_Menu.LangGet()
            Case "LGEM" : EM.EM_Menu.LangGet()
            Case "LGFA" : FA.FA_Menu.LangGet()
            Case "LGGA" : GA.GA_Menu.LangGet()
            Case "LGMZ" : MZ.MZ_Menu.LangGet()
            Case "LGIM" : IM.IM_Menu.LangGet()
            Case "LGMM" : MM.MM_Menu.LangGet()
            Case "LGOM" : OM.OM_Menu.LangGet()
            Case "LGPM" : PM.PM_Menu.LangGet()
            Case "LGSM" : SM.SM_Menu.LangGet()
            Case "LGHR" : HR.HR_Menu.LangGet()
            Case "LGHT" : HT.HT_Menu.LangGet()
            Case "LGHS" : HS.HS_Menu.LangGet()
            Case "LGHI" : HI.HI_Menu.LangGet()
            Case "LGHK" : HK.HK_Menu.LangGet()
            Case "LGHA" : HA.HA_Menu.LangGet()
        End Select
    End Sub

    Private Sub LangGet()
        ' Loads the assembly by name and walks all its types, creating a throwaway instance of
        ' each form so its texts can be read and stored.
        Dim asm = Reflection.Assembly.Load("Welvotro.AP")
        Dim lst = asm.GetTypes()

        For Each tp1 In lst
            ' BaseType Is compares only the immediate base type, so forms that derive from a
            ' subclass of JS_Form are skipped.
            If tp1.BaseType Is GetType(JS_Form) Then
                Dim frm As JS_Form = Nothing
                ' An exception while creating or processing one form, including a failed cast that
                ' leaves frm Nothing, is swallowed and the loop moves on to the next type.
                Try
                    frm = TryCast(Activator.CreateInstance(Type.GetType(tp1.FullName)), JS_Form)
                    With frm.Lang
                        .GetText(frm)
                        ' If deleting or saving the stored texts fails, the whole run stops here
                        ' and later types are not processed; Finally still disposes the current
                        ' form.
                        If Not .LangDel() Then
                            Exit Sub
                        End If

                        If Not .LangSave() Then
                            Exit Sub
                        End If
                    End With
                    frm.Close()
                Catch ex As Exception

                Finally
                    If frm IsNot Nothing Then frm.Dispose()
                End Try

            End If
        Next
    End Sub

    Public Sub AP_ComboLoad()
        ' The table is replaced with an empty one first, so if ReturnDataTable throws, JS_dtCombo
        ' is left empty rather than holding the previous load.
        Libs.JS_Common.JS_dtCombo = New DataTable
        ' JS_SVR is shared, so each loader sets command type and text and clears parameters before
        ' adding its own; otherwise parameters left from an earlier call would be sent too.
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spCombo_Get"

            .SqlParaClear()
            .SqlParaAdd("@ComboID", "%")
            Libs.JS_Common.JS_dtCombo = .ReturnDataTable()
        End With
    End Sub

    Public Sub AP_FindFuncLoad()
        Libs.JS_Common.JS_dtFindFunc = New DataTable
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT DataFunc FROM AP_tblFindFunc ORDER BY iRow"
            .SqlParaClear()
            Libs.JS_Common.JS_dtFindFunc = .ReturnDataTable()
        End With
    End Sub

    Public Sub AP_FindBarLoad()
        Libs.JS_Common.JS_dtFindBar = New DataTable
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spFindBar_Get"
            .SqlParaClear()
            .SqlParaAdd("@FindID", "")
            ' FindID is sent empty and LangID is the language current at call time, so after
            ' JS_LangID changes the find bar needs another load.
            .SqlParaAdd("@LangID", JS_Common.JS_LangID)
            Libs.JS_Common.JS_dtFindBar = .ReturnDataTable()
        End With
    End Sub

End Module
