' Runs a stock ledger report. The user picks filters and display options on this form, and the
' results appear in a read-only banded grid, a pivot or a printed report. Print checks the filter
' selectors and copies their values into ParaFR. It then calls RunSP, which passes those values
' and the check-box options to the IM_rpt13Ledger stored procedure and returns a DataTable. A
' caller can prefill ParaFR and set IsThrilldown, and the next Activated event then loads those
' values into the selectors and runs Print by itself. The six check boxes each keep a filter
' selector and its grid column shown or hidden together.
Option Compare Text
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP
Imports Welvotro.Libs

Public Class IM_rpt13Ledger : Inherits JS_Form
#Region "Private-Data"
    ''' <summary>
    ''' Holds the last table returned by RunSP. It is bound to the grid only in grid mode, so report
    ''' and pivot runs leave the grid showing its earlier data.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Public so an opening form can fill it before a drill-down. Print rewrites most of its fields
    ''' from the selectors on every run.
    ''' </summary>
    Public Property ParaFR As New Libs.JS_ParaFR
#End Region

#Region "Private-Function"


    ''' <summary>
    ''' The band layout is loaded under the menu ID, so each menu keeps its own saved column
    ''' arrangement.
    ''' </summary>
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill

        With New Libs.JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()

        End With
        With dgbGrid
            ' Columns are built from the data source only when the saved layout supplied none.
            ' Otherwise the layout's columns stay fixed.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

    End Sub

    ''' <summary>
    ''' Copies the six check-box states onto their grid columns in one pass. It runs once at load,
    ''' and after that each check box's own handler keeps its column in step.
    ''' </summary>
    Private Sub HideAmtValue()
        With dgbGrid
            .Columns("IvmAcctID").Visible = chkIsAcct.Checked
            .Columns("StoreID").Visible = chkIsStore.Checked
            .Columns("LocalID").Visible = chkIsLocal.Checked
            .Columns("AbcID").Visible = chkIsAbc.Checked
            .Columns("ColorID").Visible = chkIsColor.Checked
            .Columns("SizeID").Visible = chkIsSize.Checked

        End With
    End Sub
    ''' <summary>
    ''' iReturn 1 prints a report, 2 fills the grid and 3 opens a pivot. Any value other than 2 or 3
    ''' falls to the report branch.
    ''' </summary>
    Private Sub Print(iReturn As Byte)

        ' Only these five selectors are checked this way. Any one returning False stops the run
        ' before ParaFR is changed.
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_AcctListed1.DataSave = False Then Exit Sub
        If AP_StoreListed1.DataSave = False Then Exit Sub
        If AP_ItemGrpListed1.DataSave = False Then Exit Sub
        If AP_ItemListed1.DataSave = False Then Exit Sub



        With ParaFR
            .ModuleID = "IM"
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID

            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2

            .BranchID = AP_Branch1.Text
            .AccountID = AP_AcctListed1.Text
            .StoreID = AP_StoreListed1.Text
            .LocalID = AP_LocalList1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .AbcID = AP_AbcList1.Text
            .ColorID = AP_ColorList1.Text
            .SizeID = AP_SizeList1.Text


            .IsChecked = False
            .IsBranch = AP_Branch1.IsBranch
            ' True only for a grid run. It reaches the procedure as @IsReturn.
            .IsReturn = iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            ' The selected text of all nine selectors is joined in a fixed order to make the
            ' option line shown with the output.
            .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected & AP_StoreListed1.TextSelected & AP_LocalList1.TextSelected & AP_ItemGrpListed1.TextSelected & AP_ItemListed1.TextSelected & AP_AbcList1.TextSelected & AP_ColorList1.TextSelected & AP_SizeList1.TextSelected

        End With

        ' Cleared before the run so that, if RunSP fails, no rows from an earlier run are left in
        ' this field.
        DataDetail = New DataTable
        ' RunSP returns False on any exception after showing its message, so a failed run leaves
        ' the screen as it was.
        If RunSP = False Then Exit Sub
        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel is auto-hidden only when rows came back. With an empty result
                ' it stays open so the filters can be changed.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                Dim oPivot As New FR.FR_clsPivot

                With oPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' The pivot file name comes from the form's Name. A name like X_frmY becomes
                    ' X_rptY, and a name without "_frm" is used unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")

                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is built from JS_OutputName, the same value RunSP sends as
                    ' @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_IM_tmp13Ledger2]"
                End With

                FR.FR_MenuFR.PivotShow(oPivot)

            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    ''' <summary>
    ''' Returns True only when the call completes and gives back a non-Nothing table. Most
    ''' parameters come from ParaFR, so Print must fill ParaFR first.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False

        Try

            With JS_SVR
                '#########################################
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rpt13Ledger"
                .SqlParaClear()


                .SqlParaAdd("@SessionID", ParaFR.SessionID)

                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)


                .SqlParaAdd("@BranchID", ParaFR.BranchID)
                .SqlParaAdd("@IvmAcctID", ParaFR.AccountID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@LocalID", ParaFR.LocalID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@AbcID", ParaFR.AbcID)
                .SqlParaAdd("@ColorID", ParaFR.ColorID)
                .SqlParaAdd("@SizeID", ParaFR.SizeID)

                .SqlParaAdd("@iData", ParaFR.iData)

                ' The six display flags are read straight from the check boxes rather than from
                ' ParaFR. A drill-down run therefore uses whatever boxes are ticked at that
                ' moment.
                .SqlParaAdd("@IsAcct", chkIsAcct.Checked)
                .SqlParaAdd("@IsStore", chkIsStore.Checked)
                .SqlParaAdd("@IsLocal", chkIsLocal.Checked)
                .SqlParaAdd("@IsAbc", chkIsAbc.Checked)
                .SqlParaAdd("@IsColor", chkIsColor.Checked)
                .SqlParaAdd("@IsSize", chkIsSize.Checked)

                ' Always sent as 0 from this form.
                .SqlParaAdd("@IsQty", 0)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)


                DataDetail = .ReturnDataTable
            End With

            If DataDetail IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        End Try

    End Function


