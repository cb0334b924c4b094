' Routes a menu ID to the quality-control form it opens, shows that form as an MDI child of
' JS_MainForm and writes a "Run" audit entry through AP_AuditLog. IDs without a case in QC_MenuMdi
' go on to QC_MenuDlg, which follows the same pattern but shows a modal dialog. FR_Call reports
' through iReturn whether a report menu can be loaded. LangGet walks the Welvotro.QC assembly,
' creates each form once and has its Lang object collect, delete and save that form's texts.
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.FR

Public Module QC_Menu
    ''' <summary>
    ''' Each recognised MenuID creates a fresh form instance. The duplicate check below runs only
    ''' after creation, because it needs the form's Name.
    ''' </summary>
    Public Sub QC_MenuMdi(ByVal _MenuAllow As JS_MenuAllow)
        Dim fmMain As JS_Form = Nothing
        Select Case _MenuAllow.MenuID
            '=========================================================================================================================
            Case "QC"
                fmMain = New QC_frmCheck
            '=========================================================================================================================
            Case "QCS"
                fmMain = New QC_frmStandard
            '=========================================================================================================================
            Case "QCC"
                fmMain = New QC_frmQCMode
            '=========================================================================================================================
            Case "QCA"
                fmMain = New QC_frmErrorLevel
            '=========================================================================================================================
            Case "QCB"
                fmMain = New QC_frmErrorGrp
            '=========================================================================================================================
            Case "QCE"
                fmMain = New QC_frmErrorList
            '=========================================================================================================================
            Case "QC51"
                fmMain = New QC_rptError
            '=========================================================================================================================
            Case "QC52"
                fmMain = New QC_rptItem
            '=========================================================================================================================
            Case Else
                QC_MenuDlg(_MenuAllow)
            '=========================================================================================================================
        End Select

        ' No form here means the ID was handed to QC_MenuDlg. Nothing is shown by this method and
        ' no audit entry is written; the call returns after a short pause.
        If fmMain Is Nothing Then System.Threading.Thread.Sleep(100) : Exit Sub
        ' When JS_IsOpenedForm reports this form as already open for the menu, the new instance is
        ' disposed without being shown. The call then ends before the audit entry is written.
        If JS_IsOpenedForm(fmMain.Name, _MenuAllow) Then JS_WaitFormClose() : fmMain.Dispose() : Exit Sub

        With fmMain
            ' MenuAllow is assigned before Show, so the form already has its menu rights when it
            ' loads.
            .MenuAllow = _MenuAllow
            .MdiParent = JS_MainForm
            .Show()
        End With
        ' The audit entry is written only after a form was actually shown.
        AP_AuditLog(_MenuAllow.MenuID, "Run", "", "", 0D)
    End Sub
    Private Sub QC_MenuDlg(ByVal _MenuAllow As JS_MenuAllow)
        Dim fmMain As JS_Form = Nothing
        Select Case _MenuAllow.MenuID
            Case ""
            '=========================================================================================================================
            Case Else
            '=========================================================================================================================
        End Select

        If fmMain Is Nothing Then Threading.Thread.Sleep(100) : Exit Sub

        With fmMain
            .MenuAllow = _MenuAllow
            .ShowDialog(JS_MainForm)
        End With
        AP_AuditLog(_MenuAllow.MenuID, "Run", "", "", 0D)
    End Sub
    Public Sub FR_Call(ByVal _ParaFR As JS_ParaFR)
        _ParaFR.iReturn = 1 '该功能是否支持加载，支持加载 _ParaFR.iReturn = 1，不支持加载 _ParaFR.iReturn = 0
        Select Case _ParaFR.MenuID
            '===================================================================================
            Case "SM61"
            '===================================================================================
        End Select
    End Sub
    Public Sub LangGet()
        Dim asmLang As System.Reflection.Assembly = System.Reflection.Assembly.Load("Welvotro.QC")
        Dim atyName As Type() = asmLang.GetTypes
        ' Only types whose direct base is JS_Form are taken. A form that derives from another
        ' JS_Form subclass is skipped.
        For Each atyItem As Type In atyName
            If atyItem.BaseType Is GetType(JS_Form) Then
                ' Any exception while handling one type is swallowed, so the loop moves on to the
                ' next type.
                Try
                    Dim _fmName As String = atyItem.FullName
                    Using _fmMain As JS_Form = TryCast(Activator.CreateInstance(System.Type.GetType(_fmName)), JS_Form)

                    With _fmMain.Lang
                        .GetText(_fmMain)
                        ' A failed delete or save stops the whole pass; the current form is
                        ' still disposed.
                        If .LangDel = False Then Exit Sub
                        If .LangSave = False Then Exit Sub
                    End With

                    _fmMain.Close()
                    End Using
                Catch ex As Exception

                End Try
            End If
        Next
    End Sub
End Module
