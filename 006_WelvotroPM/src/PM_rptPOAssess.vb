' A filter-and-report form: on load it sets up branch, object, item-group, item and period
' pickers, builds a banded result grid and wires three print-bar buttons. Each button calls Print
' with a mode number. Print checks that every picker saves, copies the filters into ParaFR, and
' has RunSP call the stored procedure into DataDetail. It then shows the data in the grid, opens a
' pivot over a named output table, or hands ParaFR to the report viewer. RunSP reads only ParaFR,
' so the parameters must be filled before it runs.
Option Compare Text
#Region "Imports"
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports DevExpress.XtraEditors
Imports System
Imports System.ComponentModel
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
#End Region

Public Class PM_rptPOAssess
    Inherits Welvotro.Libs.JS_Form

#Region "Variables & Properties"
    ''' <summary>
    ''' Holds the latest stored-procedure result. It is replaced on every Print run but is bound to
    ''' the grid only in grid mode.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Carries the filter values from Print to RunSP and to the report viewer. SessionID is read in
    ''' Me_Load and RunSP but is not assigned in this form.
    ''' </summary>
    Public Property ParaFR As New Welvotro.Libs.JS_ParaFR
#End Region

#Region "Sub"
    ''' <summary>
    ''' Applies the saved layout for this menu first, then groups the existing columns under four
    ''' added header bands.
    ''' </summary>
    Private Sub Grid()
        Me.dgcGrid.Dock = DockStyle.Fill

        Dim _grid As New JS_BandLayout
        With _grid
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With

        With Me.dgbGrid
            ' Columns are auto-created only when the saved layout supplied none. The bands below
            ' look up columns by field name, so they are built only from saved columns.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        If Me.dgbGrid.Columns.Count <= 0 Then Exit Sub

        Dim _RecieveBand As New JS_HeaderBand
        With _RecieveBand
            .Caption = ("Nhận hàng")
            ' Visible indexes 2 to 5 place the four added bands in a fixed order: receive, return,
            ' short delivery, late delivery.
            .VisibleIndex = 2
            .Columns.Add(Me.dgbGrid.Columns("QtyUMPIC"))
            .Columns.Add(Me.dgbGrid.Columns("iDelivery"))
        End With

        Dim _ReturnBand As New JS_HeaderBand
        With _ReturnBand
            .Caption = ("Trả lại hàng")
            .VisibleIndex = 3
            .Columns.Add(Me.dgbGrid.Columns("iReturnQty"))
            .Columns.Add(Me.dgbGrid.Columns("iReturnPer"))
        End With

        Dim _MissBand As New JS_HeaderBand
        With _MissBand
            .Caption = ("Giao thiếu")
            .VisibleIndex = 4
            .Columns.Add(Me.dgbGrid.Columns("iMissQty"))
            .Columns.Add(Me.dgbGrid.Columns("iMissPer"))
        End With

        Dim _OverBand As New JS_HeaderBand
        With _OverBand
            .Caption = ("Giao trễ hẹn")
            .VisibleIndex = 5
            .Columns.Add(Me.dgbGrid.Columns("iOverDue"))
            .Columns.Add(Me.dgbGrid.Columns("iOverPer"))
        End With

        ' Band index 1 comes from the saved layout, so the layout must define at least two bands
        ' for this caption to apply.
        Me.dgbGrid.Bands(1).Caption = ("Đặt hàng")

        Me.dgbGrid.Bands.Add(_RecieveBand)
        Me.dgbGrid.Bands.Add(_ReturnBand)
        Me.dgbGrid.Bands.Add(_MissBand)
        Me.dgbGrid.Bands.Add(_OverBand)
    End Sub

    ''' <summary>
    ''' Mode 1 opens the report, 2 fills the grid and 3 opens a pivot. Any other value falls through
    ''' to the report.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' Each picker's DataSave must succeed. The first failure aborts before ParaFR or the grid
        ' changes.
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_ObjListed1.DataSave = False Then Exit Sub
        If AP_ItemGrpListed1.DataSave = False Then Exit Sub
        If AP_ItemListed1.DataSave = False Then Exit Sub

        'Get Para
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .PeriodID1 = AP_PeriodDate1.PeriodID1
            .PeriodID2 = AP_PeriodDate1.PeriodID2
            .ObjectID = AP_ObjListed1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' True only in grid mode, and passed to the procedure as @IsReturn. For example,
            ' Print(3) sends False.
            .IsReturn = _iReturn = 2
            .CanPrt = Me.MenuAllow.IsPrt
            .iFilter = optObj.Value
            .iReport = optUM.Value
            ' The summary text is built from the four pickers' selected texts, in branch, object,
            ' item-group, item order.
            .OptionText = AP_Branch1.TextSelected + AP_ObjListed1.TextSelected + AP_ItemGrpListed1.TextSelected + AP_ItemListed1.TextSelected
        End With

        ' Cleared first so a failed call does not leave the previous result in place.
        DataDetail = New DataTable
        ' A failed call exits with the grid unchanged.
        If RunSP() = False Then Exit Sub

        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides when rows are shown and stays open on an empty
                ' result so the filters can be changed.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If

            Case 3
                Dim _Pivot As New Welvotro.FR.FR_clsPivot
                With _Pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' For a form named "PM_frmX", this gives "PM_rptX".
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads the table the procedure wrote for this JS_OutputName, so it
                    ' shows the data from the RunSP call just made.
                    .PivotStr = "SELECT * " &
                            "FROM [z" + JS_OutputName + "_PM_tmpPOAssess2]"
                End With
                Welvotro.FR.FR_MenuFR.PivotShow(_Pivot)

            Case Else
                Welvotro.FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns True when the shared server object returns a table, after which DataDetail holds
    ''' that table.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim _return As Boolean = False
        Try
            'Get parameter value from controls
            'Get data from store
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "PM_rptPOAssess"
                ' JS_SVR is a shared object, so its parameters are cleared before this call's
                ' parameters are added.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                ' The two option-group values travel as @iObject and @iUM.
                .SqlParaAdd("@iObject", ParaFR.iFilter)
                .SqlParaAdd("@iUM", ParaFR.iReport)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With

            ' True whenever a table came back, even one with zero rows. Any exception is shown
            ' and gives False.
            If DataDetail Is Nothing = False Then _return = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return _return
    End Function
#End Region

#Region "Events"
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    ''' <summary>
    ''' Pickers are configured before the period data loads and before the grid is built. Button
    ''' handlers are attached last, so a click cannot reach Print before setup finishes.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim _Branch As AP.AP_ucBranch = AP_Branch1
        With _Branch
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        With AP_ObjListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            ' Limits the object picker to entries matching IsVendor=1.
            .Listed.Except = "(IsVendor=1)"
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

        AP_PeriodDate1.DataLoad()

        Grid()

        ' Handlers are attached in code rather than with Handles clauses, so each one is attached
        ' once per load.
        AddHandler Me.JS_PrintBar1.ClickPrint, AddressOf Me.JS_PrintBar1_ClickPrint
        AddHandler Me.JS_PrintBar1.ClickGrid, AddressOf Me.JS_PrintBar1_ClickGrid
        AddHandler Me.JS_PrintBar1.ClickPivot, AddressOf Me.JS_PrintBar1_ClickPivot
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Mode 1 takes the Case Else branch in Print and shows the report.
        Print(1)
    End Sub

    Private Sub JS_PrintBar1_ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub
#End Region
End Class
