' Opens ledger reports in drill-down mode when the report layer calls back with a menu ID. FR_Call
' sends five IDs to five subs that share one pattern. Each sub loads the current user's rights for
' its fixed menu ID and stops unless IsRun is set. It then reuses an open form of that report or
' creates one, and hands it a clone of the parameters. IsThrilldown is True only while the form is
' shown and activated.
Option Compare Text
Imports Welvotro.Libs

Public Module DM_Print
    Public Sub FR_Call(ByVal paraFR As JS_ParaFR)
        ' iReturn is set to 1 before dispatch, so the caller gets 1 even for an unmatched ID or
        ' when the rights check stops the report.
        paraFR.iReturn = 1
        Select Case paraFR.MenuID
            Case "DM12" : Call DM_ARDebtLedger(paraFR)
            Case "DM13" : Call DM_ARLedger(paraFR)

            Case "DM32" : Call DM_APDebtLedger(paraFR)
            Case "DM33" : Call DM_APLedger(paraFR)

            Case "DM73" : Call DM_ObjLedger(paraFR)
        End Select
    End Sub
#Region "Khai bao menu Call"
    Public Sub DM_APDebtLedger(ByVal paraFR As JS_ParaFR)
        Dim aceptAllow As JS_MenuAllow = New JS_MenuAllow
        With aceptAllow
            ' All three keys must be set before AllowGet, because IsRun is read straight after it.
            .MenuID = "DM32" : .UserID = JS_Common.JS_LoginID : .BranchID = JS_Common.JS_BranchID
            .AllowGet()

            If .IsRun = False Then Exit Sub

            ' rptObj is typed Object, so the member calls below are late-bound and a misspelled
            ' member fails only at run time.
            Dim rptObj As Object = JS_Funs.JS_GetOpenedForm("DM_rptAPDebtLedger")

            ' An open report window is reused and given the new parameters rather than opened a
            ' second time.
            If rptObj Is Nothing Then rptObj = New DM_rptAPDebtLedger

            With rptObj
                .MenuAllow = aceptAllow
                ' The report gets the result of Clone, not the caller's paraFR object itself.
                .ParaFR = paraFR.Clone()
                ' IsThrilldown is True only during Show and Activate and is cleared right after,
                ' so only code run by showing or activating the form sees the drill-down flag.
                .ParaFR.IsThrilldown = True
                .MdiParent = JS_Common.JS_MainForm
                .Show()
                .Activate()
                .ParaFR.IsThrilldown = False
            End With
        End With
    End Sub
    Public Sub DM_APLedger(ByVal paraFR As JS_ParaFR)
        Dim aceptAllow As JS_MenuAllow = New JS_MenuAllow
        With aceptAllow
            ' This report alone is checked with BranchID "%" instead of the current branch.
            .MenuID = "DM33" : .UserID = JS_Common.JS_LoginID : .BranchID = "%"
            .AllowGet()

            If .IsRun = False Then Exit Sub

            Dim rptObj As Object = JS_Funs.JS_GetOpenedForm("DM_rptAPLedger")

            If rptObj Is Nothing Then rptObj = New DM_rptAPLedger

            With rptObj
                .MenuAllow = aceptAllow
                .ParaFR = paraFR.Clone()
                .ParaFR.IsThrilldown = True
                .MdiParent = JS_Common.JS_MainForm
                .Show()
                .Activate()
                .ParaFR.IsThrilldown = False
            End With
        End With
    End Sub

    'AR
    Public Sub DM_ARDebtLedger(ByVal paraFR As JS_ParaFR)
        ' Same pattern as the AP debt ledger, for menu DM12 and its report form.
        Dim aceptAllow As JS_MenuAllow = New JS_MenuAllow
        With aceptAllow
            .MenuID = "DM12" : .UserID = JS_Common.JS_LoginID : .BranchID = JS_Common.JS_BranchID
            .AllowGet()

            If .IsRun = False Then Exit Sub

            Dim rptObj As Object = JS_Funs.JS_GetOpenedForm("DM_rptARDebtLedger")

            If rptObj Is Nothing Then rptObj = New DM_rptARDebtLedger

            With rptObj
                .MenuAllow = aceptAllow
                .ParaFR = paraFR.Clone()
                .ParaFR.IsThrilldown = True
                .MdiParent = JS_Common.JS_MainForm
                .Show()
                .Activate()
                .ParaFR.IsThrilldown = False
            End With
        End With
    End Sub
    ''' <summary>
    ''' Same pattern for menu DM13, with the rights check on the current branch.
    ''' </summary>
    Public Sub DM_ARLedger(ByVal paraFR As JS_ParaFR)
        Dim aceptAllow As JS_MenuAllow = New JS_MenuAllow
        With aceptAllow
            .MenuID = "DM13" : .UserID = JS_Common.JS_LoginID : .BranchID = JS_Common.JS_BranchID
            .AllowGet()

            If .IsRun = False Then Exit Sub

            Dim rptObj As Object = JS_Funs.JS_GetOpenedForm("DM_rptARLedger")

            If rptObj Is Nothing Then rptObj = New DM_rptARLedger

            With rptObj
                .MenuAllow = aceptAllow
                .ParaFR = paraFR.Clone()
                .ParaFR.IsThrilldown = True
                .MdiParent = JS_Common.JS_MainForm
                .Show()
                .Activate()
                .ParaFR.IsThrilldown = False
            End With
        End With
    End Sub
    ''' <summary>
    ''' Same pattern for menu DM73 and the object ledger form.
    ''' </summary>
    Public Sub DM_ObjLedger(ByVal paraFR As JS_ParaFR)
        Dim aceptAllow As JS_MenuAllow = New JS_MenuAllow
        With aceptAllow
            .MenuID = "DM73" : .UserID = JS_Common.JS_LoginID : .BranchID = JS_Common.JS_BranchID
            .AllowGet()

            If .IsRun = False Then Exit Sub

            Dim rptObj As Object = JS_Funs.JS_GetOpenedForm("DM_rptObjLedger")

            If rptObj Is Nothing Then rptObj = New DM_rptObjLedger

            With rptObj
                .MenuAllow = aceptAllow
                .ParaFR = paraFR.Clone()
                .ParaFR.IsThrilldown = True
                .MdiParent = JS_Common.JS_MainForm
                .Show()
                .Activate()
                .ParaFR.IsThrilldown = False
            End With
        End With
    End Sub

#End Region
End Module
