' A journal report form: it collects filters for branch, account, object, store, item group, item,
' color, size, creator and period, runs the PM_rptJournal stored procedure, and shows the result
' as a report, a read-only grid or a pivot. Me_Load must run first, because it sets up each filter
' list and only then attaches the print-bar handlers. Each print-bar button calls Print with a
' mode number. Print checks every filter, copies the filters into ParaFR and calls RunSP, which
' fills DataDetail. ParaFR then feeds the report or pivot viewers, and DataDetail feeds the grid.
Option Compare Text
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars.Docking
Public Class PM_rptJournal
    ''' <summary>
    ''' Holds the table from the last RunSP. The grid is only rebound to it in grid mode, and only
    ''' when RunSP succeeds.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Print, RunSP and the viewers all share this object. Its SessionID is read here but never set
    ''' in this form, so it must be set before Load.
    ''' </summary>
    Public Property ParaFR As New Libs.JS_ParaFR

    ''' <summary>
    ''' Applies the band layout stored under this menu ID to dgbGrid.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        Dim J As New Libs.JS_BandLayout
        With J
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        J = Nothing

        With dgbGrid
            ' If the stored layout defines no columns, the grid builds its columns from the bound
            ' DataDetail.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    ''' <summary>
    ''' _iReturn is 1 for the report, 2 for the grid and 3 for the pivot, as passed by the click
    ''' handlers.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' The checks run in this order, and the first control whose DataSave returns False stops
        ' the print before ParaFR is touched.
        If Not AP_Branch1.DataSave() Then Return
        If Not AP_AcctListed1.DataSave() Then Return
        If Not AP_ObjListed1.DataSave() Then Return
        If Not AP_StoreListed1.DataSave() Then Return
        If Not AP_ItemGrpListed1.DataSave() Then Return
        If Not AP_ItemListed1.DataSave() Then Return
        If Not AP_ColorListed1.DataSave() Then Return
        If Not AP_SizeListed1.DataSave() Then Return
        If Not AP_Creator1.DataSave() Then Return
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .PeriodID1 = AP_PeriodDate1.PeriodID1
            .PeriodID2 = AP_PeriodDate1.PeriodID2
            .AccountID = AP_AcctListed1.Text
            .ObjectID = AP_ObjListed1.Text
            .CreatorID = AP_Creator1.Text
            .StoreID = AP_StoreListed1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = AP_ColorListed1.Text
            .SizeID = AP_SizeListed1.Text

            .IsBranch = AP_Branch1.IsBranch
            ' Only grid mode sets IsReturn, which RunSP passes on as @IsReturn.
            .IsReturn = _iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .iReport = optObj.Value
            ' Joins each filter's selected text in this fixed order, and no separator is added
            ' here.
            .OptionText = AP_Branch1.TextSelected & AP_ObjListed1.TextSelected & AP_AcctListed1.TextSelected & AP_StoreListed1.TextSelected & AP_ItemGrpListed1.TextSelected & AP_ItemListed1.TextSelected & AP_ColorListed1.TextSelected & AP_SizeListed1.TextSelected & AP_Creator1.TextSelected
        End With

        DataDetail = New DataTable
        ' The procedure runs in every mode, and a failure leaves the grid still bound to its
        ' previous table.
        If Not RunSP() Then Return
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' If rows came back, the filter panel auto-hides to leave room for the grid;
                ' otherwise it stays open.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DockVisibility.AutoHide Else DockPanel1.Visibility = DockVisibility.Visible
            Case 3
                Dim P As New FR.FR_clsPivot
                With P
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' Replaces only the first "_frm", ignoring case. For example, "PM_frmJournal"
                    ' becomes "PM_rptJournal", while a name without "_frm" stays unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt", 1, , CompareMethod.Text)
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is built from the same Libs.JS_OutputName that RunSP sends as
                    ' @OutputName.
                    .PivotStr = "SELECT * FROM [z" & Libs.JS_OutputName & "_PM_tmpJournal2]"
                End With
                FR.FR_MenuFR.PivotShow(P)
            ' Mode 1, and any other value not handled above, opens the report viewer.
            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Any exception is shown to the user in a message and the function returns False, so Print
    ''' simply returns.
    ''' </summary>
    Public Function RunSP() As Boolean
        ' The result stays False when an exception is caught or when no table is returned.
        RunSP = False
        Try
            With Libs.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "PM_rptJournal"
                ' Clears any parameters left on JS_SVR from an earlier command before this call
                ' adds its own.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@IvmAcctID", ParaFR.AccountID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@ColorID", ParaFR.ColorID)
                .SqlParaAdd("@SizeID", ParaFR.SizeID)
                .SqlParaAdd("@iData", ParaFR.iData)
                ' The report option chosen in optObj is sent under the name @iObject.
                .SqlParaAdd("@iObject", ParaFR.iReport)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)
                .SqlParaAdd("@OutputName", Libs.JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            ' A Nothing result counts as failure but shows no message, so Print just stops.
            If DataDetail IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Function

    ''' <summary>
    ''' Each filter list gets the session, the menu ID and a list code, and the same code is used as
    ''' its filter ID.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        With AP_Branch1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADB"
            .FilterID = "ADB"
        End With

        With AP_AcctListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLA"
            .FilterID = "CLA"
            ' Passes this Except expression to the account list.
            .Except = "((IsParent=0) AND (iAccount=5))"
        End With

        With AP_ObjListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLO"
            .FilterID = "CLO"
            .Except = "(IsVendor=1)"
        End With

        With AP_StoreListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLS"
            .FilterID = "CLS"
        End With

        With AP_ItemGrpListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLIG"
            .FilterID = "CLIG"
        End With

        With AP_ItemListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLI"
            .FilterID = "CLI"
        End With

        With AP_ColorListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIC"
            .Listed.FilterID = "CLIC"
            ' Color and size selectors are hidden when setup turns them off, yet Print still reads
            ' their Text and DataSave.
            .Visible = Libs.JS_SetupAP.IsColor
        End With

        With AP_SizeListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIZ"
            .Listed.FilterID = "CLIZ"
            .Visible = Libs.JS_SetupAP.IsSize
        End With

        With AP_Creator1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADU"
            .Listed.FilterID = "ADU"
        End With


        ' Period data and the grid layout are loaded before the print-bar handlers are attached.
        AP_PeriodDate1.DataLoad()
        Grid()
        AddHandler JS_PrintBar1.ClickBef, AddressOf ClickBef
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    ''' <summary>
    ''' Refuses to print when item group, item, store, object and account are all "%". Branch,
    ''' color, size and creator are not part of this check.
    ''' </summary>
    Private Sub ClickBef(ByVal sender As Object, ByVal e As System.EventArgs)
        Libs.JS_ErrorPro.Clear()
        ' String.Equals compares ordinally, so Option Compare Text does not make this test ignore
        ' case.
        If AP_ItemGrpListed1.Text.Equals("%") AndAlso
            AP_ItemListed1.Text.Equals("%") AndAlso
            AP_StoreListed1.Text.Equals("%") AndAlso
            AP_ObjListed1.Text.Equals("%") AndAlso
            AP_AcctListed1.Text.Equals("%") Then

            Dim Msg As String = AP.Func.AP_ShowAlertPanel("ErrorPrt")
            AP_ItemGrpListed1.IsErrorValidate(Msg)
            AP_ItemListed1.IsErrorValidate(Msg)
            AP_StoreListed1.IsErrorValidate(Msg)
            AP_ObjListed1.IsErrorValidate(Msg)
            AP_AcctListed1.IsErrorValidate(Msg)

            ' Setting sender.Tag to "Deny" is the only signal this handler sends back to the print
            ' bar.
            sender.Tag = "Deny"
        End If
    End Sub

    Private Sub ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub

    Private Sub ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub

    Private Sub ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub

    ''' <summary>
    ''' A double-click on a data row opens the source entry, using the row's TransID as the menu ID
    ''' and its DocumentID as the entry ID.
    ''' </summary>
    Private Sub dgbGrid_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        If e.Clicks > 1 Then
            ' Negative handles, such as group rows, have no document to open.
            If e.RowHandle < 0 Then Return
            Dim DB As New Libs.JS_MenuAllow
            With DB
                .MenuID = dgbGrid.GetRowCellValue(e.RowHandle, "TransID")
                .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID")
            End With
            AP.AP_Menu.MenuMdi(DB)
        End If
    End Sub

    ''' <summary>
    ''' Colors the DevDate and remaining-quantity cells red when the row is overdue and not nearly
    ''' complete.
    ''' </summary>
    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Return
        If e.RowHandle < 0 Then Return
        ' Matches on the column's Name property, not on its FieldName.
        Select Case e.Column.Name
            Case "DevDate", "QtyUM1RM", "QtyUM2RM"
                Dim data As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                ' Rows whose ProgPer is 99 or more are never colored.
                If data("ProgPer") >= 99 Then Return
                ' For example, a DevDate of yesterday gives a DateDiff of -1, so the cell turns
                ' tomato, while a DevDate of today gives 0 and is left alone.
                If DateDiff(DateInterval.Day, Today, data("DevDate")) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
        End Select
    End Sub

End Class
