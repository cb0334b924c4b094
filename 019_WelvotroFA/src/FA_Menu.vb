' Opens the fixed-asset module's screens and reports from menu IDs, and supports drill-down into
' the card ledger report and the gathering of language text. FA_MenuMdi maps a menu ID to a new
' form, shows it as a child of the main MDI window, and writes an audit entry. FR_Call sends
' drill-down requests to FA_Ledger. FA_Ledger checks permission itself and reuses an open ledger
' report when there is one. LangGet builds every form in the Welvotro.FA assembly by reflection so
' that its text can be saved.
Option Compare Text
Imports System.Reflection
Imports Welvotro.Libs
Imports Welvotro.AP
Public Module FA_Menu
    Sub FA_MenuMdi(_MenuAllow As JS_MenuAllow)
        Dim mForm As JS_Form = Nothing
        ' Option Compare Text makes these string cases case-insensitive. An ID that matches no
        ' case leaves mForm as Nothing.
        Select Case _MenuAllow.MenuID
            Case "FL" : mForm = New FA_frmAssetList
            Case "FN" : mForm = New FA_frmPurchase
            Case "FT" : mForm = New FA_frmReturn
            Case "FA" : mForm = New FA_frmAdjust
            Case "FB" : mForm = New FA_frmAssetBal
            Case "FS" : mForm = New FA_frmLiquidation
            Case "FP" : mForm = New FA_frmDepreciation
            Case "FST" : mForm = New FA_frmRecord
            Case "FD" : mForm = New FA_frmPreCostList
            Case "FE" : mForm = New FA_frmPreCostAllo
            Case "FC" : mForm = New FA_frmPreCostCalc

            Case "FA51" : mForm = New FA_rptDepreciation
            Case "FA52" : mForm = New FA_rptCardLedger
            Case "FA53" : mForm = New FA_rptPurchase
            Case "FA54" : mForm = New FA_rptLiquidation
            Case "FA55" : mForm = New FA_rptPausing
            Case "FA71" : mForm = New FA_rptPreCostAllo
        End Select

        ' For an unknown ID the method pauses briefly and returns, so no form is shown and no
        ' audit entry is written.
        If mForm Is Nothing Then
            Threading.Thread.Sleep(100)
            Exit Sub
        End If
        ' When JS_IsOpenedForm reports the form as already open, the new instance is disposed
        ' without being shown.
        If JS_IsOpenedForm(mForm.Name, _MenuAllow) Then
            JS_WaitFormClose()
            mForm.Dispose()
            Exit Sub
        End If

        With mForm
            .MenuAllow = _MenuAllow
            .MdiParent = JS_MainForm
            .Show()
        End With
        ' The audit entry is written only after a form has been shown.
        Func.AP_AuditLog(_MenuAllow.MenuID, "Run", "", "", 0)
    End Sub
    Public Sub FR_Call(_ParaFR As JS_ParaFR)
        ' iReturn is set to 1 before dispatch, so it stays 1 even when no case matches the menu
        ' ID.
        _ParaFR.iReturn = 1
        Select Case _ParaFR.MenuID
            Case "FA52" : FA_Ledger(_ParaFR)
        End Select
    End Sub
    ''' <summary>
    ''' Builds its own permission object for FA52 across all branches ("%"). If the user may not run
    ''' it, the method exits silently.
    ''' </summary>
    Sub FA_Ledger(_ParaFR As JS_ParaFR)
        Dim mMenuAllow As New JS_MenuAllow
        With mMenuAllow
            .MenuID = "FA52"
            .UserID = JS_LoginID
            .BranchID = "%"
            .AllowLoad()
            If Not .IsRun Then Exit Sub
        End With

        ' Reuses an open ledger report if one exists; otherwise a new one is created.
        Dim mForm = JS_GetOpenedForm("FA_rptCardLedger")
        If mForm Is Nothing Then mForm = New FA_rptCardLedger
        With mForm
            .MenuAllow = mMenuAllow
            .ParaFR = _ParaFR
            ' IsThrilldown is true only during Show and Activate and is reset afterwards, so later
            ' actions on the form see it as false.
            .ParaFR.IsThrilldown = True
            .MdiParent = JS_Common.JS_MainForm
            .Show()
            .Activate()
            .ParaFR.IsThrilldown = False
        End With
    End Sub

    Sub LangGet()
        Dim mAsse = System.Reflection.Assembly.Load("Welvotro.FA")
        For Each T As Type In mAsse.GetTypes
            ' Only types whose direct base type is JS_Form are matched, so deeper subclasses are
            ' skipped.
            If T.BaseType Is GetType(JS_Form) Then
                Try
                    Dim mForm = TryCast(Activator.CreateInstance(Type.GetType(T.FullName)), JS_Form)
                    Try
                        With mForm.Lang
                            .GetText(mForm)
                            ' A failed delete or save ends the whole scan, not just the current
                            ' form. The Finally block still closes and disposes that form.
                            If Not .LangDel Then Exit Sub
                            If Not .LangSave Then Exit Sub
                        End With
                    Finally
                        If mForm IsNot Nothing Then
                            mForm.Close()
                            mForm.Dispose()
                        End If
                    End Try
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub
End Module
