' Builds a report form that collects branch, account, period and data-option filters, runs the
' GA_rptInvOutPay stored procedure, and shows the result as a printed report, a banded grid or a
' pivot. On load the pickers are configured, the grid layout is built, and the three print-bar
' buttons are wired to Print with modes 1, 2 and 3. Print checks the pickers, copies their values
' into ParaFR, and calls RunSP, which replaces DataDetail. The mode then picks the output. The
' pivot reads a table whose name uses the same JS_OutputName that RunSP passes to the procedure.
Option Compare Text

Imports Welvotro.Libs

Public Class GA_rptInvOutPay
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        Dim oBandedLayout As New JS_BandedLayout
        With oBandedLayout
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are auto-created from the data source only when the saved layout supplied
            ' none.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' With no columns yet, the named columns below cannot be looked up, so no header bands are
        ' built.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        ' Groups the invoice quantity and amount columns under one header. The next three bands do
        ' the same for payment, fee and balance columns, and their VisibleIndex values 2 to 5
        ' order them.
        Dim oBand As New JS_HeaderBand
        With oBand
            .Caption = "Hóa đơn"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("QtyUMSI"))
            .Columns.Add(dgbGrid.Columns("BaseAmtSI"))
            .Columns.Add(dgbGrid.Columns("OrglAmtSIV"))
            .Columns.Add(dgbGrid.Columns("OrglAmtSIU"))
            .Columns.Add(dgbGrid.Columns("OrglAmtSIE"))
        End With

        Dim oBand2 As New JS_HeaderBand
        With oBand2
            .Caption = "Thanh toán"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("PayAmtCBV"))
            .Columns.Add(dgbGrid.Columns("PayAmtCBU"))
            .Columns.Add(dgbGrid.Columns("PayAmtCBE"))
        End With

        Dim oBand3 As New JS_HeaderBand
        With oBand3
            .Caption = "Phí NH"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("PayFeeCBV"))
            .Columns.Add(dgbGrid.Columns("PayFeeCBU"))
            .Columns.Add(dgbGrid.Columns("PayFeeCBE"))
        End With

        Dim oBand4 As New JS_HeaderBand
        With oBand4
            .Caption = "Còn nợ"
            .VisibleIndex = 5
            .Columns.Add(dgbGrid.Columns("DebtBalV"))
            .Columns.Add(dgbGrid.Columns("DebtBalU"))
            .Columns.Add(dgbGrid.Columns("DebtBalE"))
        End With
        ' The fixed and scroll bands are relabelled, and the four new bands are then appended
        ' after them.
        dgbGrid.BandFixed.Caption = "Đối tượng"
        dgbGrid.BandScroll.Caption = "Đơn hàng"
        dgbGrid.Bands.Add(oBand)
        dgbGrid.Bands.Add(oBand2)
        dgbGrid.Bands.Add(oBand3)
        dgbGrid.Bands.Add(oBand4)
        dgbGrid.BestFitColumns()
    End Sub

    Private Sub Print(ByVal _iReturn As Byte)
        ' Neither picker may fail its DataSave check, or nothing is queried or shown.
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_AcctListed1.DataSave = False Then Exit Sub
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .PeriodID1 = AP_PeriodDate1.PeriodID1
            .PeriodID2 = AP_PeriodDate1.PeriodID2
            .AccountID = AP_AcctListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' Only grid mode (2) sends IsReturn as True to the procedure; print and pivot send
            ' False.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected
        End With

        ' A fresh table is set first, so a failed run cannot leave the previous result for this
        ' call.
        DataDetail = New DataTable
        ' RunSP has already shown any error, so this just stops.
        If RunSP() = False Then Exit Sub

        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                If dgbGrid.RowCount > 0 Then
                    ' With rows, the filter panel auto-hides to give the grid room; with none, it
                    ' stays visible so the filters can be changed.
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3
                Dim oPivot As New FR.FR_clsPivot
                With oPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' For example, a form named "GA_frmInvOutPay" would give the pivot file name
                    ' "GA_rptInvOutPay".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_GA_tmpInvOutPay2]"
                End With
                FR.MenuFR.PivotShow(oPivot)

            Case Else
                ' Mode 1 and any other value open the standard report with the filled ParaFR.
                FR.MenuFR.ReportShow(ParaFR)
        End Select

    End Sub

#Region "Create Data"

    Private Property DataDetail As New DataTable
    Public Property ParaFR As New Libs.JS_ParaFR

    ''' <summary>
    ''' Any exception is shown to the user and reported as False; a Nothing table is also reported
    ''' as False.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim _Value As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "GA_rptInvOutPay"
                ' Parameters are cleared first so values from an earlier command on the shared
                ' JS_SVR do not carry over.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@VatAcctID", ParaFR.AccountID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", Libs.JS_OutputName)

                DataDetail = .ReturnDataTable
            End With
            ' An empty table still counts as success; only Nothing is treated as failure.
            If DataDetail IsNot Nothing Then _Value = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return _Value
    End Function

#End Region

#Region "Event Column"
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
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
            .Listed.Except = "((IsParent=0) AND (iAccount=4))"
        End With
        ' In dual setups the data option defaults to 2, and that value reaches the procedure as
        ' @iData.
        If SetupAP.IsDual = True Then
            AP_iData1.Value = 2
        End If

        ' Period data is loaded before the grid is built and before any print button can be used.
        AP_PeriodDate1.DataLoad()
        Call Grid()

        ' The handlers are attached here rather than declaratively, and each one only calls Print
        ' with its mode.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot

    End Sub

    Private Sub ClickPrint(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Print(1)
    End Sub

    Private Sub ClickGrid(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Print(2)
    End Sub

    Private Sub ClickPivot(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Print(3)
    End Sub
#End Region

End Class
