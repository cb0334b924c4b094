' Opens permission-checked report windows for the purchase module, keyed by menu ID. FR_Call maps
' a menu ID to one of the report subs. Each sub builds a JS_MenuAllow for the logged-in user and
' the branch in paraFR, and returns quietly if the check fails. Otherwise it reuses an already
' open form or creates one, hands it the allowance and paraFR, and shows it as a child of
' JS_MainForm.
Option Compare Text

Imports Welvotro.Libs

Public Module PM_Print
    Public Sub FR_Call(ByVal paraFR As JS_ParaFR)
        ' iReturn is set to 1 before dispatch, so it stays 1 even when no case matches or the
        ' permission check stops the sub.
        paraFR.iReturn = 1

        ' Option Compare Text makes these comparisons case-insensitive, so "pm61" selects the same
        ' case as "PM61"; an unknown ID falls through and does nothing.
        Select Case paraFR.MenuID
            Case "PM61" : PRtrack(paraFR)
            Case "PM62" : PRcomp(paraFR)
            Case "PM63" : PRorder(paraFR)
            Case "PM81" : POTrial(paraFR)
            Case "PM85" : POparent(paraFR)
            Case "PM83" : PODev(paraFR)
        End Select
    End Sub

    Public Sub PRtrack(ByVal paraFR As JS_ParaFR)
        ' The menu ID set here must match the one FR_Call dispatched on, because AllowGet judges
        ' permission for this ID, user and branch.
        Dim oAllow As New JS_MenuAllow
        With oAllow
            .MenuID = "PM61"
            .UserID = JS_LoginID
            .BranchID = paraFR.BranchID
            .AllowGet()
            ' When IsRun is False the sub returns without opening or activating any form and
            ' without a message.
            If .IsRun = False Then
                Return
            End If
        End With

        ' Reusing an open form keeps a single window per report; because oForm is typed Object,
        ' the property names below are bound only at run time.
        Dim oForm As Object = JS_GetOpenedForm("PM_rptPRtrack")
        If oForm Is Nothing Then oForm = New PM_rptPRtrack
        With oForm
            .MenuAllow = oAllow
            .ParaFR = paraFR
            ' IsThrilldown is True only while Show and Activate run, and is set back to False
            ' after they return.
            .ParaFR.IsThrilldown = True
            ' MdiParent must be set before Show so the form opens inside the main window.
            .MdiParent = JS_MainForm
            .Show()
            .Activate()
            .ParaFR.IsThrilldown = False
        End With
    End Sub

    ''' <summary>
    ''' Same pattern as PRtrack, for menu PM62 and PM_rptPRcomp.
    ''' </summary>
    Public Sub PRcomp(ByVal paraFR As JS_ParaFR)
        Dim oAllow As New JS_MenuAllow
        With oAllow
            .MenuID = "PM62"
            .UserID = JS_LoginID
            .BranchID = paraFR.BranchID
            .AllowGet()
            If .IsRun = False Then
                Return
            End If
        End With

        Dim oForm As Object = JS_GetOpenedForm("PM_rptPRcomp")
        If oForm Is Nothing Then oForm = New PM_rptPRcomp
        With oForm
            .MenuAllow = oAllow
            .ParaFR = paraFR
            .ParaFR.IsThrilldown = True
            .MdiParent = JS_MainForm
            .Show()
            .Activate()
            .ParaFR.IsThrilldown = False
        End With
    End Sub
    ''' <summary>
    ''' Same pattern as PRtrack, for menu PM63 and PM_rptPRorder.
    ''' </summary>
    Public Sub PRorder(ByVal paraFR As JS_ParaFR)
        Dim oAllow As New JS_MenuAllow
        With oAllow
            .MenuID = "PM63"
            .UserID = JS_LoginID
            .BranchID = paraFR.BranchID
            .AllowGet()
            If .IsRun = False Then
                Return
            End If
        End With

        Dim oForm As Object = JS_GetOpenedForm("PM_rptPRorder")
        If oForm Is Nothing Then oForm = New PM_rptPRorder
        With oForm
            .MenuAllow = oAllow
            .ParaFR = paraFR
            .ParaFR.IsThrilldown = True
            .MdiParent = JS_MainForm
            .Show()
            .Activate()
            .ParaFR.IsThrilldown = False
        End With
    End Sub
    Public Sub POTrial(ByVal paraFR As JS_ParaFR)
        Dim oAllow As New JS_MenuAllow
        With oAllow
            .MenuID = "PM81"
            .UserID = JS_LoginID
            .BranchID = paraFR.BranchID
            .AllowGet()
            If .IsRun = False Then
                Return
            End If
        End With

        ' The open-form lookup uses the name PM_rptPOSummary, while a new instance is created as
        ' PM_rptPOTrial.
        Dim oForm As Object = JS_GetOpenedForm("PM_rptPOSummary")
        If oForm Is Nothing Then oForm = New PM_rptPOTrial
        With oForm
            .MenuAllow = oAllow
            .ParaFR = paraFR
            .ParaFR.IsThrilldown = True
            .MdiParent = JS_MainForm
            .Show()
            .Activate()
            .ParaFR.IsThrilldown = False
        End With
    End Sub
    ''' <summary>
    ''' Same pattern as PRtrack, for menu PM83 and PM_rptPOLogs.
    ''' </summary>
    Public Sub PODev(ByVal paraFR As JS_ParaFR)
        Dim oAllow As New JS_MenuAllow
        With oAllow
            .MenuID = "PM83"
            .UserID = JS_LoginID
            .BranchID = paraFR.BranchID
            .AllowGet()
            If .IsRun = False Then
                Return
            End If
        End With

        Dim oForm As Object = JS_GetOpenedForm("PM_rptPOLogs")
        If oForm Is Nothing Then oForm = New PM_rptPOLogs
        With oForm
            .MenuAllow = oAllow
            .ParaFR = paraFR
            .ParaFR.IsThrilldown = True
            .MdiParent = JS_MainForm
            .Show()
            .Activate()
            .ParaFR.IsThrilldown = False
        End With
    End Sub
    ''' <summary>
    ''' FR_Call has no case that calls this sub; the permission check uses menu ID PM84.
    ''' </summary>
    Public Sub POSchd(ByVal paraFR As JS_ParaFR)
        Dim oAllow As New JS_MenuAllow
        With oAllow
            .MenuID = "PM84"
            .UserID = JS_LoginID
            .BranchID = paraFR.BranchID
            .AllowGet()
            If .IsRun = False Then
                Return
            End If
        End With

        Dim oForm As Object = JS_GetOpenedForm("PM_rptPOSchd")
        If oForm Is Nothing Then oForm = New PM_rptPOSchd
        With oForm
            .MenuAllow = oAllow
            .ParaFR = paraFR
            .ParaFR.IsThrilldown = True
            .MdiParent = JS_MainForm
            .Show()
            .Activate()
            .ParaFR.IsThrilldown = False
        End With
    End Sub
    ''' <summary>
    ''' Same pattern as PRtrack, for menu PM85 and PM_rptPOparent.
    ''' </summary>
    Public Sub POparent(ByVal paraFR As JS_ParaFR)
        Dim oAllow As New JS_MenuAllow
        With oAllow
            .MenuID = "PM85"
            .UserID = JS_LoginID
            .BranchID = paraFR.BranchID
            .AllowGet()
            If .IsRun = False Then
                Return
            End If
        End With

        Dim oForm As Object = JS_GetOpenedForm("PM_rptPOparent")
        If oForm Is Nothing Then oForm = New PM_rptPOparent
        With oForm
            .MenuAllow = oAllow
            .ParaFR = paraFR
            .ParaFR.IsThrilldown = True
            .MdiParent = JS_MainForm
            .Show()
            .Activate()
            .ParaFR.IsThrilldown = False
        End With
    End Sub
End Module
