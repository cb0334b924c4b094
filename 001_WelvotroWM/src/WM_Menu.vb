' Opens the screen for a menu ID: each ID in the first Select Case builds its form, which is shown
' as an MDI child of JS_MainForm. If a form of that name is already open, the new instance is
' disposed instead of shown. Any other ID goes to WM_MenuDlg for a modal dialog. At present no ID
' there gets a form, so it only pauses. Each form that is shown writes an AP_AuditLog entry with
' the menu ID and "Run".
Imports Welvotro.Libs
Imports DevExpress.XtraEditors
Imports Welvotro.AP
Imports Welvotro.AD

Public Module WM_Menu
    Public Sub WM_MenuMdi(_MenuAllow As JS_MenuAllow)
        Dim _Frm As JS_Form = Nothing
        Select Case _MenuAllow.MenuID
#Region "Normal"
            Case "WMU" : _Frm = New WM_frmNormCost

            Case "WM11" : _Frm = New WM_rptMaterialDebt 'Tình hình clđ
            Case "WM13" : _Frm = New WM_rptMaterialWV 'Nhập xuất
            Case "WM14" : _Frm = New WM_rptMaterialWS 'Doanh số sản phẩm - nguyên liệu
            Case "WM15" : _Frm = New WM_rptProductWS 'Doanh số bán hàng
            Case "WM17" : _Frm = New WM_rptMaterialTrial 'Báo cáo định mức
            Case "WM18" : _Frm = New WM_rptCompareM 'So Sánh
            Case "WM19" : _Frm = New WM_rptCompareF 'Khác biệt


            Case "WMZ1" : _Frm = New WM_frmNormCostReset

#End Region

            ' For these IDs _Frm stays Nothing, so the 100 ms sleep below also runs after
            ' WM_MenuDlg returns.
            Case Else : Call WM_MenuDlg(_MenuAllow)
        End Select

        If _Frm Is Nothing Then
            Threading.Thread.Sleep(100)
        Else
            ' When JS_IsOpenedForm finds an open form with this name, the freshly built instance
            ' is disposed rather than shown.
            If JS_IsOpenedForm(_Frm.Name, _MenuAllow) Then
                JS_WaitFormClose()
                _Frm.Dispose()
            Else
                With _Frm
                    .MenuAllow = _MenuAllow
                    .MdiParent = JS_MainForm
                    .Show()
                End With
                AP_AuditLog(_MenuAllow.MenuID, "Run", "", "", 0)
            End If
        End If
    End Sub

    Private Sub WM_MenuDlg(_MenuAllow As JS_MenuAllow)
        Dim _Frm As JS_Form = Nothing

        Select Case _MenuAllow.MenuID
            ' "MZ13" has no form assigned yet, so it leaves _Frm Nothing just like the Else
            ' branch, and the call ends in the sleep.
            Case "MZ13"

            Case Else
        End Select

        If _Frm Is Nothing Then
            Threading.Thread.Sleep(100)
        Else
            With _Frm
                .MenuAllow = _MenuAllow
                .ShowDialog(JS_MainForm)
            End With
            AP_AuditLog(_MenuAllow.MenuID, "Run", "", "", 0)
        End If
    End Sub

End Module
