' Builds a filtered price-calculation report for goods received into stock. Filter controls are
' set up on load, and on each button click their values are copied into ParaFR and the stored
' procedure PM_rptPriceCalc is run. The result is then shown one of three ways: print 1 opens the
' report viewer, print 2 binds the rows to the banded grid, and print 3 opens a pivot over a
' server table. Grid must run before any data is bound, because it decides whether columns are
' auto-created or grouped into bands. Double-clicking a grid row opens the source document's entry
' screen.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.AP
Imports Welvotro.FR
Imports System.Data.SqlClient

Public Class PM_rptPriceCalc
    Inherits JS_Form
    ''' <summary>
    ''' Holds the last result set from RunSP; it is bound to the grid only in mode 2.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' SessionID is read here and sent to the filter lists and the procedure, but this class never
    ''' assigns it.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR
    ''' <summary>
    ''' Applies the saved layout for this menu, then groups the named columns into header bands
    ''' after the two bands the layout already provides.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        Dim _Band As New JS_BandLayout
        With _Band
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        _Band = Nothing
        With dgbGrid
            ' Auto-population is turned on only when the layout produced no columns, so the first
            ' data binding creates them.
            .OptionsBehavior.AutoPopulateColumns = CType(IIf(dgbGrid.Columns.Count <= 0, True, False), Boolean)
            .OptionsBehavior.ReadOnly = True
        End With
        ' With no columns, the name lookups below would find nothing, so banding is skipped until
        ' a layout exists.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub
        Dim bItem As New JS_HeaderBand
        With bItem
            .Caption = "Mặt hàng"
            ' Visible indexes 2 to 5 place the new bands after bands 0 and 1, which are renamed
            ' below.
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns.Item("ItemID"))
            .Columns.Add(dgbGrid.Columns.Item("ItemName1"))
            .Columns.Add(dgbGrid.Columns.Item("ColorID"))
            .Columns.Add(dgbGrid.Columns.Item("SizeID"))
        End With

        Dim bQty As New JS_HeaderBand
        With bQty
            .Caption = "Số lượng nhập kho"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns.Item("UM1Name"))
            .Columns.Add(dgbGrid.Columns.Item("UM2Name"))
            .Columns.Add(dgbGrid.Columns.Item("QtyUM1"))
            .Columns.Add(dgbGrid.Columns.Item("QtyUM2"))
        End With
        Dim bBaseAmt As New JS_HeaderBand
        With bBaseAmt
            .Caption = "Giá trị nhập kho"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns.Item("BaseAmt"))
            .Columns.Add(dgbGrid.Columns.Item("BaseAmtDis"))
            .Columns.Add(dgbGrid.Columns.Item("BaseAmtTax"))
            .Columns.Add(dgbGrid.Columns.Item("BaseAmtEcs"))
            .Columns.Add(dgbGrid.Columns.Item("BaseAmtPA"))
            .Columns.Add(dgbGrid.Columns.Item("BaseAmtBefVat"))
        End With

        Dim bBaseCost As New JS_HeaderBand
        With bBaseCost
            .Caption = "Đơn giá nhập kho"
            .VisibleIndex = 5
            .Columns.Add(dgbGrid.Columns.Item("BaseCost1BefVat"))
            .Columns.Add(dgbGrid.Columns.Item("BaseCost2BefVat"))
        End With

        ' Assumes the layout supplied at least two bands; these are only recaptioned, not created.
        dgbGrid.Bands.Item(0).Caption = "Khách hàng"
        dgbGrid.Bands.Item(1).Caption = "Chứng từ"
        dgbGrid.Bands.Add(bItem)
        dgbGrid.Bands.Add(bQty)
        dgbGrid.Bands.Add(bBaseAmt)
        dgbGrid.Bands.Add(bBaseCost)

    End Sub
    ''' <summary>
    ''' _iReturn is 1 for print, 2 for grid and 3 for pivot, matching the click handlers. Each
    ''' DataSave check stops the run before ParaFR is changed.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_ObjListed1.DataSave Then Exit Sub
        If Not AP_ItemGrpListed1.DataSave Then Exit Sub
        If Not AP_ItemListed1.DataSave Then Exit Sub
        If Not AP_ColorListed1.DataSave Then Exit Sub
        If Not AP_SizeListed1.DataSave Then Exit Sub
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            ' Account and store are fixed to the "%" wildcard; RunSP does not send them, but
            ' ReportShow receives them through ParaFR.
            .AccountID = "%"
            .ObjectID = AP_ObjListed1.Text
            .StoreID = "%"
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = AP_ColorListed1.Text
            .SizeID = AP_SizeListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' Return mode is true only for the grid view.
            .IsReturn = (_iReturn = 2)

            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            ' The option value travels as iReport and reaches the procedure as @iObject.
            .iReport = optObj.Value
            ' Joins each filter's selected-text summary in a fixed order: branch, object, item
            ' group, item, color, size.
            .OptionText = AP_Branch1.TextSelected + AP_ObjListed1.TextSelected + AP_ItemGrpListed1.TextSelected + AP_ItemListed1.TextSelected + AP_ColorListed1.TextSelected + AP_SizeListed1.TextSelected
        End With
        DataDetail = New DataTable

        ' The procedure runs in every mode. The pivot later reads the
        ' z<OutputName>_PM_tmpPriceCalc2 table, so it depends on this call having succeeded.
        If Not RunSP() Then Exit Sub

        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' With rows present, the filter panel auto-hides to give the grid room; otherwise
                ' it stays open so the filters can be changed.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3
                Dim _Pivot As New FR_clsPivot
                With _Pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Derives the pivot file from the form name; for example, PM_frmPriceCalc
                    ' becomes PM_rptPriceCalc, while a name without "_frm" is used unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    .PivotStr = "SELECT * FROM [z" + JS_Common.JS_OutputName + "_PM_tmpPriceCalc2]"
                End With
                FR_MenuFR.PivotShow(_Pivot)
            Case Else
                ' Mode 1 and any other value open the standard report with ParaFR.
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns True only when ReturnDataTable yields a table, even an empty one. Any exception is
    ''' shown in a message box and gives False.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim _Return As Boolean = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "PM_rptPriceCalc"
                ' JS_SVR is reached through JS_Common, so parameters from an earlier call are
                ' cleared before new ones are added.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@ColorID", ParaFR.ColorID)
                .SqlParaAdd("@SizeID", ParaFR.SizeID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@iObject", ParaFR.iReport)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)

                ' The output name lets the procedure write the per-output table that the pivot
                ' query reads.
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            If DataDetail IsNot Nothing Then _Return = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return _Return
    End Function

    ''' <summary>
    ''' Binds each filter control to its list and filter ID for this session and menu.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        With AP_Branch1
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
            ' The object list is given the exclusion expression (IsVendor=1).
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
        With AP_ColorListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIC"
            .Listed.FilterID = "CLIC"
            ' Color and size filters are shown only when the setup flags enable them.
            .Visible = JS_Common.JS_SetupAP.IsColor
        End With
        With AP_SizeListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIZ"
            .Listed.FilterID = "CLIZ"
            .Visible = JS_Common.JS_SetupAP.IsSize
        End With

        AP_PeriodDate1.DataLoad()
        ' The grid is built before the print-bar handlers are attached, so no click can bind data
        ' to an unprepared grid.
        Grid()
        AddHandler Me.JS_PrintBar1.ClickPrint, AddressOf Me.ClickPrint
        AddHandler Me.JS_PrintBar1.ClickGrid, AddressOf Me.ClickGrid
        AddHandler Me.JS_PrintBar1.ClickPivot, AddressOf Me.ClickPivot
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
    Private Sub dgbGrid_RowCellClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Only double-clicks on data rows qualify, because group rows have negative row handles.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            ' This local MenuAllow shadows the form's own; it carries the row's TransID as the
            ' menu and its DocumentID as the entry to open.
            Dim MenuAllow As New JS_MenuAllow
            With MenuAllow
                .MenuID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "TransID"))
                .EntryID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID"))
            End With
            AP_Menu.MenuMdi(MenuAllow)
        End If
    End Sub
End Class
