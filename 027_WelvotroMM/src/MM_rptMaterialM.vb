' A report form that turns the user's filter choices into one stored-procedure call and shows the
' result as a printed report, a banded grid or a pivot. Me_Load sets up every list picker and the
' period control, builds the grid bands, and wires the three print-bar buttons. Each button calls
' Print with a mode code: 1 for the report, 2 for the grid, 3 for the pivot. Print checks the
' pickers, copies their values into ParaFR, and calls RunSP, which replaces DataDetail. The pivot
' then queries a table whose name is built from the same JS_OutputName that RunSP passes as
' @OutputName.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports Welvotro.FR
Imports Welvotro.AP

Public Class MM_rptMaterialM
    Inherits JS_Form

    ''' <summary>
    ''' Holds the latest procedure result. It is replaced on every Print run and bound to the grid
    ''' only in mode 2.
    ''' </summary>
    Private Property DataDetail As DataTable = New DataTable
    ''' <summary>
    ''' Carries the filter values from Print to RunSP and to the report viewer. SessionID is read in
    ''' Me_Load and RunSP but never assigned in this class, so its value must already be set when
    ''' the form loads.
    ''' </summary>
    Public Property ParaFR As New Libs.JS_ParaFR

#Region " Private Code "
    ''' <summary>
    ''' Applies the saved layout for this menu and then groups the columns into captioned header
    ''' bands. Me_Load calls it once, before any data is bound.
    ''' </summary>
    Private Sub Grid()

        dgcGrid.Dock = DockStyle.Fill
        With New JS_BandedLayout
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' Auto-population is on only when the layout produced no columns. A layout that
            ' already has columns therefore keeps its own set when DataDetail is bound later.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' With no columns there is nothing to put in bands. The grid then builds its columns from
        ' the data source, without bands.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        ' The added bands take visible indexes 2 to 7, in the order they are added below. The
        ' fixed and scroll bands from the layout keep their own positions.
        Dim Band2 As New JS_HeaderBand
        With Band2
            .Caption = "Số lượng"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("UM1Name"))
            .Columns.Add(dgbGrid.Columns("QtyUM1"))
            .Columns.Add(dgbGrid.Columns("UM2Name"))
            .Columns.Add(dgbGrid.Columns("QtyUM2"))
            .Columns.Add(dgbGrid.Columns("CostAmt"))
        End With
        Dim Band3 As New JS_HeaderBand
        With Band3
            .Caption = "Lệnh/Đơn chuyển"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("MOID1"))
            .Columns.Add(dgbGrid.Columns("F1ItemID"))
            .Columns.Add(dgbGrid.Columns("F1ColorID"))
            .Columns.Add(dgbGrid.Columns("F1SizeID"))
        End With
        Dim Band4 As New JS_HeaderBand
        With Band4
            .Caption = "Lệnh/Đơn nhận"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("MOID2"))
            .Columns.Add(dgbGrid.Columns("F2ItemID"))
            .Columns.Add(dgbGrid.Columns("F2ColorID"))
            .Columns.Add(dgbGrid.Columns("F2SizeID"))
        End With
        Dim Band6 As New JS_HeaderBand
        With Band6
            .Caption = "Đơn hàng chuyển"
            .VisibleIndex = 5
            .Columns.Add(dgbGrid.Columns("SOID1"))
            .Columns.Add(dgbGrid.Columns("MPID1"))
            .Columns.Add(dgbGrid.Columns("R1ItemID"))
            .Columns.Add(dgbGrid.Columns("R1ColorID"))
            .Columns.Add(dgbGrid.Columns("R1SizeID"))
        End With
        Dim Band7 As New JS_HeaderBand
        With Band7
            .Caption = "Đơn hàng nhận"
            .VisibleIndex = 6
            .Columns.Add(dgbGrid.Columns("SOID2"))
            .Columns.Add(dgbGrid.Columns("MPID2"))
            .Columns.Add(dgbGrid.Columns("R2ItemID"))
            .Columns.Add(dgbGrid.Columns("R2ColorID"))
            .Columns.Add(dgbGrid.Columns("R2SizeID"))
        End With
        Dim Band8 As New JS_HeaderBand
        With Band8
            .Caption = "Giao dịch"
            .VisibleIndex = 7
            .Columns.Add(dgbGrid.Columns("TransID"))
            .Columns.Add(dgbGrid.Columns("ObjectName1"))
            .Columns.Add(dgbGrid.Columns("StageName1"))
        End With

        ' The layout's fixed and scroll bands are only renamed here; their columns come from the
        ' saved layout.
        dgbGrid.BandFixed.Caption = "Chứng từ"
        dgbGrid.BandScroll.Caption = "Nguyên liệu"

        dgbGrid.Bands.Add(Band2)
        dgbGrid.Bands.Add(Band3)
        dgbGrid.Bands.Add(Band4)
        dgbGrid.Bands.Add(Band6)
        dgbGrid.Bands.Add(Band7)
        dgbGrid.Bands.Add(Band8)

        dgbGrid.BestFitColumns()
    End Sub

    ''' <summary>
    ''' _iReturn picks the output: 2 shows the grid, 3 opens a pivot, and any other value, including
    ''' 1, shows the report.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' The first picker whose DataSave fails stops the run before ParaFR is changed, so the
        ' last successful parameters stay in place.
        If Not AP_Branch1.DataSave Then Return
        If Not AP_ObjListed1.DataSave Then Return
        If Not AP_SOListed1.DataSave Then Return
        If Not AP_MPListed1.DataSave Then Return
        If Not AP_MOListed1.DataSave Then Return
        If Not AP_ObjListed1.DataSave Then Return
        If Not AP_StageList1.DataSave Then Return
        If Not AP_RItemList.DataSave Then Return
        If Not AP_FItemList.DataSave Then Return
        If Not AP_MItemList.DataSave Then Return
        If Not AP_MFCreator.DataSave Then Return

        ' Of the branch picker, only IsBranch reaches the procedure. BranchID is set here but is
        ' not one of RunSP's parameters.
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID

            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .SOID = AP_SOListed1.Text
            .MPID = AP_MPListed1.Text
            .MOID = AP_MOListed1.Text
            .StageID = AP_StageList1.Text
            .ObjectID = AP_ObjListed1.Text
            .ProductID = AP_RItemList.Text
            .ItemGrpID = AP_FItemList.Text
            .ItemID = AP_MItemList.Text
            .CreatorID = AP_MFCreator.Text

            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is True only in grid mode. It reaches the procedure as @IsReturn, so report
            ' and pivot runs pass False.
            .IsReturn = (_iReturn = 2)
            ' The selected transaction option becomes @iTrans in RunSP.
            .iFilter = optTrans.Value
            .CanPrt = MenuAllow.IsPrt
            .iData = 0

            ''Caption
            .OptionText = AP_Branch1.TextSelected & AP_ObjListed1.TextSelected & AP_SOListed1.TextSelected & AP_MPListed1.TextSelected & AP_MOListed1.TextSelected & AP_RItemList.TextSelected & AP_FItemList.TextSelected & AP_StageList1.TextSelected & AP_MItemList.TextSelected & AP_MFCreator.TextSelected
        End With

        ' Reset before each run. If RunSP fails before assigning, DataDetail stays an empty table
        ' instead of the previous result.
        DataDetail = New DataTable

        ' RunSP is False on any exception or a Nothing result. The run then ends with no output;
        ' an exception is shown inside RunSP.
        If Not RunSP() Then Return
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                ' After a grid run, the filter dock panel goes to auto-hide when at least one row
                ' came back and stays visible when none did.
                tabGrid.SelectedTabPage = pageGrid
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If

            Case 3
                Dim _Paras As New FR_clsPivot
                With _Paras
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name is the form name with "_frm" changed to "_rpt"; for
                    ' example "MM_frmX" would give "MM_rptX". A name without "_frm" is used
                    ' unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Reads the table named from JS_OutputName, the value RunSP has just passed as
                    ' @OutputName, so this query depends on the RunSP call that came before it.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_MM_tmpMaterialM]"
                End With
                MenuFR.PivotShow(_Paras)
            Case Else
                MenuFR.ReportShow(ParaFR)
        End Select

    End Sub
    ''' <summary>
    ''' Sends every ParaFR filter to the MM_rptMaterialM procedure and stores the returned table in
    ''' DataDetail. It returns True only when a table came back, even an empty one.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim _Return As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "MM_rptMaterialM"
                ' Clears the parameter list first so that parameters from an earlier command on
                ' JS_SVR are not sent again.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@MPID", ParaFR.MPID)
                .SqlParaAdd("@MOID", ParaFR.MOID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StageID", ParaFR.StageID)
                ' The ParaFR names do not match the procedure names here: ProductID goes to
                ' @RItemID, ItemGrpID to @FItemID and ItemID to @MItemID.
                .SqlParaAdd("@RItemID", ParaFR.ProductID)
                .SqlParaAdd("@FItemID", ParaFR.ItemGrpID)
                .SqlParaAdd("@MItemID", ParaFR.ItemID)
                .SqlParaAdd("@iTrans", ParaFR.iFilter)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)
                .SqlParaAdd("@OutputName", JS_OutputName)  '' ten bang tam
                DataDetail = .ReturnDataTable()
            End With
            If DataDetail IsNot Nothing Then _Return = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return _Return
    End Function

#End Region

#Region " Event Code "
    ''' <summary>
    ''' Gives every picker the session, the menu and its list and filter IDs before the period
    ''' control loads and the grid is built. The print-bar handlers are added last.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB" : .Listed.FilterID = "ADB"
        End With
        With AP_SOListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "SO" : .Listed.FilterID = "SO"
            .Listed.Except = ""
        End With
        With AP_MPListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "MP" : .Listed.FilterID = "MP"
        End With
        With AP_MOListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "MO" : .Listed.FilterID = "MO"
            .Listed.Except = ""
        End With
        With AP_ObjListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO" : .Listed.FilterID = "CLO"
            ' Except holds a row-filter expression for the picker's list, taken as written. SO and
            ' MO set it to an empty string.
            .Listed.Except = "((IsVendor=1) OR (IsDepartment=1))"
        End With
        With AP_StageList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLXMS" : .Listed.FilterID = "CLXMS"
        End With
        With AP_RItemList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            ' The R and F item pickers share the filter ID "CLI" and the same Except set. The M
            ' item picker uses a different iItem set.
            .Listed.ListID = "CLIR" : .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (7,8,9))"
        End With
        With AP_FItemList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIF" : .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (7,8,9))"
        End With
        With AP_MItemList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIM" : .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (2,7,9))"
        End With
        With AP_MFCreator
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADU" : .Listed.FilterID = "ADU"
            .Listed.Except = "(IsLocked=0)"
        End With

        ' The period has to be loaded here because Print reads Date1 and Date2 from it on every
        ' run.
        AP_PeriodDate1.DataLoad()
        Grid()
        '1/ Mặc định khi chạy chương trình
        With JS_PrintBar1
            ' Each print-bar button maps to one Print mode through the three handlers below.
            AddHandler .ClickPrint, AddressOf ClickPrint
            AddHandler .ClickGrid, AddressOf ClickGrid
            AddHandler .ClickPivot, AddressOf ClickPivot
        End With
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

    Private Sub dgbGrid_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Reacts only to a double-click on a row with a non-negative handle. It opens the row's
        ' document, using TransID as the menu ID and DocumentID as the entry ID.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            Dim _Paras As New JS_MenuAllow
            With _Paras
                .MenuID = dgbGrid.GetRowCellValue(e.RowHandle, "TransID")
                .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID")
            End With
            AP_Menu.MenuMdi(_Paras)
        End If
    End Sub
    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell

    End Sub
#End Region

End Class
