' Holds the import and lock actions of the employee list form. Each import button opens an Excel
' import dialog with its own template name. On OK it runs the matching import on the employee
' list, then DetailLoad to refresh, while a wait form is shown. The lock button hands the grid's
' checked rows to a lock dialog and then re-runs the find bar's search.
Imports Welvotro.Libs
Partial Public Class HR_frmEmpList
    Inherits Welvotro.Libs.JS_Form

#Region "Khai báo biến cấp Form"

    ''' <summary>
    ''' Declared WithEvents, so Handles clauses on this form can respond to the list's events.
    ''' </summary>
    Private WithEvents _List As New HR_clsEmpList

#End Region

#Region "Chuẩn IPO của mindmap"
    ''' <summary>
    ''' Each import keeps the import flyout open while its dialog is up, since a click on the modal
    ''' dialog would otherwise count as an outer click; the setting is restored at the end.
    ''' </summary>
    Private Sub btnAddr_Click(sender As Object, e As EventArgs) Handles btnAddr.Click
        flpImp.Options.CloseOnOuterClick = False
        Dim Form = New AP_ImportExcel With {
                .Excel = "HRER.xlsx"
        }
        ' Nothing is imported when the dialog is cancelled; the dialog is still disposed and the
        ' flyout is closed below.
        If Form.ShowDialog() = DialogResult.OK Then
            ' The wait form stays up through both the import and the DetailLoad refresh.
            JS_WaitFormShow()
            List.Excel_Addr()
            DetailLoad()
            JS_WaitFormClose()
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' explicitly.
        Form.Dispose()
        Form = Nothing
        flpImp.HidePopup()
        flpImp.Options.CloseOnOuterClick = True
    End Sub

    'Nhập ngân hàng
    Private Sub btnBank_Click(sender As Object, e As EventArgs) Handles btnBank.Click
        ' Follows the same sequence as the address import, with the bank template and Excel_Bank.
        flpImp.Options.CloseOnOuterClick = False
        Dim Form = New AP_ImportExcel With {
                .Excel = "HREB.xlsx"
        }
        If Form.ShowDialog() = DialogResult.OK Then
            JS_WaitFormShow()
            List.Excel_Bank()
            DetailLoad()
            JS_WaitFormClose()
        End If
        Form.Dispose()
        Form = Nothing
        flpImp.HidePopup()
        flpImp.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnFamily_Click(sender As Object, e As EventArgs) Handles btnFamily.Click
        ' Follows the same sequence, with the family template and Excel_Family.
        flpImp.Options.CloseOnOuterClick = False
        Dim Form = New AP_ImportExcel With {
                .Excel = "HREF.xlsx"
        }
        If Form.ShowDialog() = DialogResult.OK Then
            JS_WaitFormShow()
            List.Excel_Family()
            DetailLoad()
            JS_WaitFormClose()
        End If
        Form.Dispose()
        Form = Nothing
        flpImp.HidePopup()
        flpImp.Options.CloseOnOuterClick = True
    End Sub

    'Nhập nghỉ việc
    Private Sub btnQuit_Click(sender As Object, e As EventArgs) Handles btnQuit.Click
        flpImp.Options.CloseOnOuterClick = False
        Dim Form = New AP_ImportExcel With {
                .Excel = "HREQ.xlsx"
        }
        If Form.ShowDialog() = DialogResult.OK Then
            JS_WaitFormShow()
            List.Excel_Quit()
            DetailLoad()
            JS_WaitFormClose()
        End If
        Form.Dispose()
        Form = Nothing
        flpImp.HidePopup()
        flpImp.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnLock_Click(sender As Object, e As EventArgs) Handles btnLock.Click
        ' Nothing happens unless at least one row is checked in the grid's check-box selection; in
        ' that case the flyout setting is left untouched.
        If dgvList.CheckSelection.SelectedCount <= 0 Then Exit Sub
        flpImp.Options.CloseOnOuterClick = False
        ' The dialog is given the grid itself, EmpID as the key column and this form's MenuAllow,
        ' rather than a ready-made list of IDs.
        Dim Form = New AP.CL_frmLock With {
            .ColID = "EmpID",
            .GridView = dgvList,
            .MenuAllow = MenuAllow
        }
        If Form.ShowDialog = DialogResult.OK Then
            ' After a confirmed lock, the find bar runs its search again to refresh the list; a
            ' cancel leaves the list as it is.
            JS_FindBar1.Find()
        End If
        Form = Nothing
        flpImp.Options.CloseOnOuterClick = True
    End Sub

#End Region

End Class