#End Region


#Region "Form_Event"
    ''' <summary>
    ''' Does nothing unless a caller has set IsThrilldown. The selectors are filled before Print
    ''' because Print reads its values back from them.
    ''' </summary>
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If ParaFR.IsThrilldown = False Then Return
        ' Raises iReport to at least 3, so a drill-down never runs with a lower report level.
        If ParaFR.iReport < 3 Then ParaFR.iReport = 3
        AP_iData1.Value = ParaFR.iData

        AP_Branch1.Text = ParaFR.BranchID
        AP_Branch1.IsBranch = ParaFR.IsBranch
        AP_PeriodDate1.PeriodID = ParaFR.PeriodID
        AP_PeriodDate1.Date1 = ParaFR.Date1
        AP_PeriodDate1.Date2 = ParaFR.Date2

        ' "<Listed>" placeholders passed in from the caller become "%" in the selector text.
        AP_AcctListed1.Text = Replace(ParaFR.AccountID, "<Listed>", "%")
        AP_StoreListed1.Text = Replace(ParaFR.StoreID, "<Listed>", "%")
        AP_ItemGrpListed1.Text = Replace(ParaFR.ItemGrpID, "<Listed>", "%")
        AP_ItemListed1.Text = Replace(ParaFR.ItemID, "<Listed>", "%")

        ' The flag is cleared before printing so later activations of the form do not run the
        ' report again.
        ParaFR.IsThrilldown = False
        Print(ParaFR.iReturn)
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        IniGrid()

        AP_PeriodDate1.DataLoad()

        ' Options that are turned off in the setup have their check boxes hidden. Their selectors
        ' and columns still follow each box's Checked state.
        chkIsColor.Visible = JS_SetupAP.IsColor
        chkIsSize.Visible = JS_SetupAP.IsSize
        chkIsAbc.Visible = JS_SetupAP.IsAbc
        chkIsLocal.Visible = JS_SetupAP.IsLocal

        ' Store is the only option on by default. Its selector and StoreID column start visible,
        ' and the five other options start with theirs hidden.
        chkIsStore.Checked = True
        HideAmtValue()
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
            .IsBranch = False
        End With


        With AP_AcctListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLA"
            .Listed.FilterID = "CLA"
            ' The account selector offers only accounts whose IsParent is 0 and whose iAccount is
            ' 0 or 5.
            .Listed.Except = "((IsParent=0) AND (iAccount IN (0,5)))"
            .Visible = chkIsAcct.Checked
        End With

        With AP_StoreListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLS"
            .Listed.FilterID = "CLS"
            .Visible = chkIsStore.Checked
        End With

        With AP_LocalList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLL"
            .Listed.FilterID = "CLL"
            .Visible = chkIsLocal.Checked
        End With

        With AP_ItemGrpListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIG"
            .Listed.FilterID = "CLIG"
        End With

        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
        End With

        With AP_AbcList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIA"
            .Listed.FilterID = "CLIA"
            .Visible = chkIsAbc.Checked
        End With

        With AP_ColorList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIC"
            .Listed.FilterID = "CLIC"
            .Visible = chkIsColor.Checked
        End With

        With AP_SizeList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIZ"
            .Listed.FilterID = "CLIZ"
            .Visible = chkIsSize.Checked
        End With


        ' The print-bar handlers are attached last, after every selector has its session, menu and
        ' list IDs. ClickBef can veto a run before ClickPrint, ClickGrid or ClickPivot calls
        ' Print.
        AddHandler JS_PrintBar1.ClickBef, AddressOf ClickBef
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    ''' <summary>
    ''' Keeps the account selector and its column in step with the box. Unticking it also empties
    ''' the selector so no earlier choice goes into the next run.
    ''' </summary>
    Private Sub chkIsAcc_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsAcct.CheckedChanged
        AP_AcctListed1.Visible = chkIsAcct.Checked
        dgbGrid.Columns("IvmAcctID").Visible = chkIsAcct.Checked
        If chkIsAcct.Checked = False Then
            AP_AcctListed1.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Same pattern for store. With store unticked, its empty text counts as "%" in the check in
    ''' ClickBef.
    ''' </summary>
    Private Sub chkIsStore_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsStore.CheckedChanged
        AP_StoreListed1.Visible = chkIsStore.Checked
        dgbGrid.Columns("StoreID").Visible = chkIsStore.Checked
        If chkIsStore.Checked = False Then
            AP_StoreListed1.Text = ""
        End If
    End Sub

    Private Sub chkIsLocal_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsLocal.CheckedChanged
        AP_LocalList1.Visible = chkIsLocal.Checked
        dgbGrid.Columns("LocalID").Visible = chkIsLocal.Checked
        If chkIsLocal.Checked = False Then
            AP_LocalList1.Text = ""
        End If
    End Sub

    Private Sub chkIsAbc_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsAbc.CheckedChanged
        AP_AbcList1.Visible = chkIsAbc.Checked
        dgbGrid.Columns("AbcID").Visible = chkIsAbc.Checked
        If chkIsAbc.Checked = False Then
            AP_AbcList1.Text = ""
        End If
    End Sub

    Private Sub chkIsColor_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsColor.CheckedChanged
        AP_ColorList1.Visible = chkIsColor.Checked
        dgbGrid.Columns("ColorID").Visible = chkIsColor.Checked
        If chkIsColor.Checked = False Then
            AP_ColorList1.Text = ""
        End If
    End Sub

    Private Sub chkIsSize_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsSize.CheckedChanged
        AP_SizeList1.Visible = chkIsSize.Checked
        dgbGrid.Columns("SizeID").Visible = chkIsSize.Checked
        If chkIsSize.Checked = False Then
            AP_SizeList1.Text = ""
        End If
    End Sub

    Private Sub ClickBef(sender As Object, e As EventArgs)
        JS_ErrorPro.Clear()
        ' A run with item group, item and store all left at "%" (an unchecked store option leaves
        ' its list empty) is refused, and all three
        ' selectors are marked with the same error.
        If AP_ItemGrpListed1.Text.Equals("%") AndAlso AP_ItemListed1.Text.Equals("%") AndAlso (AP_StoreListed1.Text.Equals("%") OrElse AP_StoreListed1.Text = "") Then
            ' One message is fetched and shown on all three selectors.
            Dim sError As String = AP.Func.AP_ShowAlertPanel("ErrorPrt")
            AP_ItemGrpListed1.IsErrorValidate(sError)
            AP_ItemListed1.IsErrorValidate(sError)
            AP_StoreListed1.IsErrorValidate(sError)
            ' The sender's Tag is the only signal this handler sends back to the print bar.
            ' Nothing else here stops the run.
            sender.Tag = "Deny"
        End If
    End Sub

    Private Sub ClickPrint(sender As Object, e As EventArgs)
        Print(1)
    End Sub

    Private Sub ClickGrid(sender As Object, e As EventArgs)
        Print(2)
    End Sub

    Private Sub ClickPivot(sender As Object, e As EventArgs)
        Print(3)
    End Sub
    ''' <summary>
    ''' Acts only on a double click on a data row. Rows with a negative handle, such as group rows,
    ''' are ignored.
    ''' </summary>
    Private Sub dgbGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            With New JS_MenuAllow
                ' The row's TransID becomes the menu ID and its DocumentID the entry ID, and the
                ' pair is passed to AP_Menu.MenuMdi.
                .MenuID = dgbGrid.GetRowCellValue(e.RowHandle, "TransID")
                .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID")

                AP_Menu.MenuMdi(.Self)
            End With
        End If
    End Sub

#End Region

End Class
