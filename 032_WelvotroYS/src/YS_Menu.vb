' Turns a menu ID into a new form and shows it as an MDI child of JS_MainForm, then writes a "Run"
' action log for that menu. IDs not listed in YS_MenuMdi go to YS_MenuDlg, which would show a
' modal dialog with the same log entry. Both paths pause briefly when no form was created.
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.Libs

Public Module YS_Menu
#Region "[===== 程式啟用 =====]"
    Public Sub YS_MenuMdi(ByVal allow As JS_MenuAllow)
        Dim frmMdi As JS_Form = Nothing

        ' Matching is exact string equality, so "YSZ" and "YSZ1" open different forms.
        Select Case allow.MenuID
            Case "YSC" : frmMdi = New YS_frmColor()
            Case "YSZ" : frmMdi = New YS_frmSize()
            Case "YSI" : frmMdi = New YS_frmItem()
            Case "YSS" : frmMdi = New YS_frmStore()
            Case "YSO" : frmMdi = New YS_frmObject()
            Case "YSB" : frmMdi = New YS_frmBarcode()
            Case "YSP" : frmMdi = New YS_frmPackage()
            Case "YSK" : frmMdi = New YS_frmPacking()
            Case "YSM" : frmMdi = New YS_frmScanB0()
            Case "YSR" : frmMdi = New YS_frmScanB1()
            Case "YSV" : frmMdi = New YS_frmScanB2()
            Case "YSN" : frmMdi = New YS_frmScanP0()
            Case "YSG" : frmMdi = New YS_frmScanP1()
            Case "YST" : frmMdi = New YS_frmScanP2()
            Case "YS1" : frmMdi = New YS_rpt1Product()
            Case "YS2" : frmMdi = New YS_rpt2Product()
            Case "YS3" : frmMdi = New YS_rpt3Package()
            Case "YS4" : frmMdi = New YS_rpt4Package()
            Case "YS5" : frmMdi = New YS_rpt5Packing()
            Case "YS6" : frmMdi = New YS_rpt6Package()
            Case "YS8" : frmMdi = New YS_rpt8Package()
            Case "YSZ1" : frmMdi = New YS_rptZDelivery()
            Case "YSZ2" : frmMdi = New YS_rptZProduct()
            Case "YSZ3" : frmMdi = New YS_rptZMaterial()

            ' In this branch frmMdi stays Nothing, so once the dialog path returns, the 100 ms
            ' pause below also runs.
            Case Else : YS_MenuDlg(allow) '非MDI表單
        End Select

        If frmMdi Is Nothing Then
            Threading.Thread.Sleep(100)
        ElseIf JS_IsOpenedForm(frmMdi.Name, allow) = True Then
            JS_WaitFormClose()
            frmMdi.Dispose()
        Else
            ' MenuAllow is set before Show, so the form already holds its permissions when Show
            ' raises its Load event.
            With frmMdi : .MenuAllow = allow
                .MdiParent = JS_MainForm
                .Show()
            End With

            ' The log is written only after a form was actually shown.
            Dim para As New JS_ParaFR() : With para
                .MenuID = allow.MenuID
                .CustomText = "Run"
                .OptionText = "Run"
            End With : YY_ActionLogs(para)
        End If

    End Sub
    Private Sub YS_MenuDlg(ByVal allow As JS_MenuAllow)
        Dim frmDlg As JS_Form = Nothing

        Select Case allow.MenuID
            Case "SSS" : '
            Case Else : '
        End Select

        If frmDlg Is Nothing Then
            Threading.Thread.Sleep(100)
        Else
            With frmDlg : .MenuAllow = allow
                .ShowDialog(JS_MainForm)
            End With

            Dim para As New JS_ParaFR() : With para
                .MenuID = allow.MenuID
                .CustomText = "Run"
                .OptionText = "Run"
            End With : YY_ActionLogs(para)
        End If
    End Sub
#End Region

End Module
