' Builds an item report form: filter lists and option checkboxes collect the request, a stored
' procedure returns the rows, and the result is shown as a printed report, a grid or a pivot. The
' print bar first raises ClickBef, which can refuse an unfiltered request. Its print, grid and
' pivot buttons then call Print with mode 1, 2 or 3. Print checks every filter list, fills the
' shared ParaFR, runs RunSP into DataDetail and routes the result by mode. HideColumns keeps grid
' columns and filter lists in step with the checkboxes at load and on each change, and a row
' double-click reuses ParaFR to open one item's card or ledger.
Option Compare Text
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.SS.SS_Combos
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports System.Windows.Forms
Imports Welvotro.Libs
Imports DevExpress.XtraCharts
Imports DevExpress.XtraPivotGrid
Imports Welvotro.AP
Imports DevExpress.Data
Imports Welvotro.Libs.JS_Common

Public Class IM_rpt11Trial

    ''' <summary>
    ''' Holds the table from the latest RunSP call. Print replaces it on every run, and only grid
    ''' mode binds it; report and pivot modes leave it unused.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Parameter object shared by Print, RunSP, the report viewer and the row double-click. IniForm
    ''' reads its SessionID before Print has set anything, so the caller must set SessionID before
    ''' the form loads.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR
    ''' <summary>
    ''' Runs from Me_Load before any checkbox default is applied. It gives every filter list the
    ''' same session and menu IDs and its own list and filter codes, and it picks the date control
    ''' from the IM setup.
    ''' </summary>
    Private Sub IniForm()

        dgcGrid.Dock = DockStyle.Fill
        With New JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' Columns are auto-built from the bound table only when the band layout produced none,
            ' so a saved layout's columns are kept when it exists.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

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
            .Listed.Except = "((IsParent=0) AND (iAccount IN (0,5)))"
        End With

        With AP_StoreListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLS"
            .Listed.FilterID = "CLS"
        End With

        With AP_LocalList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLL"
            .Listed.FilterID = "CLL"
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
            ' This visibility is overwritten when Me_Load calls HideColumns. Me_Load also checks
            ' chkIsAbc from the same setup flag, so the outcome matches unless the user changes
            ' the box. The color and size lists below work the same way.
            .Visible = JS_SetupAP.IsAbc
        End With

        With AP_ColorList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIC"
            .Listed.FilterID = "CLIC"
            .Visible = JS_SetupAP.IsColor
        End With

        With AP_SizeList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIZ"
            .Listed.FilterID = "CLIZ"
            .Visible = JS_SetupAP.IsSize
        End With
        With AP_SOListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "SO"
            .Listed.FilterID = "SO"
            .Listed.Except = "(IsParent=0)"
        End With
        ' Print reads the dates from whichever control this same flag selects, so the two places
        ' must stay in agreement.
        If AP_Shared.SetupIM.IsEntryTime Then
            AP_DateTime1.Visible = True
            AP_PeriodDate1.Visible = False
            AP_DateTime1.Date1 = JS_Date1(AP.Func.AP_SvrDate)
            AP_DateTime1.Date2 = AP.Func.AP_SvrDate
        Else
            AP_DateTime1.Visible = False
            AP_PeriodDate1.Visible = True
            AP_PeriodDate1.DataLoad()
            AP_PeriodDate1.Date2 = JS_CurrentDate
        End If
    End Sub
    ''' <summary>
    ''' Only reads checkbox state, so calling it repeatedly, or twice for one change, gives the same
    ''' result. The Nothing checks let it run from Me_Load before any data is bound, when auto-built
    ''' columns do not yet exist.
    ''' </summary>
    Private Sub HideColumns()
        With dgbGrid
            ' The sixteen cost columns appear only when the quantity-only option is off. With
            ' chkIsQty checked, all of them are hidden.
            If Not .Columns("ACostUM1") Is Nothing Then .Columns("ACostUM1").Visible = Not chkIsQty.Checked
            If Not .Columns("ACostUM2") Is Nothing Then .Columns("ACostUM2").Visible = Not chkIsQty.Checked
            If Not .Columns("ACostUM3") Is Nothing Then .Columns("ACostUM3").Visible = Not chkIsQty.Checked
            If Not .Columns("ACostAmt") Is Nothing Then .Columns("ACostAmt").Visible = Not chkIsQty.Checked
            If Not .Columns("BCostUM1") Is Nothing Then .Columns("BCostUM1").Visible = Not chkIsQty.Checked
            If Not .Columns("BCostUM2") Is Nothing Then .Columns("BCostUM2").Visible = Not chkIsQty.Checked
            If Not .Columns("BCostUM3") Is Nothing Then .Columns("BCostUM3").Visible = Not chkIsQty.Checked
            If Not .Columns("BCostAmt") Is Nothing Then .Columns("BCostAmt").Visible = Not chkIsQty.Checked
            If Not .Columns("CCostUM1") Is Nothing Then .Columns("CCostUM1").Visible = Not chkIsQty.Checked
            If Not .Columns("CCostUM2") Is Nothing Then .Columns("CCostUM2").Visible = Not chkIsQty.Checked
            If Not .Columns("CCostUM3") Is Nothing Then .Columns("CCostUM3").Visible = Not chkIsQty.Checked
            If Not .Columns("CCostAmt") Is Nothing Then .Columns("CCostAmt").Visible = Not chkIsQty.Checked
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
            ' These three columns show when either the SS option or the lot option is checked,
            ' while IdentityID and CreatedDate follow SS alone.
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

        ' Branch, item group and item lists have no checkbox and stay visible. Only these seven
        ' lists follow their options.
        AP_AcctListed1.Visible = chkIsAcct.Checked
        AP_StoreListed1.Visible = chkIsStore.Checked
        AP_LocalList1.Visible = chkIsLocal.Checked
        AP_ColorList1.Visible = chkIsColor.Checked
        AP_SizeList1.Visible = chkIsSize.Checked
        AP_AbcList1.Visible = chkIsAbc.Checked
        AP_SOListed1.Visible = chkIsSO.Checked
        ' Clearing a hidden list's text means Print sends an empty string for that filter, and
        ' ClickBef treats that empty value like "%".
        If Not chkIsAcct.Checked Then AP_AcctListed1.Text = ""
        If Not chkIsStore.Checked Then AP_StoreListed1.Text = ""
        If Not chkIsLocal.Checked Then AP_LocalList1.Text = ""
        If Not chkIsColor.Checked Then AP_ColorList1.Text = ""
        If Not chkIsSize.Checked Then AP_SizeList1.Text = ""
        If Not chkIsAbc.Checked Then AP_AbcList1.Text = ""
        If Not chkIsSO.Checked Then AP_SOListed1.Text = ""
    End Sub

    ''' <summary>
    ''' iReturn selects the output: 2 binds the grid, 3 opens a pivot, and 1 or any other value
    ''' shows the report. Each list's DataSave runs in turn, and the first one that returns False
    ''' stops the whole request before ParaFR changes.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_AcctListed1.DataSave = False Then Exit Sub
        If AP_StoreListed1.DataSave = False Then Exit Sub
        If AP_LocalList1.DataSave = False Then Exit Sub
        If AP_ItemGrpListed1.DataSave = False Then Exit Sub
        If AP_ItemListed1.DataSave = False Then Exit Sub
        If AP_AbcList1.DataSave = False Then Exit Sub
        If AP_ColorList1.DataSave = False Then Exit Sub
        If AP_SizeList1.DataSave = False Then Exit Sub
        If AP_SOListed1.DataSave = False Then Exit Sub

        With ParaFR
            .ModuleID = "IM"
            .MenuID = MenuAllow.MenuID
            ' Quantity mode picks report 2, otherwise 1. With a menu ID of "M", ReportID becomes
            ' "M.2" or "M.1".
            .iReport = IIf(chkIsQty.Checked, 2, 1)
            .ReportID = MenuAllow.MenuID & "." & .iReport
            If AP_Shared.SetupIM.IsEntryTime Then
                .Date1 = AP_DateTime1.Date1
                .Date2 = AP_DateTime1.Date2
            Else
                .PeriodID = AP_PeriodDate1.PeriodID
                .Date1 = AP_PeriodDate1.Date1
                .Date2 = AP_PeriodDate1.Date2
            End If

            .BranchID = AP_Branch1.Text
            .AccountID = AP_AcctListed1.Text
            .StoreID = AP_StoreListed1.Text
            .LocalID = AP_LocalList1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .AbcID = AP_AbcList1.Text
            .ColorID = AP_ColorList1.Text
            .SizeID = AP_SizeList1.Text
            .SOID = AP_SOListed1.Text
            .IsChecked = False
            .IsBranch = AP_Branch1.IsBranch
            ' Only grid mode sets IsReturn, and RunSP passes it to the stored procedure as
            ' @IsReturn.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            ' The caption text is the selected text of the ten lists joined in this fixed order.
            ' When the transactions-only option is on, "; " and that checkbox's caption are
            ' appended.
            .OptionText = AP_Branch1.TextSelected _
                       & AP_AcctListed1.TextSelected _
                       & AP_StoreListed1.TextSelected _
                       & AP_LocalList1.TextSelected _
                       & AP_ItemGrpListed1.TextSelected _
                       & AP_ItemListed1.TextSelected _
                       & AP_AbcList1.TextSelected _
                       & AP_ColorList1.TextSelected _
                       & AP_SizeList1.TextSelected _
                       & AP_SOListed1.TextSelected

            If chkIsTransOnly.Checked Then .OptionText = .OptionText & "; " & chkIsTransOnly.Text
        End With

        ' Starting from an empty table means a failed run does not leave the previous result in
        ' DataDetail.
        DataDetail = New DataTable
        ' The procedure runs for all three modes. The pivot reads a table whose name is built from
        ' the same JS_OutputName that RunSP passes as @OutputName.
        If RunSP() = False Then Exit Sub
        Select Case iReturn
            Case 2
                ' Columns are re-shown and hidden after binding, so the grid matches the
                ' checkboxes used for this run.
                dgcGrid.DataSource = DataDetail
                HideColumns()
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid

                ' The filter panel auto-hides only when rows came back, so an empty result leaves
                ' the filters open for another try.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                End If
            Case 3
                Dim clsPivot As New FR.FR_clsPivot
                With clsPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Takes the form's name with "_frm" replaced by "_rpt", so a form named
                    ' "IM_frm11" gives "IM_rpt11".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_IM_tmp11Trial2]"
                End With
                FR.FR_MenuFR.PivotShow(clsPivot)

            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
        
    End Sub
    ''' <summary>
    ''' Reads the ParaFR values that Print has just filled. The option flags are taken straight from
    ''' the checkboxes rather than from ParaFR. Parameters are cleared first so values from an
    ''' earlier call on the shared JS_SVR are not carried over.
    ''' </summary>
    Function RunSP() As Boolean
        Dim iRes As Boolean = False

        Try

            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure

                .SqlText = "IM_rpt11Trial"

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
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsAcct", chkIsAcct.Checked)
                .SqlParaAdd("@IsStore", chkIsStore.Checked)
                .SqlParaAdd("@IsLocal", chkIsLocal.Checked)
                .SqlParaAdd("@IsAbc", chkIsAbc.Checked)
                .SqlParaAdd("@IsColor", chkIsColor.Checked)
                .SqlParaAdd("@IsSize", chkIsSize.Checked)
                .SqlParaAdd("@IsLot", chkIsLot.Checked)
                .SqlParaAdd("@IsSS", chkIsSS.Checked)
                .SqlParaAdd("@IsSO", chkIsSO.Checked)
                .SqlParaAdd("@IsQty", chkIsQty.Checked)
                ' Tracing the branches: store and location both off sends 2; store on and location
                ' off sends 1; location on sends 0, whatever the store option is.
                If chkIsStore.Checked = False AndAlso chkIsLocal.Checked = False Then 'Không hiển thị cả kho và vị trí
                    .SqlParaAdd("@NoneMove", 2)
                ElseIf chkIsLocal.Checked = False Then 'Không hiển thị vị trí tồn kho
                    .SqlParaAdd("@NoneMove", 1)
                Else
                    .SqlParaAdd("@NoneMove", 0)
                End If
                .SqlParaAdd("@IsTransOnly", chkIsTransOnly.Checked)

                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)

                ' Whatever ReturnDataTable yields becomes the new DataDetail, and it is bound to
                ' the grid in mode 2.
                DataDetail = .ReturnDataTable
            End With
            ' Any returned table counts as success, including an empty one. Exceptions are
            ' shown to the user and give False, so Print stops.
            If DataDetail Is Nothing = False Then iRes = True
        Catch ex As Exception
            ' The message is shown here and iRes stays False, so no exception reaches Print.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

        Return iRes
    End Function


