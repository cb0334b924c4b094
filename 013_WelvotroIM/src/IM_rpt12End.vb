' Builds an inventory report from a stored procedure and shows it as a printed report, a grid or a
' pivot, all driven by one set of filter pickers and check boxes. Me_Load runs IniForm to set up
' the layout and pickers, sets check-box defaults from setup flags, and only then attaches the
' print-bar and check-box handlers. HideColumns keeps the grid columns and picker visibility in
' step with the check boxes. Each print-bar button calls Print with a mode number. Print copies
' the picker values into the shared ParaFR, runs RunSP to fill DataDetail, and routes the result
' by mode. ClickBef can veto a run first, and a double-click on a grid row opens a per-item view.
Option Compare Text

Imports Welvotro.IM.IM_Print
Imports Welvotro.Libs

Public Class IM_rpt12End
    ''' <summary>
    ''' Holds the table from the last RunSP. Print replaces it before every run, and grid mode binds
    ''' it directly as the grid's data source.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Applies the stored band layout for this menu, then gives every filter picker the session,
    ''' the menu and its own list/filter code. It also picks which date control is shown. Print
    ''' later reads the date control chosen by the same IsEntryTime flag.
    ''' </summary>
    Private Sub IniForm()
        dgcGrid.Dock = DockStyle.Fill
        Dim zLayout As New JS_BandLayout With {.GridID = MenuAllow.MenuID, .BandGrid = dgbGrid}
        zLayout.Layout()
        zLayout = Nothing

        ' Columns are generated from the data only when the stored layout left the grid with none.
        ' Otherwise binding adds no columns, which is why HideColumns checks each column for
        ' Nothing.
        dgbGrid.OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
        dgbGrid.OptionsBehavior.ReadOnly = True

        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB" : .Listed.FilterID = "ADB"
            .IsBranch = False
        End With

        With AP_AcctListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLA" : .Listed.FilterID = "CLA"
            ' Except hands the picker a filter expression that restricts which rows it offers.
            ' Here the rows must have IsParent=0 and iAccount of 0 or 5.
            .Listed.Except = "((IsParent=0) AND (iAccount IN (0,5)))"
        End With

        With AP_StoreListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLS" : .Listed.FilterID = "CLS"
        End With

        With AP_LocalList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLL" : .Listed.FilterID = "CLL"
        End With

        With AP_ItemGrpListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIG" : .Listed.FilterID = "CLIG"
        End With

        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI" : .Listed.FilterID = "CLI"
        End With

        With AP_AbcList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIA" : .Listed.FilterID = "CLIA"
            ' The setup flag sets this picker's first visibility. HideColumns then overrides it
            ' with the matching check box, which Me_Load initialises from the same flag.
            .Visible = JS_Common.JS_SetupAP.IsAbc
        End With

        With AP_ColorList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIC" : .Listed.FilterID = "CLIC"
            .Visible = JS_Common.JS_SetupAP.IsColor
        End With

        With AP_SizeList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIZ" : .Listed.FilterID = "CLIZ"
            .Visible = JS_Common.JS_SetupAP.IsSize
        End With

        With AP_SOListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "SO" : .Listed.FilterID = "SO"
            .Listed.Except = "(IsParent=0)"
        End With

        ' In entry-time mode Date1 comes from JS_Funs.JS_Date1 applied to the server date, and
        ' Date2 is the server date itself. In period mode the period list is loaded and Date2 is
        ' set to the current date.
        If AP.AP_Shared.SetupIM.IsEntryTime = True Then
            AP_DateTime1.Visible = True
            AP_PeriodDate1.Visible = False
            AP_DateTime1.Date1 = JS_Funs.JS_Date1(AP.Func.AP_SvrDate)
            AP_DateTime1.Date2 = AP.Func.AP_SvrDate
        Else
            AP_DateTime1.Visible = False
            AP_PeriodDate1.Visible = True
            AP_PeriodDate1.DataLoad()
            AP_PeriodDate1.Date2 = JS_Common.JS_CurrentDate
        End If

    End Sub
    ''' <summary>
    ''' Every column is looked up by name and skipped when absent, because the column set depends on
    ''' the layout or the returned data. Cost columns show only outside quantity mode. ManuDate,
    ''' ObjectID and ObjectName1 show when either lot or SS is checked. Branch, item-group and item
    ''' pickers are never toggled here.
    ''' </summary>
    Private Sub HideColumns()
        With dgbGrid
            If Not .Columns("DCostUM1") Is Nothing Then .Columns("DCostUM1").Visible = Not chkIsQty.Checked
            If Not .Columns("DCostUM2") Is Nothing Then .Columns("DCostUM2").Visible = Not chkIsQty.Checked
            If Not .Columns("DCostUM3") Is Nothing Then .Columns("DCostUM3").Visible = Not chkIsQty.Checked
            If Not .Columns("DCostAmt") Is Nothing Then .Columns("DCostAmt").Visible = Not chkIsQty.Checked

            If Not .Columns("IvmAcctID") Is Nothing Then .Columns("IvmAcctID").Visible = chkIsAcct.Checked
            If Not .Columns("StoreID") Is Nothing Then .Columns("StoreID").Visible = chkIsStore.Checked
            If Not .Columns("LocalID") Is Nothing Then .Columns("LocalID").Visible = chkIsLocal.Checked
            If Not .Columns("AbcID") Is Nothing Then .Columns("AbcID").Visible = chkIsAbc.Checked
            If Not .Columns("ColorID") Is Nothing Then .Columns("ColorID").Visible = chkIsColor.Checked
            If Not .Columns("SizeID") Is Nothing Then .Columns("SizeID").Visible = chkIsSize.Checked
            If Not .Columns("LotNo") Is Nothing Then .Columns("LotNo").Visible = chkIsLot.Checked
            If Not .Columns("ExpDate") Is Nothing Then .Columns("ExpDate").Visible = chkIsLot.Checked
            If Not .Columns("IdentityID") Is Nothing Then .Columns("IdentityID").Visible = chkIsSS.Checked
            If Not .Columns("PackNo") Is Nothing Then .Columns("PackNo").Visible = chkIsSS.Checked
            If Not .Columns("ManuDate") Is Nothing Then .Columns("ManuDate").Visible = chkIsSS.Checked OrElse chkIsLot.Checked
            If Not .Columns("ObjectID") Is Nothing Then .Columns("ObjectID").Visible = chkIsSS.Checked OrElse chkIsLot.Checked
            If Not .Columns("ObjectName1") Is Nothing Then .Columns("ObjectName1").Visible = chkIsSS.Checked OrElse chkIsLot.Checked
            If Not .Columns("CreatedDate") Is Nothing Then .Columns("CreatedDate").Visible = chkIsSS.Checked
            If Not .Columns("SOID") Is Nothing Then .Columns("SOID").Visible = chkIsSO.Checked
            If Not .Columns("StaffID") Is Nothing Then .Columns("StaffID").Visible = chkIsSO.Checked
            If Not .Columns("iClosed") Is Nothing Then .Columns("iClosed").Visible = chkIsSO.Checked
            If Not .Columns("CustomerID") Is Nothing Then .Columns("CustomerID").Visible = chkIsSO.Checked

            .HideBand()
        End With

        AP_AcctListed1.Visible = chkIsAcct.Checked
        AP_StoreListed1.Visible = chkIsStore.Checked
        AP_LocalList1.Visible = chkIsLocal.Checked
        AP_ColorList1.Visible = chkIsColor.Checked
        AP_SizeList1.Visible = chkIsSize.Checked
        AP_AbcList1.Visible = chkIsAbc.Checked
        AP_SOListed1.Visible = chkIsSO.Checked

        ' Clearing an unchecked picker makes Print send an empty filter for it. ClickBef treats
        ' that empty text like "%" for account, store and sales order.
        If chkIsAcct.Checked = False Then AP_AcctListed1.Text = ""
        If chkIsStore.Checked = False Then AP_StoreListed1.Text = ""
        If chkIsLocal.Checked = False Then AP_LocalList1.Text = ""
        If chkIsColor.Checked = False Then AP_ColorList1.Text = ""
        If chkIsSize.Checked = False Then AP_SizeList1.Text = ""
        If chkIsAbc.Checked = False Then AP_AbcList1.Text = ""
        If chkIsSO.Checked = False Then AP_SOListed1.Text = ""
    End Sub
    ''' <summary>
    ''' iReturn selects the output: 1 is the report, 2 is the grid and 3 is the pivot. Pickers are
    ''' saved in a fixed order, and the first DataSave that returns False stops the run before
    ''' ParaFR is touched.
    ''' </summary>
    Private Sub Print(iReturn As Byte)
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_AcctListed1.DataSave() = False Then Exit Sub
        If AP_StoreListed1.DataSave() = False Then Exit Sub
        If AP_LocalList1.DataSave() = False Then Exit Sub
        If AP_ItemGrpListed1.DataSave() = False Then Exit Sub
        If AP_ItemListed1.DataSave() = False Then Exit Sub
        If AP_AbcList1.DataSave() = False Then Exit Sub
        If AP_ColorList1.DataSave() = False Then Exit Sub
        If AP_SizeList1.DataSave() = False Then Exit Sub
        If AP_SOListed1.DataSave() = False Then Exit Sub

        With ParaFR
            .ModuleID = "IM" : .MenuID = MenuAllow.MenuID
            ' Quantity mode selects report variant 2, otherwise 1. For example, a menu ID of "M1"
            ' with quantity checked gives a ReportID of "M1.2".
            .iReport = IIf(chkIsQty.Checked = True, 2, 1)
            .ReportID = MenuAllow.MenuID & "." & .iReport
            If AP.AP_Shared.SetupIM.IsEntryTime Then
                .Date1 = AP_DateTime1.Date1 : .Date2 = AP_DateTime1.Date2
            Else
                .PeriodID = AP_PeriodDate1.PeriodID
                .Date1 = AP_PeriodDate1.Date1 : .Date2 = AP_PeriodDate1.Date2
            End If
            .BranchID = AP_Branch1.Text
            .AccountID = AP_AcctListed1.Text : .StoreID = AP_StoreListed1.Text : .LocalID = AP_LocalList1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text : .ItemID = AP_ItemListed1.Text : .AbcID = AP_AbcList1.Text
            .ColorID = AP_ColorList1.Text : .SizeID = AP_SizeList1.Text : .SOID = AP_SOListed1.Text

            ' IsReturn is True only for grid mode, and RunSP passes it on as @IsReturn. OptionText
            ' joins the selected texts of every picker in the same order they were saved.
            .IsChecked = False : .IsBranch = AP_Branch1.IsBranch : .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt : .iData = AP_iData1.Value
            .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected & AP_StoreListed1.TextSelected & AP_LocalList1.TextSelected & AP_ItemGrpListed1.TextSelected & AP_ItemListed1.TextSelected & AP_AbcList1.TextSelected & AP_ColorList1.TextSelected & AP_SizeList1.TextSelected & AP_SOListed1.TextSelected
        End With

        DataDetail = New DataTable
        If RunSP() = False Then Exit Sub
        ' Grid mode binds the table and reapplies column visibility. It hides the filter dock only
        ' when rows came back, so an empty result leaves the filters in view.
        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                HideColumns()
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Hidden
            Case 3
                Dim zclsPivot As New FR.FR_clsPivot
                With zclsPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name is the form name with "_frm" replaced by "_rpt". A name
                    ' without "_frm" is used unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1 : .Date2 = ParaFR.Date2
                    ' The pivot query reads a table whose name is built from the same
                    ' JS_OutputName value that RunSP sends as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_IM_tmp12End2]"
                End With

                FR.FR_MenuFR.PivotShow(zclsPivot)
            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    ''' <summary>
    ''' Returns True only when a table comes back. Any exception is shown to the user and yields
    ''' False, and Print then shows no output.
    ''' </summary>
    Public Function RunSP() As Boolean
        ' The procedure receives only the end date of the range, while Date1 is used only by the
        ' pivot and the report. The parameter list is cleared first so that values from an earlier
        ' command on the shared JS_SVR object are not reused.
        RunSP = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rpt12End"
                .SqlParaClear()

                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@BranchID", ParaFR.BranchID)

                .SqlParaAdd("@IvmAcctID", ParaFR.AccountID) : .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@LocalID", ParaFR.LocalID) : .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID) : .SqlParaAdd("@AbcID", ParaFR.AbcID)
                .SqlParaAdd("@ColorID", ParaFR.ColorID) : .SqlParaAdd("@SizeID", ParaFR.SizeID)
                .SqlParaAdd("@SOID", ParaFR.SOID)

                .SqlParaAdd("@iData", ParaFR.iData)

                ' The same check boxes that drive HideColumns are sent here. They are read live
                ' from the form rather than from ParaFR.
                .SqlParaAdd("@IsQty", chkIsQty.Checked)
                .SqlParaAdd("@IsAcct", chkIsAcct.Checked) : .SqlParaAdd("@IsStore", chkIsStore.Checked) : .SqlParaAdd("@IsLocal", chkIsLocal.Checked)
                .SqlParaAdd("@IsAbc", chkIsAbc.Checked) : .SqlParaAdd("@IsColor", chkIsColor.Checked) : .SqlParaAdd("@IsSize", chkIsSize.Checked)
                .SqlParaAdd("@IsLot", chkIsLot.Checked) : .SqlParaAdd("@IsSS", chkIsSS.Checked) : .SqlParaAdd("@IsSO", chkIsSO.Checked)

                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            If Not DataDetail Is Nothing Then RunSP = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Function
    ''' <summary>
    ''' Check-box defaults are set before the EditValueChanged handlers are attached, so they do not
    ''' call chk_ValueChanged. chkIsQty still fires its declared CheckedChanged handler when it is
    ''' set to True. HideColumns is then run once explicitly.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        IniForm()
        ' With IsOnlyQty set, the box is disabled and then forced on below, which locks the form
        ' into quantity mode.
        If AP.AP_Shared.DefaultIM.IsOnlyQty = True Then chkIsQty.Enabled = False

        chkIsColor.Visible = JS_Common.JS_SetupAP.IsColor
        chkIsSize.Visible = JS_Common.JS_SetupAP.IsSize
        chkIsAbc.Visible = JS_Common.JS_SetupAP.IsAbc

        chkIsLot.Visible = JS_Common.JS_SetupAP.IsLotSeri
        chkIsLocal.Visible = JS_Common.JS_SetupAP.IsLocal

        chkIsSS.Visible = AP.AP_Shared.SetupIM.IsStoredSS
        chkIsSO.Visible = AP.AP_Shared.SetupIM.IsStoredSO

        chkIsColor.Checked = JS_Common.JS_SetupAP.IsColor
        chkIsSize.Checked = JS_Common.JS_SetupAP.IsSize
        chkIsLocal.Checked = JS_Common.JS_SetupAP.IsLocal
        chkIsAbc.Checked = JS_Common.JS_SetupAP.IsAbc
        chkIsLot.Checked = JS_Common.JS_SetupAP.IsLotSeri

        chkIsSS.Checked = AP.AP_Shared.SetupIM.IsStoredSS
        chkIsSO.Checked = AP.AP_Shared.SetupIM.IsStoredSO

        chkIsAcct.Checked = True : chkIsStore.Checked = True
        chkIsQty.Checked = True

        HideColumns()

        AddHandler JS_PrintBar1.ClickBef, AddressOf ClickBef
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot

        AddHandler chkIsColor.EditValueChanged, AddressOf chk_ValueChanged
        AddHandler chkIsSize.EditValueChanged, AddressOf chk_ValueChanged
        AddHandler chkIsAbc.EditValueChanged, AddressOf chk_ValueChanged
        AddHandler chkIsLocal.EditValueChanged, AddressOf chk_ValueChanged
        AddHandler chkIsStore.EditValueChanged, AddressOf chk_ValueChanged
        AddHandler chkIsAcct.EditValueChanged, AddressOf chk_ValueChanged
        AddHandler chkIsLot.EditValueChanged, AddressOf chk_ValueChanged
        AddHandler chkIsQty.EditValueChanged, AddressOf chk_ValueChanged
        AddHandler chkIsSS.EditValueChanged, AddressOf chk_ValueChanged
        AddHandler chkIsSO.EditValueChanged, AddressOf chk_ValueChanged
    End Sub
    Private Sub chk_ValueChanged(sender As Object, e As EventArgs)
        HideColumns()
    End Sub
    ''' <summary>
    ''' chkIsQty is wired to both this handler and chk_ValueChanged, so one toggle may run
    ''' HideColumns twice. HideColumns only sets values from the current states, so a second run
    ''' gives the same result.
    ''' </summary>
    Private Sub chkIsQty_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsQty.CheckedChanged
        HideColumns()
    End Sub
    ''' <summary>
    ''' Printing is refused when item group, item, account, store and sales order are all "%" (or
    ''' empty, for a picker cleared by its unchecked option).
    ''' </summary>
    Private Sub ClickBef(sender As Object, ByVal e As System.EventArgs)
        ' Earlier validation errors are cleared first. Item group and item must be exactly "%" for
        ' the check to continue, while account, store and sales order also accept an empty string.
        ' When all five match, each picker is flagged with the alert text and the sender's Tag is
        ' set to "Deny".
        JS_Common.JS_ErrorPro.Clear()
        If AP_ItemGrpListed1.Text.Equals("%") Then
            If AP_ItemListed1.Text.Equals("%") Then
                If AP_AcctListed1.Text.Equals("%") OrElse AP_AcctListed1.Text = "" Then
                    If AP_StoreListed1.Text.Equals("%") OrElse AP_StoreListed1.Text = "" Then
                        If AP_SOListed1.Text.Equals("%") OrElse AP_SOListed1.Text = "" Then
                            Dim msg As String = AP.Func.AP_ShowAlertPanel("ErrorPrt")
                            AP_ItemGrpListed1.IsErrorValidate(msg) : AP_ItemListed1.IsErrorValidate(msg)
                            AP_AcctListed1.IsErrorValidate(msg) : AP_StoreListed1.IsErrorValidate(msg) : AP_SOListed1.IsErrorValidate(msg)
                            sender.Tag = "Deny"
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub ClickPrint(sender As Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(sender As Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(sender As Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub

    ''' <summary>
    ''' Acts only on a double-click over a data row, since a negative handle is not a data row. It
    ''' overwrites ParaFR's iReturn and ItemID with the clicked row's item. It then opens IM_Card in
    ''' quantity mode and IM_Ledger otherwise. The next Print refills ItemID from the picker.
    ''' </summary>
    Private Sub dgbGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        If e.Clicks <= 1 Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

        ParaFR.iReturn = 2
        ParaFR.ItemID = dgbGrid.GetRowCellValue(e.RowHandle, "ItemID")
        If chkIsQty.Checked Then
            IM_Card(ParaFR)
        Else
            IM_Ledger(ParaFR)
        End If

    End Sub
    ''' <summary>
    ''' One shared instance serves the whole form. IniForm reads its SessionID before any Print has
    ''' run, and Print and the grid double-click both write into it.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR

End Class
