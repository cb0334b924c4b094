' Option Compare Text makes the string tests here case-insensitive. FR_Call maps a menu ID to an
' opener routine, and passes any ID it does not know to AP.AP_Menu.FR_Call. Each opener follows
' the same steps. It checks the logged-in user's permission for its menu ID and the requested
' branch. It then reuses the report form already open under a given name, or creates one. Last, it
' passes the permission and parameters to that form and shows it inside the main MDI window. The
' IsThrilldown flag on the form's parameters is True only while Show and Activate run.
Option Compare Text
Imports Welvotro.Libs

Public Module SM_Print
#Region "JS_FR_Call"
    ''' <summary>
    ''' Opens the report form for the menu ID.
    ''' </summary>
    ''' <param name="paraFR">JS_ParaFR object containing report parameters.</param>
    Public Sub FR_Call(ByVal paraFR As JS_ParaFR)
        ' Select Case menu id
        Select Case paraFR.MenuID
            ' Because of Option Compare Text, a MenuID of "sm61" also matches this case and
            ' reaches SOtrial. Each branch leaves the permission check to the opener it calls.
            Case "SM61"
                SOtrial(paraFR)
            Case "SM62"
                SO1Impl(paraFR)
            Case "SM67"
                SO2Impl(paraFR)
            Case "SM63"
                SODev(paraFR)
            Case "SM65"
                SOMaster(paraFR)
            Case "SM66"
                SOClosed(paraFR)
            Case Else
                ' Any ID with no case above, including an empty one, goes to the AP menu's own
                ' dispatcher unchanged, so this module only has to know its own reports.
                AP.AP_Menu.FR_Call(paraFR)
        End Select
    End Sub
    ''' <summary>
    ''' Opens the SM65 report form. The next five openers repeat these steps with a different menu
    ''' ID and form, so a change to the sequence has to be made in each one.
    ''' </summary>
    Public Sub SOMaster(ByVal paraFR As JS_ParaFR)
        '---------------------------------------------------------------------------------------------------------------------------
        'check user's allow

        Dim v_MenuAllow As New JS_MenuAllow
        ' The menu ID is fixed here and not read from paraFR, so the check is always for SM65
        ' whatever ID the caller dispatched on. Only the branch comes from the request.
        With v_MenuAllow
            .MenuID = "SM65"
            .UserID = JS_Common.JS_LoginID
            .BranchID = paraFR.BranchID
            .AllowGet()
            ' If AllowGet leaves IsRun False, nothing is opened or changed and the caller gets no
            ' signal.
            If Not .IsRun Then Exit Sub
        End With
        '---------------------------------------------------------------------------------------------------------------------------
        'create form view report
        Dim v_SO As Object = JS_Funs.JS_GetOpenedForm("SM_rpt65Parent")
        ' A form already open under this name is reused, so a second request brings the same
        ' window forward with the new parameters instead of opening a duplicate.
        If v_SO Is Nothing Then v_SO = New SM_rpt65Parent()
        ' v_SO is typed as Object, so every member used below is bound late at run time. A form
        ' class that lacks one of them fails only when this line runs.
        With v_SO
            ' The form receives the same permission object that was just evaluated, so the form
            ' does not have to repeat the check.
            .MenuAllow = v_MenuAllow
            .ParaFR = paraFR
            ' The flag is raised before Show and Activate so that code the form runs while showing
            ' or activating can see it. The order of these steps matters.
            .ParaFR.IsThrilldown = True
            ' Setting MdiParent before Show makes the form open as a child of the main window
            ' rather than as a separate top-level window.
            .MdiParent = JS_Common.JS_MainForm
            .Show()
            .Activate()
            ' The flag is cleared once the form is showing, so later activity on the form sees it
            ' as False.
            .ParaFR.IsThrilldown = False
        End With
        '----------------------------------------------------------------------------------------------------------------------------
    End Sub
    ''' <summary>
    ''' Opens the SM61 report form, with the same permission check and form reuse as SOMaster.
    ''' </summary>
    Public Sub SOtrial(ByVal paraFR As JS_ParaFR)
        '----------------------------------------------------------------------------------------------------------------------------
        'check user's allow

        Dim v_MenuAllow As New JS_MenuAllow
        With v_MenuAllow
            .MenuID = "SM61"
            .UserID = JS_Common.JS_LoginID
            .BranchID = paraFR.BranchID
            .AllowGet()
            ' A user without the SM61 right for this branch gets no form at all.
            If Not .IsRun Then Exit Sub
        End With
        '----------------------------------------------------------------------------------------------------------------------------
        'create form view report
        Dim v_SO As Object = JS_Funs.JS_GetOpenedForm("SM_rpt61Trial")
        ' The name passed to JS_GetOpenedForm matches the class created here, so a form that is
        ' already open is found and reused.
        If v_SO Is Nothing Then v_SO = New SM_rpt61Trial()
        With v_SO
            .MenuAllow = v_MenuAllow
            .ParaFR = paraFR
            .ParaFR.IsThrilldown = True
            .MdiParent = JS_Common.JS_MainForm
            .Show()
            .Activate()
            .ParaFR.IsThrilldown = False
        End With
        '----------------------------------------------------------------------------------------------------------------------------
    End Sub
    ''' <summary>
    ''' Opens the SM72 list report form using the same sequence. FR_Call has no case for SM72, so
    ''' this opener is reached only by a direct call.
    ''' </summary>
    Public Sub SOlists(ByVal paraFR As JS_ParaFR)
        '----------------------------------------------------------------------------------------------------------------------------
        'check user's allow

        Dim v_MenuAllow As New JS_MenuAllow
        With v_MenuAllow
            ' The permission is checked under SM72, which need not match the MenuID held in
            ' paraFR.
            .MenuID = "SM72"
            .UserID = JS_Common.JS_LoginID
            .BranchID = paraFR.BranchID
            .AllowGet()
            If Not .IsRun Then Exit Sub
        End With
        '----------------------------------------------------------------------------------------------------------------------------
        'create form view report
        Dim v_SO As Object = JS_Funs.JS_GetOpenedForm("SM_rpt72Lists")
        ' Same reuse rule: an open SM_rpt72Lists form takes the new parameters instead of a second
        ' instance being made.
        If v_SO Is Nothing Then v_SO = New SM_rpt72Lists()
        With v_SO
            .MenuAllow = v_MenuAllow
            .ParaFR = paraFR
            .ParaFR.IsThrilldown = True
            .MdiParent = JS_Common.JS_MainForm
            .Show()
            .Activate()
            .ParaFR.IsThrilldown = False
        End With
        '----------------------------------------------------------------------------------------------------------------------------
    End Sub
    ''' <summary>
    ''' Opens the SM62 report form. FR_Call reaches it for "SM62".
    ''' </summary>
    Public Sub SO1Impl(ByVal paraFR As JS_ParaFR)
        '----------------------------------------------------------------------------------------------------------------------------
        'check user's allow

        Dim v_MenuAllow As New JS_MenuAllow
        With v_MenuAllow
            ' The permission is checked under SM62 and the branch taken from the request.
            .MenuID = "SM62"
            .UserID = JS_Common.JS_LoginID
            .BranchID = paraFR.BranchID
            .AllowGet()
            If Not .IsRun Then Exit Sub
        End With
        '----------------------------------------------------------------------------------------------------------------------------
        'create form view report
        Dim v_SO As Object = JS_Funs.JS_GetOpenedForm("SM_rpt62Implm")
        ' Creates SM_rpt62Implm only when no form with that name is already open.
        If v_SO Is Nothing Then v_SO = New SM_rpt62Implm()
        With v_SO
            .MenuAllow = v_MenuAllow
            .ParaFR = paraFR
            .ParaFR.IsThrilldown = True
            .MdiParent = JS_Common.JS_MainForm
            .Show()
            .Activate()
            .ParaFR.IsThrilldown = False
        End With
        '----------------------------------------------------------------------------------------------------------------------------
    End Sub
    ''' <summary>
    ''' Opens the SM67 report form. FR_Call reaches it for "SM67".
    ''' </summary>
    Public Sub SO2Impl(ByVal paraFR As JS_ParaFR)
        '----------------------------------------------------------------------------------------------------------------------------
        'check user's allow

        Dim v_MenuAllow As New JS_MenuAllow
        With v_MenuAllow
            ' The permission is checked under SM67 for the requested branch.
            .MenuID = "SM67"
            .UserID = JS_Common.JS_LoginID
            .BranchID = paraFR.BranchID
            .AllowGet()
            If Not .IsRun Then Exit Sub
        End With
        '----------------------------------------------------------------------------------------------------------------------------
        'create form view report
        Dim v_SO As Object = JS_Funs.JS_GetOpenedForm("SM_rpt67Implm")
        ' Reuses an open SM_rpt67Implm or creates one.
        If v_SO Is Nothing Then v_SO = New SM_rpt67Implm()
        With v_SO
            .MenuAllow = v_MenuAllow
            .ParaFR = paraFR
            .ParaFR.IsThrilldown = True
            .MdiParent = JS_Common.JS_MainForm
            .Show()
            .Activate()
            .ParaFR.IsThrilldown = False
        End With
        '----------------------------------------------------------------------------------------------------------------------------
    End Sub
    ''' <summary>
    ''' Opens the SM66 report form. FR_Call reaches it for "SM66".
    ''' </summary>
    Public Sub SOClosed(ByVal paraFR As JS_ParaFR)
        '----------------------------------------------------------------------------------------------------------------------------
        'check user's allow

        Dim v_MenuAllow As New JS_MenuAllow
        With v_MenuAllow
            ' The permission is checked under SM66 for the requested branch.
            .MenuID = "SM66"
            .UserID = JS_Common.JS_LoginID
            .BranchID = paraFR.BranchID
            .AllowGet()
            If Not .IsRun Then Exit Sub
        End With
        '----------------------------------------------------------------------------------------------------------------------------
        'create form view report
        Dim v_SO As Object = JS_Funs.JS_GetOpenedForm("SM_rpt66Closed")
        ' Reuses an open SM_rpt66Closed or creates one.
        If v_SO Is Nothing Then v_SO = New SM_rpt66Closed()
        With v_SO
            .MenuAllow = v_MenuAllow
            .ParaFR = paraFR
            .ParaFR.IsThrilldown = True
            .MdiParent = JS_Common.JS_MainForm
            .Show()
            .Activate()
            .ParaFR.IsThrilldown = False
        End With
        '----------------------------------------------------------------------------------------------------------------------------
    End Sub
    ''' <summary>
    ''' Opens the SM63 report form. FR_Call reaches it for "SM63".
    ''' </summary>
    Public Sub SODev(ByVal paraFR As JS_ParaFR)
        '----------------------------------------------------------------------------------------------------------------------------
        'check user's allow

        Dim v_MenuAllow As New JS_MenuAllow
        With v_MenuAllow
            ' The permission is checked under SM63 for the requested branch.
            .MenuID = "SM63"
            .UserID = JS_Common.JS_LoginID
            .BranchID = paraFR.BranchID
            .AllowGet()
            If Not .IsRun Then Exit Sub
        End With
        '----------------------------------------------------------------------------------------------------------------------------
        'create form view report
        Dim v_SO As Object = JS_Funs.JS_GetOpenedForm("SM_rpt63Logs")
        ' Reuses an open SM_rpt63Logs or creates one.
        If v_SO Is Nothing Then v_SO = New SM_rpt63Logs()
        With v_SO
            .MenuAllow = v_MenuAllow
            .ParaFR = paraFR
            .ParaFR.IsThrilldown = True
            .MdiParent = JS_Common.JS_MainForm
            .Show()
            .Activate()
            .ParaFR.IsThrilldown = False
        End With
        '----------------------------------------------------------------------------------------------------------------------------
    End Sub
    ''' <summary>
    ''' Opens the SM71 report form using the same sequence. FR_Call has no case for SM71, so this
    ''' opener is reached only by a direct call.
    ''' </summary>
    Public Sub SMtrial(ByVal paraFR As JS_ParaFR)
        '----------------------------------------------------------------------------------------------------------------------------
        'check user's allow

        Dim v_MenuAllow As New JS_MenuAllow
        With v_MenuAllow
            ' The permission is checked under SM71 for the requested branch.
            .MenuID = "SM71"
            .UserID = JS_Common.JS_LoginID
            .BranchID = paraFR.BranchID
            .AllowGet()
            If Not .IsRun Then Exit Sub
        End With
        '----------------------------------------------------------------------------------------------------------------------------
        'create form view report
        Dim v_SO As Object = JS_Funs.JS_GetOpenedForm("SM_rptSMtrial")
        ' A new SM_rpt71Trial is created whenever the lookup by name returns Nothing.
        If v_SO Is Nothing Then v_SO = New SM_rpt71Trial()
        With v_SO
            .MenuAllow = v_MenuAllow
            .ParaFR = paraFR
            ' As in the other openers, the flag is True only while Show and Activate run.
            .ParaFR.IsThrilldown = True
            .MdiParent = JS_Common.JS_MainForm
            .Show()
            .Activate()
            .ParaFR.IsThrilldown = False
        End With
        '----------------------------------------------------------------------------------------------------------------------------
    End Sub
#End Region
End Module
