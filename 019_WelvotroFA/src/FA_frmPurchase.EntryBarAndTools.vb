' Sets up the purchase form's slide-out entry panel and its tools popup, and imports detail rows
' from Excel. EntryBar is placed inside FlyoutPanel, and its before/after button events stop the
' panel from closing on outer clicks while an action runs. Status changes from EntryBar are copied
' into the combo boxes and committed to the list binding. The tools popup's Excel button imports
' rows and then recalculates their amounts.
Imports Welvotro.AD
Imports Welvotro.CL
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraTab.ViewInfo
Imports Welvotro.AP

Partial Public Class FA_frmPurchase
    Inherits JS_Form


#Region " FlyoutPanel/FlyoutDialog/EntryBar "
    Private Sub EntryBarLoad()
        With EntryBar
            .Name = "EntryBar"
            .Dock = DockStyle.Fill
            .Location = New System.Drawing.Point(0, 0)
            .Size = New System.Drawing.Size(250, 459)
            .TabIndex = 0
        End With
        AddHandler EntryBar.ButtonBefClick, AddressOf ButtonBefClick
        AddHandler EntryBar.ButtonAftClick, AddressOf ButtonAftClick
        AddHandler EntryBar.EntryStatusChanged, AddressOf EntryStatusChanged

        With FlyoutPanel
            .Controls.Add(EntryBar)
            .Location = New System.Drawing.Point(164, 0)
            .Name = "FlyoutPanel1"
            .Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.Right
            .Options.AnimationType = DevExpress.Utils.Win.PopupToolWindowAnimation.Slide
            .Options.CloseOnHidingOwner = False
            .Options.CloseOnOuterClick = True
            .OwnerControl = tabList
            .ParentForm = Me
            .Size = New System.Drawing.Size(250, 459)
            .TabIndex = 1
        End With
    End Sub
    ''' <summary>
    ''' Paired with ButtonAftClick, so outer clicks are ignored between an EntryBar button's before
    ''' and after events and a dialog opened by its action does not hide the panel.
    ''' </summary>
    Private Sub ButtonBefClick(sender As Object, e As EventArgs)
        FlyoutPanel.Options.CloseOnOuterClick = False
    End Sub
    Private Sub ButtonAftClick(sender As Object, e As EventArgs)
        FlyoutPanel.Options.CloseOnOuterClick = True
    End Sub
    Private Sub EntryStatusChanged(sender As Object, e As EventArgs)
        cmbiClosed.Text = EntryBar.iClosed
        cmbiApp.Text = EntryBar.iApp
        ' Commits the combo values just set into the bound current row.
        List.ListBind.EndEdit()
    End Sub

    Private Sub tabDetail_CustomHeaderButtonClick(sender As System.Object, e As CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True
        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
            btnExcel.Enabled = iStatus > 1
        End If
    End Sub
#End Region

    Private Sub btnExcel_Click(sender As System.Object, e As EventArgs) Handles btnExcel.Click
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New AP_ImportExcel
        With frm
            .Excel = MenuAllow.MenuID & ".xlsx"
        End With
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Any error from here jumps to z; the success path also falls through to z, where
            ' Err.Number is 0, so only the wait form is closed.
            On Error GoTo z

            JS_WaitFormShow()

            ' Currency and rate are set before recalculating, so each CalcAmt call derives its
            ' amounts from OrglAmt using the values now on the form.
            Calc.OrglCalc.OrglID = cmbOrglID.Text
            Calc.OrglCalc.OrglRate = nudOrglRate.Value

            List.Detail_Excel()

            'Tính toán lại tiền
            For Each row As DataRow In List.DetailData.Rows
                Calc.CalcAmt(row, "OrglAmt")
            Next

            dgcDetail.DataSource = List.DetailData
            flpTools.HidePopup()

z:
            JS_WaitFormClose()
            If Err.Number <> 0 Then MessageBox.Show(Err.Description)
        End If
        frm.Dispose()
        ' Reached on both the OK and cancel paths, after the dialog is disposed.
        flpTools.Options.CloseOnOuterClick = True
    End Sub

End Class
