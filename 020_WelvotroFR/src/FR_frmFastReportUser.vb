' Shows one report's per-user data for a chosen user in an editable grid. Load sets up the grid
' and a user picker, then DataLoad passes the picked user and ReportID to the shared Report object
' and binds its UserData. Rebinding sets iStatus to 1 or 0 by row count, Edit raises it to 3, and
' each status change toggles grid editing and the picker. Save, Delete and Undo reload from Report
' after acting.
Imports DevExpress
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs
Imports Welvotro.CL

Public Class FR_frmFastReportUser
   Inherits JS_Form

   ''' <summary>
   ''' Read by DataLoad, so set it before the form loads.
   ''' </summary>
   Public Property ReportID As String
   Private Property Report As New FR_clsFastReport

   Private Sub IniGrid()
      dgcDetail.Dock = DockStyle.Fill

      Dim rLayout As New JS_GridLayout With {
            .GridID = "FRU",
            .GridView = dgvDetail
        }
      rLayout.Layout()

      With dgvDetail
            ' Can du lieu
            .OptionsBehavior.AllowAddRows = Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = Utils.DefaultBoolean.False

            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = [Grid].GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With

        Dim aClass As New AD_slkUserList With {
            .Search = slkUserID,
            .Where = " WHERE (IsLocked=0)"
        }
      ' Fills the picker with users whose IsLocked is 0.
      aClass.DataLoad()

        slkUserID.Text = JS_Common.JS_LoginID
        ' Only admins may pick another user; others stay on their own login.
        slkUserID.Enabled = JS_Common.JS_IsAdmin
    End Sub

   Private Sub DataLoad()
      Report.UserID = slkUserID.Text
      Report.FRField.ReportID = ReportID
      Report.UserLoad()
      ' Binding fires DataSourceChanged, which resets iStatus.
      dgcDetail.DataSource = Report.UserData
   End Sub

   Private Sub dgcDetail_DataSourceChanged(sender As Object, e As EventArgs) Handles dgcDetail.DataSourceChanged
      ' Example: three rows give status 1, an empty table gives 0.
      iStatus = IIf(Report.UserData.Rows.Count > 0, 1, 0)
   End Sub

   Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
      MenuAllow.IsEdit = True
      MenuAllow.IsDel = True

      IniGrid()
      DataLoad()
   End Sub

   Private Sub Status_Changed(sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
      ' The picker stays locked while editing (status above 1).
      slkUserID.Enabled = iStatus <= 1 AndAlso JS_Common.JS_IsAdmin
   End Sub

   Private Sub slkUserID_EditValueChanged(sender As Object, e As EventArgs) Handles slkUserID.EditValueChanged
      DataLoad()
      txtUserName.Text = slkUserID.GetColumnValue("UserName", "")
   End Sub

   Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
      iStatus = 3
   End Sub

   Private Sub JS_ActionBar1_ClickUndo(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
      DataLoad()
   End Sub

   Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
      ' Reloads only when UserDel reports success.
      If Report.UserDel Then DataLoad()
   End Sub

   Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
      If Report.UserSave Then
         DataLoad()
      End If
   End Sub

   Private Sub JS_ActionBar1_StatusChanged(sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
      With dgvDetail
         .OptionsBehavior.Editable = IIf(iStatus > 1, True, False)
         .OptionsView.ShowAutoFilterRow = True
         .OptionsCustomization.AllowSort = CanClose

            ' Filter and sort are cleared on every status change, so rows show in loaded order.
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
    End Sub

End Class
