' Collects the report filters (branch, account, object, store, item group, item, color, size and
' period), runs the PM_rptItemSum stored procedure, and shows the result as a viewer report, a
' bound grid or a pivot. Me_Load sets up each picker's list and attaches the print-bar handlers.
' ClickBef can block a run, and each print button calls Print with mode 1, 2 or 3. Print saves the
' pickers, fills ParaFR, calls RunSP to fill DataDetail, and then branches on the mode. ParaFR and
' DataDetail are the state these methods share.
Option Compare Text
Imports System.Data.SqlClient
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.FR

Public Class PM_rptItemSum
    'Biến chung trong Form
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' SessionID is read in Me_Load and RunSP but is not assigned in this class, so it must already
    ''' hold a value before the form loads.
    ''' </summary>
    Property ParaFR As New JS_ParaFR
    ''' <summary>
    ''' Applies the band layout stored under the menu ID. Columns are generated from the data only
    ''' when that layout defines none, so a saved column set is not overwritten by auto-population.
    ''' </summary>
    Private Sub Grid()

        dgcGrid.Dock = DockStyle.Fill
        With New JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    '3 loai in 
    'Print(1) Viewer
    'Print(2) Grid
    'Print(3) Pivot (PM_rptPivMain)
    Private Sub Print(ByVal _iReturn As Byte)
        '**************************------------------------
        ' 2.Luu du lieu len Para
        '*************************-------------------------
        If Not AP_Branch1.DataSave Then Exit Sub
        ' As with the branch check above, each picker's DataSave must succeed; the first failure
        ' ends Print before ParaFR is filled or the procedure runs.
        If Not AP_AcctListed1.DataSave Then Exit Sub
        If Not AP_ObjListed1.DataSave Then Exit Sub
        If Not AP_StoreListed1.DataSave Then Exit Sub
        If Not AP_ItemGrpListed1.DataSave Then Exit Sub
        If Not AP_ItemListed1.DataSave Then Exit Sub
        If Not AP_ColorListed1.DataSave Then Exit Sub
        If Not AP_SizeListed1.DataSave Then Exit Sub
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .PeriodID1 = AP_PeriodDate1.PeriodID1
            .PeriodID2 = AP_PeriodDate1.PeriodID2
            .AccountID = AP_AcctListed1.Text
            .ObjectID = AP_ObjListed1.Text
            .StoreID = AP_StoreListed1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = AP_ColorListed1.Text
            .SizeID = AP_SizeListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' True only in grid mode; RunSP passes it on as @IsReturn.
            .IsReturn = _iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .iReport = optObj.Value
            ' Joins the selected text of all eight pickers into one string, in this fixed order.
            .OptionText = AP_Branch1.TextSelected + AP_ObjListed1.TextSelected + AP_AcctListed1.TextSelected + AP_StoreListed1.TextSelected + AP_ItemGrpListed1.TextSelected + AP_ItemListed1.TextSelected + AP_ColorListed1.TextSelected + AP_SizeListed1.TextSelected
        End With
        ' Cleared first so rows from an earlier run do not remain; RunSP then assigns whatever the
        ' procedure returns.
        DataDetail = New DataTable
        If Not RunSP Then Exit Sub
        '**************************------------------------
        ' 3.In Grid Viewer Pivot
        '*************************-------------------------
        Select Case _iReturn
            ' The dock panel auto-hides when rows came back and stays visible when the grid is
            ' empty, so the filters remain in reach for a retry.
            Case 2 ' In ra Grid
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3 'In bang Pivot
                Dim pivot As New FR_clsPivot
                With pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' A form name containing "_frm" has it changed to "_rpt"; a name without it is
                    ' used unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Reads from a table whose name is built from JS_OutputName, the same value
                    ' RunSP sends as @OutputName, so this works only after RunSP has succeeded.
                    .PivotStr = "SELECT * FROM [z" + JS_OutputName + "_PM_tmpItemSum2]"
                End With
                FR_MenuFR.PivotShow(pivot)

            ' Viewer mode hands ParaFR to the report and does not use the rows in DataDetail.
            Case Else 'Xem Viewer
                'Viewer se lay du lieu tu SQL. hoac tu View neu nhu ket thuc bang z_..._Database
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    Function RunSP() As Boolean
        Dim _Return As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure '****************
                .SqlText = "PM_rptItemSum"
                '****************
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
                .SqlParaAdd("@iObject", ParaFR.iReport)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            ' Any exception above is caught and its message shown, so a failed call returns False
            ' and Print stops.
            If DataDetail Is Nothing Then Exit Function Else _Return = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return _Return
    End Function

    ''' <summary>
    ''' Every picker gets the session, the menu ID and a list code used as both ListID and FilterID;
    ''' the account and object pickers also set an Except expression.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Gan thong tin dac biet
        With AP_Branch1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADB"
            .FilterID = "ADB"
        End With
        With AP_AcctListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLA"
            .Listed.FilterID = "CLA"
            .Listed.Except = "((IsParent=0) AND (iAccount=5))" 'Với loại iIsParent=0 (con) thì chưa được sử dụng nên sẽ bị loại. Lưới phải tạo ra thông qua Loại tk chi tiết.
        End With
        With AP_ObjListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.Except = "(IsVendor=1)"
        End With
        With AP_StoreListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLS"
            .Listed.FilterID = "CLS"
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
        With AP_ColorListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIC"
            .Listed.FilterID = "CLIC"
            ' The color and size pickers are hidden when setup turns them off, but Print still
            ' saves them and passes their Text.
            .Visible = JS_Common.JS_SetupAP.IsColor
        End With
        With AP_SizeListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIZ"
            .Listed.FilterID = "CLIZ"
            .Visible = JS_Common.JS_SetupAP.IsSize
        End With

        ' The period dates and grid layout are prepared before the print-bar handlers are
        ' attached, so no print can run against an unset grid.
        AP_PeriodDate1.DataLoad()
        Grid()

        ' ClickBef signals a rejected run by setting the sender's Tag to "Deny".
        AddHandler JS_PrintBar1.ClickBef, AddressOf ClickBef
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot

    End Sub
#Region "---------------------- Xử lý thanh in -------------------------"
    Private Sub ClickBef(ByVal sender As Object, ByVal e As EventArgs)
        JS_ErrorPro.Clear()
        ' At least one of these five filters must differ from "%". For example, if all five are
        ' "%", each one shows the error and the run is denied; if only the item is "A01", the
        ' check passes. Branch, color, size and dates are not counted. String.Equals is ordinal,
        ' so Option Compare Text does not affect it.
        If AP_ItemGrpListed1.Text.Equals("%") AndAlso AP_ItemListed1.Text.Equals("%") AndAlso AP_StoreListed1.Text.Equals("%") AndAlso AP_ObjListed1.Text.Equals("%") AndAlso AP_AcctListed1.Text.Equals("%") Then
            Dim str As String = Func.AP_ShowAlertPanel("ErrorPrt")
            AP_ItemGrpListed1.IsErrorValidate(str)
            AP_ItemListed1.IsErrorValidate(str)
            AP_StoreListed1.IsErrorValidate(str)
            AP_ObjListed1.IsErrorValidate(str)
            AP_AcctListed1.IsErrorValidate(str)
            sender.Tag = "Deny"
        End If
    End Sub
    ''' <summary>
    ''' The print buttons map to modes as follows: print is 1 (viewer), grid is 2 and pivot is 3.
    ''' </summary>
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As EventArgs)
        Call Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As EventArgs)
        Call Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As EventArgs)
        Call Print(3)
    End Sub
#End Region
End Class
