' Opens the screen for a menu entry: "SCO" and "SCI" each build an SC_frmItem, which is shown as a
' child window inside JS_MainForm, and any other ID is passed to SC_MenuDlg for modal dialogs.
' Option Compare Text makes these Select Case string matches case-insensitive. A child form is
' shown only when JS_IsOpenedForm does not report one with the same Name already open. Every form
' that is actually shown writes a "Run" audit entry for its menu ID.
Option Compare Text
Imports System.Threading
Imports DevExpress.ClipboardSource.SpreadsheetML
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.VT_Common
Imports Welvotro.Libs.JS_Object
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.AP
Imports Welvotro.AP.Func

Public Module SC_Menu

    Public Sub SC_MenuMdi(_MenuAllow As JS_MenuAllow)
        Dim frm As JS_Form = Nothing
        Select Case _MenuAllow.MenuID
            Case "SCO" 'Hang xuat cong
                frm = New SC_frmItem With
                {
                    .Text = "Hàng ra cổng",
                    .Name = "SC_frmItemOut"
                }
            Case "SCI" 'Hang nhap cong
                frm = New SC_frmItem With
                {
                    .Text = "Hàng vào cổng",
                    .Name = "SC_frmItemIn"
                }

            Case Else
                SC_MenuDlg(_MenuAllow)

        End Select

        ' Reached after SC_MenuDlg has already run for unmatched IDs, so only the MDI path
        ' continues past here.
        If frm Is Nothing Then
            Thread.Sleep(100)
            Exit Sub
        End If

        If JS_IsOpenedForm(frm.Name, _MenuAllow) Then
            JS_WaitFormClose()
            frm.Dispose()
        Else
            ' The new instance is wired to its menu rights before showing, so the form can read
            ' them while it opens.
            With frm
                .MenuAllow = _MenuAllow
                .MdiParent = JS_MainForm
                .Show()
            End With

            AP_AuditLog(_MenuAllow.MenuID, "Run", "", "", 0D)

        End If

    End Sub

    Private Sub SC_MenuDlg(_MenuAllow As JS_MenuAllow)

        Dim frm As JS_Form = Nothing

        Select Case _MenuAllow.MenuID
            Case "MZ13"
        End Select

        ' IDs with no dialog assigned leave frm as Nothing and return without showing or auditing.
        If frm Is Nothing Then
            Thread.Sleep(100)
            Exit Sub
        End If

        With frm
            .MenuAllow = _MenuAllow
            .ShowDialog(JS_MainForm)
        End With

        AP_AuditLog(_MenuAllow.MenuID, "Run", "", "", 0D)

    End Sub


End Module
