' Opens inventory report forms as child windows of the main form. FR_Call routes three menu IDs to
' their launchers, and the other launchers are called by name. Each launcher checks the user's
' rights for a menu ID and branch, and returns silently if they are not allowed. Otherwise it
' reuses the open form of that name or creates one, hands it the rights and parameters, then shows
' and activates it. The parameter object's drill-down flag is True only while Show and Activate
' run. Option Compare Text makes every string comparison here, including the menu ID match, ignore
' case.
Option Compare Text
#Region "Refrence"
Imports DevExpress.XtraCharts
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

Imports DevExpress.LookAndFeel
Imports Welvotro.Libs
Imports System.Windows.Forms
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.SVR
Imports System.Data.SqlClient
#End Region

Public Module IM_Print

    Public Sub FR_Call(ByVal paraFR As JS_ParaFR)
        ' iReturn is set to 1 before the match, so the caller gets 1 even for an unmatched ID,
        ' denied rights or an early exit.
        paraFR.iReturn = 1
        ' With text comparison, "im13" also selects the ledger; an ID outside these three cases
        ' does nothing more.
        Select Case paraFR.MenuID
            Case "IM13"
                IM_Ledger(paraFR)
            Case "IM14"
                IM_Card(paraFR)
            Case "IM94"
                IM_Confirm(paraFR)
        End Select
    End Sub

    ''' <summary>
    ''' Opens the IM13 ledger report: a new form if none of that name is open, otherwise the open
    ''' one is brought forward with the new parameters.
    ''' </summary>
    Public Sub IM_Ledger(ByVal paraFR As JS_ParaFR)
        Dim menuAllow As New JS_MenuAllow
        With menuAllow
            .MenuID = "IM13"
            .UserID = JS_LoginID
            .BranchID = paraFR.BranchID
            .AllowGet()
            ' AllowGet fills IsRun for this user, branch and menu; when it is False the sub
            ' returns before any form is looked up, so nothing appears.
            If Not .IsRun Then Exit Sub
        End With
        ' Held as Object, so MenuAllow, ParaFR and the other members are bound at run time; a form
        ' lacking one fails only when that line runs.
        Dim frm_Rpt As Object = JS_GetOpenedForm("IM_rpt13Ledger")
        If frm_Rpt Is Nothing Then
            frm_Rpt = New IM_rpt13Ledger
        End If
        With frm_Rpt
            .MenuAllow = menuAllow
            ' On a reused form this replaces the earlier request's parameters with the current
            ' ones.
            .ParaFR = paraFR
            ' The flag is True only for Show and Activate, so code run during them sees a
            ' drill-down; it is reset right after, so later activations see False.
            .ParaFR.IsThrilldown = True
            .MdiParent = JS_MainForm
            .Show()
            .Activate()
            .ParaFR.IsThrilldown = False
        End With
    End Sub


    ''' <summary>
    ''' IM14 card report, with the same rights check and open-or-reuse steps as IM_Ledger.
    ''' </summary>
    Public Sub IM_Card(ByVal paraFR As JS_ParaFR)
        Dim menuAllow As New JS_MenuAllow
        With menuAllow
            .MenuID = "IM14"
            .UserID = JS_LoginID
            .BranchID = paraFR.BranchID
            .AllowGet()
            If Not .IsRun Then Exit Sub
        End With
        Dim frm_Rpt As Object = JS_GetOpenedForm("IM_rpt14Card")
        If frm_Rpt Is Nothing Then
            frm_Rpt = New IM_rpt14Card
        End If
        With frm_Rpt
            .MenuAllow = menuAllow
            .ParaFR = paraFR
            .ParaFR.IsThrilldown = True
            .MdiParent = JS_MainForm
            .Show()
            .Activate()
            .ParaFR.IsThrilldown = False
        End With
    End Sub


    ''' <summary>
    ''' IM94 entry; rights are checked under IM94 and the form opened is IM_rpt94Card.
    ''' </summary>
    Public Sub IM_Confirm(ByVal paraFR As JS_ParaFR)
        Dim menuAllow As New JS_MenuAllow
        With menuAllow
            .MenuID = "IM94"
            .UserID = JS_LoginID
            .BranchID = paraFR.BranchID
            .AllowGet()
            If Not .IsRun Then Exit Sub
        End With
        Dim frm_Rpt As Object = JS_GetOpenedForm("IM_rpt94Card")
        If frm_Rpt Is Nothing Then
            frm_Rpt = New IM_rpt94Card
        End If
        With frm_Rpt
            .MenuAllow = menuAllow
            .ParaFR = paraFR
            .ParaFR.IsThrilldown = True
            .MdiParent = JS_MainForm
            .Show()
            .Activate()
            .ParaFR.IsThrilldown = False
        End With
    End Sub

    ' Trial
    Public Sub IM_IXTrial(ByVal paraFR As JS_ParaFR)
        ' IM82 trial report; FR_Call does not dispatch this ID, so it is reached only by calling
        ' this sub.
        Dim menuAllow As New JS_MenuAllow
        With menuAllow
            .MenuID = "IM82"
            .UserID = JS_LoginID
            .BranchID = paraFR.BranchID
            .AllowGet()
            If Not .IsRun Then Exit Sub
        End With
        Dim frm_Rpt As Object = JS_GetOpenedForm("IM_rpt82MoveTrial")
        If frm_Rpt Is Nothing Then
            frm_Rpt = New IM_rpt82MoveTrial
        End If
        With frm_Rpt
            .MenuAllow = menuAllow
            .ParaFR = paraFR
            .ParaFR.IsThrilldown = True
            .MdiParent = JS_MainForm
            .Show()
            .Activate()
            .ParaFR.IsThrilldown = False
        End With
    End Sub

    ''' <summary>
    ''' IM42 trial report, same steps as IM_Ledger.
    ''' </summary>
    Public Sub RStrial42(ByVal paraFR As JS_ParaFR)
        Dim menuAllow As New JS_MenuAllow
        With menuAllow
            .MenuID = "IM42"
            .UserID = JS_LoginID
            .BranchID = paraFR.BranchID
            .AllowGet()
            If Not .IsRun Then Exit Sub
        End With
        Dim frm_Rpt As Object = JS_GetOpenedForm("IM_rpt42IStrial")
        If frm_Rpt Is Nothing Then
            frm_Rpt = New IM_rpt42IStrial
        End If
        With frm_Rpt
            .MenuAllow = menuAllow
            .ParaFR = paraFR
            .ParaFR.IsThrilldown = True
            .MdiParent = JS_MainForm
            .Show()
            .Activate()
            .ParaFR.IsThrilldown = False
        End With
    End Sub

    ''' <summary>
    ''' IM43 trial report, same steps as IM_Ledger.
    ''' </summary>
    Public Sub RStrial43(ByVal paraFR As JS_ParaFR)
        Dim menuAllow As New JS_MenuAllow
        With menuAllow
            .MenuID = "IM43"
            .UserID = JS_LoginID
            .BranchID = paraFR.BranchID
            .AllowGet()
            If Not .IsRun Then Exit Sub
        End With
        Dim frm_Rpt As Object = JS_GetOpenedForm("IM_rpt43Irtrial")
        If frm_Rpt Is Nothing Then
            frm_Rpt = New IM_rpt43IRtrial
        End If
        With frm_Rpt
            .MenuAllow = menuAllow
            .ParaFR = paraFR
            .ParaFR.IsThrilldown = True
            .MdiParent = JS_MainForm
            .Show()
            .Activate()
            .ParaFR.IsThrilldown = False
        End With
    End Sub

    ''' <summary>
    ''' The stock of an item by location (IM_rptLocalTrial), drilled down from a lot report's row under
    ''' that report's menu; the same open-or-reuse steps as IM_Ledger.
    ''' </summary>
    Public Sub IM_Local(ByVal paraFR As JS_ParaFR)
        Dim menuAllow As New JS_MenuAllow
        With menuAllow
            ' With a paraFR.MenuID of "IM42", a user with IM42 rights can open this form; no
            ' separate menu ID is checked for it.
            .MenuID = paraFR.MenuID
            .UserID = JS_LoginID
            .BranchID = paraFR.BranchID
            .AllowGet()
            If Not .IsRun Then Exit Sub
        End With
        Dim frm_Rpt As Object = JS_GetOpenedForm("IM_rptLocalTrial")
        If frm_Rpt Is Nothing Then
            frm_Rpt = New IM_rptLocalTrial
        End If
        With frm_Rpt
            .MenuAllow = menuAllow
            .ParaFR = paraFR
            .ParaFR.IsThrilldown = True
            .MdiParent = JS_MainForm
            .Show()
            .Activate()
            .ParaFR.IsThrilldown = False
        End With
    End Sub

End Module
