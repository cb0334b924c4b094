' Turns a menu entry into an open form. HK_MenuMdi maps the menu ID to an MDI child and passes
' unlisted IDs to HK_MenuDlg, which maps a few more to modal dialogs. Each route attaches the
' JS_MenuAllow before showing the form, and writes a "Run" audit entry only once a form was shown.
' LangGet instead creates each Welvotro.HK type that derives directly from JS_Form, so its texts
' can be collected and stored.
Imports System.Reflection
Imports System.Threading
Imports Welvotro.Libs
Imports DevExpress.XtraEditors

Public Module HK_Menu
    Public Sub HK_MenuMdi(ByVal _MenuAllow As JS_MenuAllow)
        Dim frmMDI As JS_Form = Nothing
        Select Case _MenuAllow.MenuID
            Case "HKG1" : frmMDI = New HK_frmGoalG1
            Case "HKG2" : frmMDI = New HK_frmGoalG2
            Case "HKX1" : frmMDI = New HK_frmCollect
            Case "HKR1" : frmMDI = New HK_frmResultG1
            Case "HKR2" : frmMDI = New HK_frmResultG2
            Case "HKS" : frmMDI = New HK_frmSalaryEdit
            Case "HKB" : frmMDI = New HK_frmBonus
            Case "HKP" : frmMDI = New HK_frmRating
            Case "HKC" : frmMDI = New HK_frmClass
            Case "HKI1" : frmMDI = New HK_frmIndex1
            Case "HKI2" : frmMDI = New HK_frmIndex2
            Case "HKI3" : frmMDI = New HK_frmIndex3
            Case "HKI4" : frmMDI = New HK_frmIndex4
            Case "HKAZ" : frmMDI = New HK_frmRankList
            Case "HK21" : frmMDI = New HK_rptRating
            Case "HK51" : frmMDI = New HK_rptAdvance
            Case "HK52" : frmMDI = New HK_rptCard
            Case "HK53" : frmMDI = New HK_rptBonus
            Case "HK58" : frmMDI = New HK_rptSalary
            ' IDs not listed here go to the dialog route. frmMDI then stays Nothing, so the check
            ' below ends this call after the short pause, and the dialog route does its own audit
            ' logging.
            Case Else
                HK_MenuDlg(_MenuAllow)
        End Select
        If frmMDI Is Nothing Then
            Thread.Sleep(100) : Exit Sub
        End If
        ' When JS_IsOpenedForm reports a form of this name as open for the entry, the fresh
        ' instance is disposed without being shown and no audit entry is written.
        If (JS_IsOpenedForm(frmMDI.Name, _MenuAllow)) Then
            JS_WaitFormClose()
            frmMDI.Dispose()
            Exit Sub
        End If
        With frmMDI
            .MenuAllow = _MenuAllow
            .MdiParent = JS_MainForm
            .Show()
        End With
        AP.Func.AP_AuditLog(_MenuAllow.MenuID, "Run", "", "", "", 0D)
    End Sub

    Private Sub HK_MenuDlg(ByVal allow As JS_MenuAllow)
        Dim frmDLG As JS_Form = Nothing
        Select Case allow.MenuID
            Case "HKZ1" : frmDLG = New HK_frmBonusAdv
            Case "HKZ2" : frmDLG = New HK_frmBonusCalc
            Case "HKZ3" : frmDLG = New HK_frmRating_Calc
        End Select
        If frmDLG Is Nothing Then
            Thread.Sleep(100) : Exit Sub
        End If
        With frmDLG
            .MenuAllow = allow
            ' ShowDialog blocks until the dialog closes, so Dispose and the audit entry only
            ' happen afterwards.
            .ShowDialog(JS_MainForm)
            .Dispose()
        End With
        AP.Func.AP_AuditLog(allow.MenuID, "Run", "", "", "", 0D)
    End Sub

    Public Sub LangGet()
        Dim asm = Assembly.Load("Welvotro.HK")
        For Each typ In asm.GetTypes()
            ' Only the direct base type is compared, so forms that derive from JS_Form through
            ' another class are skipped.
            If typ.BaseType <> GetType(JS_Form) Then _
                Continue For
            ' Any exception skips that type and the scan moves on, including a type that fails to
            ' construct or does not cast to JS_Form.
            Try
                Dim frm = TryCast(Activator.CreateInstance(Type.GetType(typ.FullName)), JS_Form)
                Try
                    With frm.Lang
                        .GetText(frm)
                        ' A failed delete or save stops the whole scan.
                        If Not .LangDel() Then Exit Sub
                        If Not .LangSave() Then Exit Sub
                    End With
                Finally
                    If frm IsNot Nothing Then
                        frm.Close()
                        frm.Dispose()
                    End If
                End Try
            Catch ex As Exception
            End Try
        Next
    End Sub
End Module
