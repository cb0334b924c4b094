' Option Compare Text makes string comparisons ignore case, so Select Case matches "mz52" as well
' as "MZ52". FR_Call sets iReturn to 1 and sends a menu request to a report opener, and MZ52 is
' the only case it handles. Each opener looks up the current login's permission for its menu and
' branch, and stops if the menu may not run. Otherwise it reuses the report form if one is already
' open, or creates one. It passes in the permission and parameters and shows the form inside the
' main MDI window.
Option Compare Text
Imports Welvotro.Libs

Public Module MZ_Print
    Sub FR_Call(paraFR As JS_ParaFR)
        paraFR.iReturn = 1
        Select Case paraFR.MenuID
            Case "MZ52"
                MZ_RealCard(paraFR)
        End Select
    End Sub

    Public Sub MZ_RealCard(paraFR As JS_ParaFR)
        Dim tblAllow As New JS_MenuAllow With {.MenuID = "MZ52", .UserID = JS_LoginID, .BranchID = paraFR.BranchID}
        tblAllow.AllowGet()
        If Not tblAllow.IsRun Then Exit Sub

        ' Typing the form as Object means the members used in the With block are resolved at run
        ' time.
        Dim frmRun = CType(JS_GetOpenedForm("MZ_rptRealCard"), Object)
        If frmRun Is Nothing Then frmRun = New MZ_rptRealCard
        With frmRun
            .MenuAllow = tblAllow
            .ParaFR = paraFR
            ' IsThrilldown is True only while Show and Activate run. It is reset on the same
            ' shared parameter object afterwards.
            .ParaFR.IsThrilldown = True
            .MdiParent = JS_MainForm
            .Show() : .Activate()
            .ParaFR.IsThrilldown = False
        End With
    End Sub

    Public Sub MZ_NormCard(paraFR As JS_ParaFR)
        Dim tblAllow As New JS_MenuAllow With {.MenuID = "MZ62", .UserID = JS_LoginID, .BranchID = paraFR.BranchID}
        tblAllow.AllowGet()
        If Not tblAllow.IsRun Then Exit Sub

        Dim frmRun = CType(JS_GetOpenedForm("MZ_rptNormCard"), Object)
        If frmRun Is Nothing Then frmRun = New MZ_rptNormCard
        With frmRun
            .MenuAllow = tblAllow
            .ParaFR = paraFR
            .ParaFR.IsThrilldown = True
            .MdiParent = JS_MainForm
            .Show() : .Activate()
            .ParaFR.IsThrilldown = False
        End With
    End Sub
End Module
