' A report form collects filter choices from a popup of list pickers and runs the
' MM_rptMOTrialF_Get stored procedure. It then either shows the result in the grid as a preview or
' opens the report viewer. Print checks each picker, copies the choices into ParaFR, then calls
' RunSP. RunSP reads only ParaFR. Edits made in the grid are written back by FeeSave through a
' second stored procedure. A successful save runs the preview again, so the grid reloads from the
' server.
Imports DevExpress.XtraBars


Public Class MM_rptMOProgr : Inherits Libs.JS_Form

#Region "Varriable"

    ''' <summary>
    ''' This holds the last grid result set. The grid, the action bar and FeeSave all use this same
    ''' table.
    ''' </summary>
    Private Property ListData As New DataTable
    ''' <summary>
    ''' Filled by Print and read by RunSP and the report viewer. SessionID is read in IniForm and
    ''' RunSP but never set here.
    ''' </summary>
    Public Property ParaFR As New Libs.JS_ParaFR

#End Region

#Region "Function"

    Private Sub IniForm()
        flpOption.ShowPopup()

        ' Picker setup and the date load run only while the branch picker's ListID is still empty.
        ' Once it is set to "ADB", later popup openings skip this block.
        If AP_Branch1.Listed.ListID.Equals("") Then
            With AP_Branch1
                .Listed.SessionID = ParaFR.SessionID
                .Listed.MenuID = MenuAllow.MenuID
                .Listed.ListID = "ADB"
                .Listed.FilterID = "ADB"
            End With

            With AP_SOListed1
                .Listed.SessionID = ParaFR.SessionID
                .Listed.MenuID = MenuAllow.MenuID
                .Listed.ListID = "SO"
                .Listed.FilterID = "SO"
                .Listed.Except = "(iSOType>0)"
            End With

            With AP_MOListed1
                .Listed.SessionID = ParaFR.SessionID
                .Listed.MenuID = MenuAllow.MenuID
                .Listed.ListID = "MO"
                .Listed.FilterID = "MO"
                .Listed.Except = ""
            End With

            With AP_ObjListed1
                .Listed.SessionID = ParaFR.SessionID
                .Listed.MenuID = MenuAllow.MenuID
                .Listed.ListID = "CLO"
                .Listed.FilterID = "CLO"
                .Listed.Except = "((IsDepartment=1) OR (IsVendor=1))"
            End With

            With AP_StageList1
                .Listed.SessionID = ParaFR.SessionID
                .Listed.MenuID = MenuAllow.MenuID
                .Listed.ListID = "CLXMS"
                .Listed.FilterID = "CLXMS"
            End With

            With AP_ItemListed1
                .Listed.SessionID = ParaFR.SessionID
                .Listed.MenuID = MenuAllow.MenuID
                .Listed.ListID = "CLI"
                .Listed.FilterID = "CLI"
            End With

            AP_PeriodDate1.DataLoad()
        End If
    End Sub

    ''' <summary>
    ''' Applies the layout saved under the menu ID, then sets editing and selection options.
    ''' StatusChanged later turns row deletion off again.
    ''' </summary>
    Private Sub GridView()
        Dim Gridlay As New Libs.JS_GridLayout
        With Gridlay
            .GridID = MenuAllow.MenuID
            .GridView = dgvDetail
            .GridLayout()
        End With

        With dgvDetail
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = True
        End With

    End Sub

    ''' <summary>
    ''' A _iReturn of 2 loads the grid as a preview; every other value opens the report viewer.
    ''' </summary>
    Private Sub Print(_iReturn As Byte)
        ' When the MO picker holds 12 or more characters, optMO is set to 0, so iFilter and @iMO
        ' become 0. With 11 characters the option the user chose is kept.
        If AP_MOListed1.Text.Length >= 12 Then optMO.Value = 0
        ' The pickers are checked in this order. The first DataSave that returns False stops Print
        ' before ParaFR is changed.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_SOListed1.DataSave Then Exit Sub
        If Not AP_MOListed1.DataSave Then Exit Sub
        If Not AP_ObjListed1.DataSave Then Exit Sub
        If Not AP_StageList1.DataSave Then Exit Sub
        If Not AP_ItemListed1.DataSave Then Exit Sub

        With ParaFR()
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID  'ID báo cáo
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = ""
            .ObjectID = AP_ObjListed1.Text
            .SOID = AP_SOListed1.Text
            .MOID = AP_MOListed1.Text
            ' The item group, colour and size are always sent as "%", and BranchID is always
            ' blank.
            .ItemGrpID = "%"
            .StageID = AP_StageList1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = "%"
            .SizeID = "%"
            .IsChecked = optMO.IsChecked
            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is True only for a preview, and it is the flag that lets RunSP replace
            ' ListData.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .iFilter = optMO.Value
            .iReport = optTrans.Value
            ' The selected texts are joined in this fixed order with no separator.
            .OptionText = AP_Branch1.TextSelected & AP_ObjListed1.TextSelected & AP_SOListed1.TextSelected & AP_MOListed1.TextSelected & AP_StageList1.TextSelected & AP_ItemListed1.TextSelected
        End With

        ' When RunSP fails, neither the grid nor the viewer is touched.
        If Not RunSP() Then Exit Sub

        Select Case _iReturn
            Case 2 'Preview
                dgcDetail.DataSource = ListData
                JS_ActionBar1.DataSource = ListData
            Case Else
                ' Any value other than 2 opens the report viewer from ParaFR. ListData keeps the
                ' table that is bound to the grid.
                FR.MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    Private Function RunSP() As Boolean
        RunSP = False

        Try
            With Libs.JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "MM_rptMOTrialF_Get" 'Danh sách báo cáo 

                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@MOID", ParaFR.MOID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StageID", ParaFR.StageID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@iMO", ParaFR.iFilter)
                .SqlParaAdd("@iTrans", ParaFR.iReport)
                .SqlParaAdd("@IsBal", ParaFR.IsChecked)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)
                Dim dtResult As DataTable = .ReturnDataTable
                ' For a print call the table is fetched and checked, but ListData is not replaced.
                If ParaFR.IsReturn AndAlso dtResult IsNot Nothing Then ListData = dtResult
                RunSP = (dtResult IsNot Nothing)
            End With

            ' An exception is shown, leaves ListData as it was and returns False. A Nothing result
            ' also returns False and leaves ListData as it was.
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function

    ''' <summary>
    ''' Unchanged rows are marked Added, so TableSave sends every row that is not deleted. Rows that
    ''' are Modified or Added keep their state. Each parameter is bound to the source column of the
    ''' same name, 15 characters wide, except Noted at 250. The method returns whatever TableSave
    ''' reports.
    ''' </summary>
    Public Function FeeSave() As Boolean

        For i As Integer = 0 To ListData.Rows.Count - 1
            ' Deleted rows are skipped and keep their Deleted state in the table passed to
            ' TableSave.
            If ListData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If ListData.Rows(i).RowState = DataRowState.Unchanged Then ListData.Rows(i).SetAdded()
            ListData.Rows(i).EndEdit()
        Next

        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "OM_rptTransportFee_Save"
            .SqlParaClear()
            .SqlParaAdd("@SOMRowID", SqlDbType.VarChar, 15, "SOMRowID")
            .SqlParaAdd("@MOMRowID", SqlDbType.VarChar, 15, "MOMRowID")
            .SqlParaAdd("@ViewF3ID", SqlDbType.VarChar, 15, "ViewF3ID")
            .SqlParaAdd("@ProgrID", SqlDbType.VarChar, 15, "ProgrID")
            .SqlParaAdd("@Noted", SqlDbType.NVarChar, 250, "Noted")
            Return .TableSave(ListData)
        End With

    End Function

#End Region

#Region "Control"


    ''' <summary>
    ''' At load the grid is set up, and only Print and Close are enabled on the action bar.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        GridView()

        With JS_ActionBar1
            .EditEnable = False
            .UndoEnable = False
            .SaveEnable = False
            .PrintEnable = True
            .CloseEnable = True
        End With

    End Sub

    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grpLeft.CustomButtonClick
        ' Outer clicks stay unable to close the popup only while it is being toggled. The option
        ' is set back to True at the end.
        flpOption.Options.CloseOnOuterClick = False
        If flpOption.IsPopupOpen Then
            flpOption.HidePopup()
        Else
            ' The popup opens through IniForm, which shows it first and then sets up the pickers
            ' if needed.
            Call IniForm()
        End If
        flpOption.Options.CloseOnOuterClick = True
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        Call Print(2)
    End Sub


    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        ' Setting iStatus to 3 puts it above 1, which the grid's read-only rule in StatusChanged
        ' treats as editable.
        iStatus = 3
    End Sub

    ''' <summary>
    ''' Undo throws away grid edits by running the preview again, which replaces ListData with a
    ''' fresh table.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Call Print(2)
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        Call Print(1)
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' The grid is reloaded only when the save succeeds. After a failure the edited rows stay
        ' in ListData.
        If FeeSave() Then Print(2)
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        Libs.JS_Common.JS_ErrorPro.Clear()
        ' The option group and column sorting are usable only while CanClose is True.
        grpLeft.Enabled = CanClose
        With dgvDetail
            ' For example, iStatus 3 makes the grid editable and iStatus 1 makes it read-only.
            ' Adding and deleting rows stay off in both cases.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False

            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
        End With


    End Sub


#End Region

End Class
