' Runs a filtered report and shows it as a grid, a pivot or a printed report. On load the form
' sets up six list pickers and the period date, prepares a read-only banded grid, and wires the
' print bar's three buttons to Print with codes 1, 2 and 3. Print checks every picker, copies the
' filters into ParaFR, and then RunSP passes those values to the stored procedure and fills
' DataRpt. The code then decides whether the result is bound to the grid, opened as a pivot over
' an output table, or handed with ParaFR to the report viewer.
Imports Welvotro.Libs
Imports Welvotro.FR
Public Class YP_rpt32Package
	''' <summary>
	''' Replaced on every Print run; it becomes the grid's data source only for code 2.
	''' </summary>
	Private Property DataRpt As DataTable = New DataTable
	''' <summary>
	''' Carries the filters from Print to RunSP and ReportShow; its SessionID is also given to every
	''' picker in Me_Load and to the procedure, though nothing here assigns it.
	''' </summary>
	Public Property ParaFR As JS_ParaFR = New JS_ParaFR
#Region "Khai báo các Grid"
	Private Sub IniGrid()
		Me.dgcGrid.Dock = DockStyle.Fill
		Dim LO As JS_BandLayout = New JS_BandLayout
		With LO
			.GridID = Me.MenuAllow.MenuID
			.BandGrid = Me.dgbGrid
			.Layout()
		End With
		LO = Nothing

		With Me.dgbGrid
			' Columns are built automatically only when Layout added none, for example when no
			' saved layout exists for this MenuID.
			.OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
			.OptionsBehavior.ReadOnly = True
		End With
	End Sub
#End Region

#Region "In, xem Xem lưới, Excel"
	''' <summary>
	''' iReturn 2 shows the grid and 3 opens the pivot; any other value, such as 1 from ClickPrint,
	''' goes to the report viewer.
	''' </summary>
	Private Sub Print(ByVal iReturn As Byte)
		' The first picker whose DataSave returns False stops Print before ParaFR is filled or any
		' query runs.
		If Not Me.AP_DepartListed1.DataSave Then Return
		If Not Me.AP_CateListed1.DataSave Then Return
		If Not Me.AP_Model1.DataSave Then Return
		If Not Me.AP_ProdLine1.DataSave Then Return
		If Not Me.AP_MacListed1.DataSave Then Return
		If Not Me.AP_ItemListed1.DataSave Then Return

		With Me.ParaFR
            .MenuID = Me.MenuAllow.MenuID
            .ReportID = Me.MenuAllow.MenuID
            .Date1 = Me.AP_PeriodDate1.Date1
            .Date2 = Me.AP_PeriodDate1.Date2
            ' BranchID is cleared here and RunSP does not send it to the procedure.
            .BranchID = ""
            .DepartID = Me.AP_DepartListed1.Text
            .ObjGrpID = Me.AP_CateListed1.Text
            ' These fields are reused under other names: AccountID holds the model, ObjGrpID the
            ' category, ItemGrpID the product line, ObjectID the machine and EntryID the shift.
            ' RunSP maps them back to @ModelID and the others, so both places must change
            ' together.
            .AccountID = Me.AP_Model1.Text
            .ItemGrpID = Me.AP_ProdLine1.Text
            .ObjectID = Me.AP_MacListed1.Text
            .EntryID = Me.optShift.EditValue
            .ItemID = Me.AP_ItemListed1.Text
            ' IsReturn is True only for the grid view, and it is sent as @IsReturn, so the
            ' procedure sees True only for code 2.
            .IsReturn = IIf(iReturn = 2, True, False)
            .CanPrt = Me.MenuAllow.IsPrt
            .iData = 0 ' 0:All, 1: Nhập, 2: Xuất, 3: Bán
            ' Joins the selected texts of the six pickers in a fixed order, with no separator
            ' added here.
            .OptionText = AP_DepartListed1.TextSelected & AP_CateListed1.TextSelected & AP_Model1.TextSelected & _
			 AP_ProdLine1.TextSelected & AP_MacListed1.TextSelected & AP_ItemListed1.TextSelected
        End With

        ' Each run starts from a fresh table; if RunSP fails, Print returns before anything is
        ' displayed.
        Me.DataRpt = New DataTable
        If Not RunSP() Then Return

        Select Case iReturn
            Case 2
                Me.dgcGrid.DataSource = Me.DataRpt
                Me.dgbGrid.ExpandAllGroups()
                Me.tabGrid.SelectedTabPage = Me.pageGrid
                ' The filter panel hides only when rows came back, so after an empty result it
                ' stays open for changing the filters.
                If Me.dgbGrid.RowCount > 0 Then Me.DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide

            Case 3
                Dim P As FR.FR_clsPivot = New FR.FR_clsPivot
                With P
                    .MenuID = Me.MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name comes from the form name: a name such as "X_frm1"
                    ' becomes "X_rpt1".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is built from JS_OutputName, the same value RunSP sends as
                    ' @OutputName, so the pivot reads whatever the procedure produced in this
                    ' Print call.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_YP_tmp32Package1]"
                End With
                FR_MenuFR.PivotShow(P)

            Case Else
                FR_MenuFR.ReportShow(Me.ParaFR)
        End Select
	End Sub

	Function RunSP() As Boolean
		Dim KQ As Boolean = False
		Try
			With JS_Common.JS_SVR
				.SqlCmdType = CommandType.StoredProcedure
				.SqlText = "YP_rpt32Package"
				.SqlParaClear()
				.SqlParaAdd("@SessionID", Me.ParaFR.SessionID)
				.SqlParaAdd("@Date1", Me.ParaFR.Date1)
				.SqlParaAdd("@Date2", Me.ParaFR.Date2)
				.SqlParaAdd("@DepartID", Me.ParaFR.DepartID)
				.SqlParaAdd("@MacCateID", Me.ParaFR.ObjGrpID)
				.SqlParaAdd("@ModelID", Me.ParaFR.AccountID)
				.SqlParaAdd("@ProdLineID", Me.ParaFR.ItemGrpID)
				.SqlParaAdd("@MachineID", Me.ParaFR.ObjectID)
				.SqlParaAdd("@ShiftCode", Me.ParaFR.EntryID)
                .SqlParaAdd("@ItemID", Me.ParaFR.ItemID)
                .SqlParaAdd("@IsReturn", Me.ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                ' Success depends only on getting a non-Nothing table, so an empty table with zero
                ' rows still returns True.
                Me.DataRpt = .ReturnDataTable
            End With
            ' Any exception leaves the result False, so Print stops after the error message is
            ' shown.
            If Me.DataRpt IsNot Nothing Then KQ = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return KQ
    End Function
#End Region


#Region "Khai báo các sự kiện của Form"
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'Department
        With Me.AP_DepartListed1
            .Listed.SessionID = Me.ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "ADD"
            .Listed.FilterID = "ADD"
            .Listed.Except = "(IsLocked=0)"
        End With

        'Category
        With Me.AP_CateListed1
            .Listed.SessionID = Me.ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "EMC"
            .Listed.FilterID = "EMC"
            .Listed.Except = "(IsLocked=0)"
        End With

        'Model
        With Me.AP_Model1
            .Listed.SessionID = Me.ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "EML"
            .Listed.FilterID = "EML"
            .Listed.Except = "(M.IsLocked=0)"
        End With

        'ProdLine
        With Me.AP_ProdLine1
            .Listed.SessionID = Me.ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "EMG"
            .Listed.FilterID = "EMG"
            .Listed.Except = "(IsLocked=0)"
        End With

        'Machine
        With Me.AP_MacListed1
            .Listed.SessionID = Me.ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "EEL"
            .Listed.FilterID = "EEL"
            .Listed.Except = "((IsLocked=0) AND (IsCap=1))" 'Thiết bị khuôn
        End With

        'Item
        With Me.AP_ItemListed1
            .Listed.SessionID = Me.ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (7,8))"
        End With

        'Ngày
        Me.AP_PeriodDate1.DataLoad()
        ' Set after DataLoad so that the period always ends today when the form opens.
        Me.AP_PeriodDate1.Date2 = Today


        IniGrid()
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

    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Return
        ' Negative handles, such as group rows, are skipped so that only data cells are coloured.
        If e.RowHandle < 0 Then Return
        Select Case e.Column.FieldName
            Case "QtyUM1IV", "QtyUM2IV"
                ' Appearance is reached through the base CustomDrawEventArgs; both colours are set
                ' so that any gradient fill stays solid.
                CType(e, DevExpress.XtraGrid.Views.Base.CustomDrawEventArgs).Appearance.BackColor = Color.LightGoldenrodYellow
                CType(e, DevExpress.XtraGrid.Views.Base.CustomDrawEventArgs).Appearance.BackColor2 = Color.LightGoldenrodYellow
            Case Else

        End Select
    End Sub

#End Region

End Class
