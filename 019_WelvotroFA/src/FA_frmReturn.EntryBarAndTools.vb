' Puts the entry bar inside a flyout panel attached to tabList and wires up its events. It also
' opens and closes a tools flyout from a tabDetail header button, and imports detail rows from an
' Excel file. Around each entry bar button action, and while the Excel import runs, the flyout's
' close-on-outer-click option is switched off and then back on, so the panel stays open. When the
' entry status changes, the entry bar's iClosed and iApp values are copied into their combos.
' Imported rows have OrglAmt recalculated from the current orgl ID and rate before the grid is
' rebound.
Imports DevExpress.XtraGrid.Columns
Imports Welvotro.AP
Imports Welvotro.Libs
Partial Public Class FA_frmReturn
    Inherits Welvotro.Libs.JS_Form

#Region "Procedure/Function for EntryBar"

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
    ''' Keeps the flyout open on outside clicks until ButtonAftClick turns this back on.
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
        ' Commits the pending edit on the list binding, so the changed status values reach the
        ' bound row.
        List.ListBind.EndEdit()
    End Sub
#End Region

#Region "Procedure/Function for tabDetail"

    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True
        ' The header button works as a toggle for the tools flyout.
        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
            ' Enum values compare by their order, so Excel import is allowed only in states ranked
            ' above rdList.
            btnExcel.Enabled = (iStatus > Class_Enum.rdList)
        End If
    End Sub

#End Region

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        ' A False result from BefSave ends the import before any dialog opens.
        If Not BefSave(Class_Enum.rdPrint) Then Exit Sub

        ' Turned back on at the end, whether or not the dialog returns OK.
        flpTools.Options.CloseOnOuterClick = False
        Dim Import As New AP_ImportExcel
        With Import
            .Excel = MenuAllow.MenuID & ".xlsx"
        End With

        If Import.ShowDialog = DialogResult.OK Then
#If Not DEBUG Then
            ' In release builds any error jumps to EndProc, so the wait form still closes and the
            ' message is shown. Debug builds leave errors untrapped.
            On Error GoTo EndProc
#End If
            Call JS_WaitFormShow()

            ' CalcAmt reads these values, so they must be set before the row loop.
            Calc.OrglCalc.OrglID = cmbOrglID.Text
            Calc.OrglCalc.OrglRate = nudOrglRate.Value
            List.Detail_Excel()
            For Each R As DataRow In List.DetailData.Rows
                Calc.CalcAmt(R, "OrglAmt")
            Next
            dgcDetail.DataSource = List.DetailData
            flpTools.HidePopup()
#If Not DEBUG Then
EndProc:
#End If
            ' The description stays empty when no error was raised, so the message box appears
            ' only after a failure.
            Dim ErrMsg As String = Err.Description
            Call JS_WaitFormClose()
            If ErrMsg <> "" Then MsgBox(ErrMsg, MsgBoxStyle.Exclamation)
        End If
        Import.Dispose()
        flpTools.Options.CloseOnOuterClick = True
    End Sub
End Class