#Region "Form"

    ''' <summary>
    ''' IniForm runs first so the lists are set up before HideColumns changes their visibility. The
    ''' checkbox handlers are attached only after the defaults are set, so those assignments trigger
    ''' just the chkIsQty CheckedChanged handler, and one explicit HideColumns call brings
    ''' everything in line.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        IniForm()
        ' chkIsQty is checked further down, so with IsOnlyQty the form is locked in quantity mode
        ' and the cost columns stay hidden.
        If AP_Shared.DefaultIM.IsOnlyQty Then chkIsQty.Enabled = False
        chkIsColor.Visible = JS_SetupAP.IsColor
        chkIsSize.Visible = JS_SetupAP.IsSize
        chkIsAbc.Visible = JS_SetupAP.IsAbc
        chkIsLot.Visible = JS_SetupAP.IsLotSeri
        chkIsLocal.Visible = JS_SetupAP.IsLocal
        ' Optional features hide their checkbox and start it unchecked or checked to match the
        ' setup. Account, store and quantity options always start checked.
        chkIsSS.Visible = AP_Shared.SetupIM.IsStoredSS
        chkIsSO.Visible = AP_Shared.SetupIM.IsStoredSO
        chkIsColor.Checked = JS_SetupAP.IsColor
        chkIsSize.Checked = JS_SetupAP.IsSize
        chkIsLocal.Checked = JS_SetupAP.IsLocal
        chkIsAbc.Checked = JS_SetupAP.IsAbc
        chkIsLot.Checked = JS_SetupAP.IsLotSeri
        chkIsSS.Checked = AP_Shared.SetupIM.IsStoredSS
        chkIsSO.Checked = AP_Shared.SetupIM.IsStoredSO
        chkIsAcct.Checked = True
        chkIsStore.Checked = True
        chkIsQty.Checked = True

        HideColumns()

        ' ClickBef is attached alongside the three output buttons; the print bar raises it before
        ' acting on a button.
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
        ' chkIsQty is also wired through its CheckedChanged handler, so one change can run
        ' HideColumns twice with the same result.
        AddHandler chkIsQty.EditValueChanged, AddressOf chk_ValueChanged
        AddHandler chkIsSS.EditValueChanged, AddressOf chk_ValueChanged
        AddHandler chkIsSO.EditValueChanged, AddressOf chk_ValueChanged
    End Sub

    Private Sub chk_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HideColumns()
    End Sub

    Private Sub chkIsQty_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsQty.CheckedChanged
        HideColumns()
    End Sub

    ''' <summary>
    ''' Clears earlier validation errors first, so marks from a previous refusal do not linger after
    ''' the filters are narrowed.
    ''' </summary>
    Private Sub ClickBef(ByVal sender As System.Object, ByVal e As System.EventArgs)
        JS_ErrorPro.Clear()
        ' The request is refused only when all five of these lists are "%" (or empty, for a list
        ' cleared by its unchecked option). Branch, location, Abc,
        ' color and size do not count toward narrowing the report.
        If AP_ItemGrpListed1.Text.Equals("%") AndAlso AP_ItemListed1.Text.Equals("%") AndAlso (AP_AcctListed1.Text.Equals("%") OrElse AP_AcctListed1.Text = "") AndAlso (AP_StoreListed1.Text.Equals("%") OrElse AP_StoreListed1.Text = "") AndAlso (AP_SOListed1.Text.Equals("%") OrElse AP_SOListed1.Text = "") Then
            ' Every one of the five lists gets the same alert text, so each is marked as a place
            ' where the user can narrow the request.
            Dim err As String = AP.Func.AP_ShowAlertPanel("ErrorPrt")
            AP_ItemGrpListed1.IsErrorValidate(err)
            AP_ItemListed1.IsErrorValidate(err)
            AP_AcctListed1.IsErrorValidate(err)
            AP_StoreListed1.IsErrorValidate(err)
            AP_SOListed1.IsErrorValidate(err)
            ' The refusal is signalled back through the sender's Tag, and nothing else is returned
            ' to the print bar.
            sender.Tag = "Deny"

            Exit Sub
        End If
    End Sub
    Private Sub ClickPrint(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub

    ''' <summary>
    ''' Acts only on a double-click of a data row. Group rows have negative handles, so they are
    ''' skipped.
    ''' </summary>
    Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        If e.Clicks > 1 Then
            If e.RowHandle >= 0 Then
                ' ParaFR still holds the dates and filters of the last Print, and only the item
                ' and return mode are overwritten here. The next Print refills ItemID from the
                ' item list before running again.
                ParaFR.iReturn = 2
                ParaFR.ItemID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "ItemID"))
                ' The same quantity option that shaped the grid decides the drill-down: checked
                ' opens the item card, unchecked opens the ledger.
                If chkIsQty.Checked Then
                    IM_Print.IM_Card(ParaFR)
                Else
                    IM_Print.IM_Ledger(ParaFR)
                End If
            End If

        End If

    End Sub

#End Region


End Class
