' Runs an item detail report: on load each filter picker is bound to a list and session, and the
' print bar's print, grid and pivot clicks call Print with mode 1, 2 or 3. Print saves each
' picker, copies the filters into ParaFR and calls RunSP, which sends ParaFR to the
' PM_rptItemDetail stored procedure and stores the result in DataDetail. Mode 2 binds DataDetail
' to the grid, mode 3 opens a pivot over an output table, and any other mode hands ParaFR to the
' report viewer. ParaFR and DataDetail are the state Print and RunSP share, so ParaFR must be
' filled before RunSP runs.
Imports Welvotro.Libs
Imports Welvotro.FR
Imports Welvotro.CL
Public Class PM_rptItemDetail

    ''' <summary>
    ''' Fills the form with the grid, applies the saved band layout for this menu ID, then lets the
    ''' grid build columns from the data only when that layout added none.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill

        Dim cls As JS_BandLayout = New JS_BandLayout
        With cls
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With

        ' A layout with no columns gives True, so every result column appears; a layout with, for
        ' example, 5 columns gives False, and only those 5 are shown.
        dgbGrid.OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
        dgbGrid.OptionsBehavior.ReadOnly = True
    End Sub

    ''' <summary>
    ''' Mode 1 and any value other than 2 or 3 open the report viewer, 2 fills the grid and 3 opens
    ''' the pivot.
    ''' </summary>
    Private Sub Print(_iReturn As Byte)
        ' Pickers are saved one by one in this order; the first that fails ends Print before
        ' ParaFR changes, and the pickers after it are not saved.
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_AcctListed1.DataSave() = False Then Exit Sub
        If AP_ObjListed1.DataSave() = False Then Exit Sub
        If AP_StoreListed1.DataSave() = False Then Exit Sub
        If AP_ItemGrpListed1.DataSave() = False Then Exit Sub
        If AP_ItemListed1.DataSave() = False Then Exit Sub
        If AP_ColorListed1.DataSave() = False Then Exit Sub
        If AP_SizeListed1.DataSave() = False Then Exit Sub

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
            ' True only in grid mode, and sent to the procedure as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .iReport = CInt(optObj.Value)
            ' Concatenates the pickers' selected text in the order branch, object, account, store,
            ' item group, item, color, size, which differs from the order in which they are saved.
            .OptionText = AP_Branch1.TextSelected + AP_ObjListed1.TextSelected + AP_AcctListed1.TextSelected +
                          AP_StoreListed1.TextSelected + AP_ItemGrpListed1.TextSelected +
                          AP_ItemListed1.TextSelected + AP_ColorListed1.TextSelected + AP_SizeListed1.TextSelected
        End With
        ' Reset first, so if RunSP throws before assigning, the grid gets an empty table rather
        ' than the previous result.
        DataDetail = New DataTable
        ' RunSP has already shown any error, so failure just stops here.
        If RunSP() = False Then Exit Sub
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' With rows, the filter panel auto-hides to leave room for the grid; with zero
                ' rows it stays open so the filters can be changed.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3
                Dim cls As New FR_clsPivot
                With cls
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Case-insensitive replace, so a form name such as "PM_frmItemDetail" gives
                    ' "PM_rptItemDetail".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt",,,CompareMethod.Text)
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Table name is built from the same JS_OutputName that RunSP sends as
                    ' @OutputName; an output name "ABC" gives [zABC_PM_tmpItemDetail2].
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_PM_tmpItemDetail2]"
                End With
                Call FR_MenuFR.PivotShow(cls)
            Case Else
                Call FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

#Region "Run - SP"
    ''' <summary>
    ''' Holds the last table returned by RunSP; only grid mode reads it.
    ''' </summary>
    Private Property DataDetail As New DataTable

    ''' <summary>
    ''' Public and filled by Print; SessionID is read here in Me_Load and RunSP but is never set in
    ''' this class.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR

    ''' <summary>
    ''' Returns False when ReturnDataTable gives Nothing or when any exception is thrown. The
    ''' exception message is shown to the user before False is returned.
    ''' </summary>
    Public Function RunSP() As Boolean
        ' Default result, so every path that does not reach Return True, including a caught
        ' exception, returns False.
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "PM_rptItemDetail"
                ' JS_SVR holds parameters between calls, so the old ones are cleared before this
                ' run's are added.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@IvmAcctID", ParaFR.AccountID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                'Item
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@ColorID", ParaFR.ColorID)
                .SqlParaAdd("@SizeID", ParaFR.SizeID)
                '=========
                .SqlParaAdd("@iData", ParaFR.iData)
                ' The option group value goes to the procedure as @iObject.
                .SqlParaAdd("@iObject", ParaFR.iReport)
                '-----------
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            If DataDetail Is Nothing = False Then
                Return True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
#End Region
    ''' <summary>
    ''' Binds every picker to the same session and menu with its own list and filter ID, then loads
    ''' the period dates, sets up the grid and attaches the print bar handlers.
    ''' </summary>
    Private Sub Me_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        With AP_AcctListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLA"
            .Listed.FilterID = "CLA"
            .Listed.Except = "((IsParent=0) AND (iAccount=5))"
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
            ' Color and size pickers are hidden when setup turns them off, but Print still saves
            ' them and reads their text.
            .Visible = JS_SetupAP.IsColor
        End With

        With AP_SizeListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIZ"
            .Listed.FilterID = "CLIZ"
            .Visible = JS_SetupAP.IsSize
        End With

        AP_PeriodDate1.DataLoad()
        Grid()

        'Add Event Print
        AddHandler JS_PrintBar1.ClickBef, AddressOf Me.ClickBef
        AddHandler JS_PrintBar1.ClickPrint, AddressOf Me.ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf Me.ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf Me.ClickPivot
    End Sub

    ''' <summary>
    ''' Only when all five of item group, item, store, object and account are "%" does it mark each
    ''' with the alert message and set the sender's Tag to "Deny"; if any one has a value, for
    ''' example store "S01", nothing is flagged. Branch, color, size and period are not checked. Old
    ''' errors are cleared first, so a later valid click leaves no stale marks.
    ''' </summary>
    Private Sub ClickBef(sender As Object, e As EventArgs)
        JS_ErrorPro.Clear()
        If AP_ItemGrpListed1.Text.Equals("%") Then
            If AP_ItemListed1.Text.Equals("%") Then
                If AP_StoreListed1.Text.Equals("%") Then
                    If AP_ObjListed1.Text.Equals("%") Then
                        If AP_AcctListed1.Text.Equals("%") Then
                            Dim msg As String = Welvotro.AP.Func.AP_ShowAlertPanel("ErrorPrt")
                            AP_ItemGrpListed1.IsErrorValidate(msg)
                            AP_ItemListed1.IsErrorValidate(msg)
                            AP_StoreListed1.IsErrorValidate(msg)
                            AP_ObjListed1.IsErrorValidate(msg)
                            AP_AcctListed1.IsErrorValidate(msg)
                            sender.Tag = "Deny"
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The three click handlers differ only in the mode they pass to Print.
    ''' </summary>
    Private Sub ClickPrint(sender As Object, e As EventArgs)
        Call Print(1)
    End Sub

    Private Sub ClickGrid(sender As Object, e As EventArgs)
        Call Print(2)
    End Sub

    Private Sub ClickPivot(sender As Object, e As EventArgs)
        Call Print(3)
    End Sub

End Class
