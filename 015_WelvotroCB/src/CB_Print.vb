' Handles report calls from other screens by menu ID. CB_Ledger checks the current user's rights
' for CB11 across all branches and either reuses an open ledger report or creates one. It then
' shows the report with the passed parameters.
Option Compare Text

Public Module CB_Print

    Public Sub FR_Call(ByVal _ParaFR As Libs.JS_ParaFR)
        ' iReturn is set to 1 for every call, even when the menu ID matches no case.
        _ParaFR.iReturn = 1
        Select Case _ParaFR.MenuID
            Case "CB11" : CB_Ledger(_ParaFR)
        End Select
    End Sub

    Public Sub CB_Ledger(ByVal _ParaFR As Libs.JS_ParaFR)
        Dim _allow As New Libs.JS_MenuAllow
        With _allow
            .MenuID = "CB11"
            .UserID = Libs.JS_Common.JS_LoginID
            .BranchID = "%"
            .AllowLoad()
            If .IsRun = False Then Exit Sub
        End With
        Dim _form = Libs.JS_Funs.JS_GetOpenedForm("CB_rptLedger")
        If _form Is Nothing Then _form = New CB_rptLedger
        With _form
            .MenuAllow = _allow
            .ParaFR = _ParaFR
            ' IsThrilldown is true only while Show and Activate run, and it is reset to False
            ' right after.
            .ParaFR.IsThrilldown = True
            .MdiParent = Libs.JS_Common.JS_MainForm
            .Show()
            .Activate()
            .ParaFR.IsThrilldown = False
        End With

    End Sub


End Module
