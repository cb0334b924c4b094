' Runs a sales-order report: Me_Load points each filter picker at its list and session, then
' IniGrid lays out the two grids and the option groups. Each print-bar button calls Print with a
' mode: 1 for the report, 2 for the grids, 3 for a pivot. Print checks every picker, copies the
' filter values into ParaFR and runs the SM_rpt65Parent procedure through RunSP. It then reads the
' output tables whose names come from JS_OutputName. Me_Activated replays a drill-down request by
' copying ParaFR back into the controls and calling Print.
Option Compare Text

Imports Welvotro.Libs

Public Class SM_rpt65Parent : Inherits Libs.JS_Form

    ''' <summary>
    ''' Parent and child result sets bound to dgcParent and dgcChild; DataLoad replaces both each
    ''' time the grid mode runs.
    ''' </summary>
    Private Property ParentData As New DataTable
    Private Property ChildData As New DataTable
    ''' <summary>
    ''' Public so a caller can fill it before the form opens; Me_Load reads its SessionID, and
    ''' Me_Activated reads its drill-down fields.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR

    Private Sub IniGrid()

        '*** Load cấu trúc Grid  
        dgcParent.Dock = DockStyle.Fill
        ' The parent layout is keyed by the menu ID, while the child layout further down always
        ' uses the fixed ID "SM61".
        Dim bo As New JS_BandLayout
        With bo
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbParent
            .Layout()
        End With
        bo = Nothing


        With dgbParent
            ' Columns are generated from the data source only when the stored layout defined none,
            ' so a saved layout keeps its own columns.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

        dgcChild.Dock = DockStyle.Fill
        bo = New JS_BandLayout
        With bo
            .GridID = "SM61"
            .BandGrid = dgbChild
            .Layout()
        End With
        bo = Nothing

        With dgbChild
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

        '*** Load giao diện từ báo cáo

        With AP_ucReportList1
            .ReportID = MenuAllow.MenuID
            .DataLoad()

        End With

        ' optSO's values 1 to 3 go to the procedure as @iSO through ParaFR.iFilter; 3 is
        ' preselected.
        With optSO
            .ItemClear()
            .ItemAdd(1, "Chưa đóng", "Chưa đóng trong kỳ in")
            .ItemAdd(2, "Lập mới", "Lập mới trong kỳ in")
            .ItemAdd(3, "Còn hoạt động", "Hiện tại chưa đóng")
            .Value = 3
        End With

        ' optObj's values 1 to 3 go to the procedure as @iObject through ParaFR.iReport; 1, all
        ' customers, is preselected.
        With optObj
            .ItemClear()
            .ItemAdd(1, "Tất cả", "Tất cả khách hàng")
            .ItemAdd(2, "Nội địa", "Chỉ in khách hàng trong nước")
            .ItemAdd(3, "Xuất khẩu", "Chỉ in khách hàng nước ngoài")
            .Value = 1
        End With

    End Sub

    Private Sub Print(ByVal iReturn As Byte)

        ' Once 12 or more characters are typed in the order picker, the filter becomes 0, which is
        ' none of the three options IniGrid adds, so @iSO receives 0.
        If AP_SOListed1.Text.Length >= 12 Then optSO.Value = 0

        ' Each picker's DataSave must succeed before anything is sent; the first False stops Print
        ' with no query run.
        If AP_Branch1.DataSave() = False Then Exit Sub
        If AP_SOListed1.DataSave() = False Then Exit Sub

        If AP_ObjListed1.DataSave() = False Then Exit Sub
        If AP_ItemGrpListed1.DataSave() = False Then Exit Sub
        If AP_ItemListed1.DataSave() = False Then Exit Sub
        If AP_ColorListed1.DataSave() = False Then Exit Sub
        If AP_SizeListed1.DataSave() = False Then Exit Sub
        If AP_Creator1.DataSave() = False Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = ""
            .CreatorID = AP_Creator1.Text
            .ObjectID = AP_ObjListed1.Text
            .SOID = AP_SOListed1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = AP_ColorListed1.Text
            .SizeID = AP_SizeListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' Only the grid mode (2) marks the request as a return-to-screen run; modes 1 and 3
            ' leave it False.
            .IsReturn = IIf(iReturn = 2, True, False)
            .CanPrt = MenuAllow.IsPrt
            .iData = 0 'tuỳ các loại báo cáo mà qui định. vd ở đây 0 là lấy đơn đã qua mã hoá. ngược lại là chuyển từ báo cáo khác lên
            .iFilter = optSO.Value
            .iReport = optObj.Value

            .UMID = AP_ucReportList1.UMID
            .ReportRowID = AP_ucReportList1.RptMRowID

            '------------------------------------------------------------- 

            .OptionText = AP_Branch1.TextSelected _
                            & AP_ObjListed1.TextSelected _
                            & AP_SOListed1.TextSelected _
                            & AP_ItemGrpListed1.TextSelected _
                            & AP_ItemListed1.TextSelected _
                            & AP_ColorListed1.TextSelected _
                            & AP_SizeListed1.TextSelected _
                            & AP_Creator1.TextSelected

        End With
        ' Cleared before the run so the grid mode never reuses rows from an earlier Print.
        ParentData = New DataTable

        ' RunSP shows any exception in a message and returns False, so a failed run shows no
        ' report or grid.
        If RunSP() = False Then Exit Sub

        Select Case iReturn
            Case 2
                DataLoad()
                tabGrid.SelectedTabPage = page1
                ' The filter panel auto-hides only when the parent grid got rows, so an empty
                ' result leaves the filters in view.
                If dgbParent.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                End If

            Case 3
                Dim oPivot As New FR.FR_clsPivot
                With oPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Turns the form name into the pivot file name, for example "X_frm65" into
                    ' "X_rpt65"; a name without "_frm" is used unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Doubling "]" keeps the output name inside the bracketed identifier even when
                    ' it contains that character.
                    .PivotStr = "SELECT * FROM [z" & Replace(JS_OutputName, "]", "]]") & "_SM_tmp65Parent2]"
                End With
                '-------------------------------------------------------------------------
                FR.FR_MenuFR.PivotShow(oPivot)
            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select

    End Sub

    ''' <summary>
    ''' Both SELECTs run on the same JS_SVR object in text mode and read the tables RunSP has just
    ''' filled, so DataLoad only makes sense after a successful RunSP.
    ''' </summary>
    Private Sub DataLoad()
        With JS_SVR
            .SqlCmdType = CommandType.Text

            .SqlParaClear()
            .SqlText = "SELECT * FROM [z" & Replace(JS_OutputName, "]", "]]") & "_SM_tmp65Parent2]"
            ParentData = .ReturnDataTable

            .SqlText = "SELECT * FROM [z" & Replace(JS_OutputName, "]", "]]") & "_SM_tmp61Trial2]"
            ChildData = .ReturnDataTable
        End With
        dgcParent.DataSource = ParentData
        dgcChild.DataSource = ChildData
    End Sub

    Public Function RunSP() As Boolean
        ' Set first so the function returns False when an exception ends the Try block before
        ' ExecNonTrans returns.
        RunSP = False
        Try
            With JS_SVR
                ' JS_SVR is shared with DataLoad, so the command type and the parameter list are
                ' reset on every call.
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "SM_rpt65Parent"

                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)

                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)

                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@ColorID", ParaFR.ColorID)
                .SqlParaAdd("@SizeID", ParaFR.SizeID)

                .SqlParaAdd("@iSO", ParaFR.iFilter)
                .SqlParaAdd("@iObject", ParaFR.iReport)

                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)

                '------------------------------------------------------------------------  
                .SqlParaAdd("@IsAdmin", JS_Common.JS_IsAdmin)
                .SqlParaAdd("@LoginID", JS_Common.JS_LoginID)
                .SqlParaAdd("@MenuID", MenuAllow.MenuID)
                ' The same output name builds the table names that DataLoad and the pivot query
                ' read.
                .SqlParaAdd("@OutputName", JS_OutputName)

                ' The result of ExecNonTrans is returned, so a False from it also stops Print.
                RunSP = .ExecNonTrans()
            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' The flag is cleared before Print, so activating the form again later does not rerun the
        ' drill-down.
        If ParaFR.IsThrilldown = True Then

            AP_Branch1.Text = ParaFR.BranchID
            AP_Branch1.IsBranch = ParaFR.IsBranch

            AP_PeriodDate1.PeriodID = ParaFR.PeriodID
            AP_PeriodDate1.Date1 = ParaFR.Date1
            AP_PeriodDate1.Date2 = ParaFR.Date2

            AP_SOListed1.Text = ParaFR.SOID

            optSO.Value = ParaFR.iFilter
            optObj.Value = ParaFR.iReport

            ParaFR.IsThrilldown = False
            ' The mode comes from the caller through ParaFR.iReturn, so a drill-down can open
            ' straight into the report, grid or pivot.
            Print(ParaFR.iReturn)
        End If
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        With AP_Branch1
            ' Every picker gets the session ID held in ParaFR at load time, so a caller must set
            ' ParaFR before the form loads.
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

            ' Each Except string narrows its picker's list; here only rows with IsParent=0 are
            ' offered.
            .Listed.Except = "(IsParent=0)"
        End With

        With AP_ObjListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.Except = "(IsCustomer=1)"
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
            ' The color and size pickers are hidden when the setup flags are off, yet Print still
            ' calls their DataSave and sends their text.
            .Visible = JS_SetupAP.IsColor
        End With

        With AP_SizeListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIZ"
            .Listed.FilterID = "CLIZ"
            .Visible = JS_SetupAP.IsSize
        End With

        With AP_Creator1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADU"
            .Listed.FilterID = "ADU"
        End With

        AP_PeriodDate1.DataLoad()
        IniGrid()

        ' The handlers are attached once, here in Load, and each one calls Print with its own
        ' mode.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot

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

    Private Sub dgbParent_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbParent.RowCellClick
        ' Only a double click on a data row opens the order; single clicks and negative row
        ' handles are ignored.
        If e.Clicks <= 1 Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

        Dim oMenu = New JS_MenuAllow()
        oMenu.MenuID = "SO"

        With oMenu
            ' The row's OrderID becomes the entry that the "SO" menu opens through
            ' AP_Menu.MenuMdi.
            .EntryID = dgbParent.GetRowCellValue(e.RowHandle, "OrderID")
        End With

        AP.AP_Menu.MenuMdi(oMenu)
    End Sub

    Private Sub dgbParent_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbParent.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

        Dim sCol As String
        Dim dr As DataRow

        ' The match is on the column's Name, not its field name, so the layout's column must carry
        ' the name "DevDate".
        sCol = e.Column.Name

        Select Case sCol
            Case "DevDate"
                dr = dgbParent.GetDataRow(e.RowHandle)
                ' Rows with ProgrSO at 99 or above are never colored.
                If dr("ProgrSO") >= 99 Then Exit Sub
                ' The cell turns tomato when DevDate is before today; for example, yesterday gives
                ' a DateDiff of -1 and is colored, while today gives 0 and is not.
                If DateDiff(DateInterval.Day, Today(), dr("DevDate")) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
        End Select

    End Sub

End Class
