' A report form that collects branch, job, item group, item, color, size, period and data-option
' filters and sends them to the MZ_rptItemM stored procedure. It then shows the result in one of
' three ways, depending on which print-bar button was clicked. Load links each lookup control to
' the session and menu, lays out the banded grid, and attaches the three button handlers, which
' call Print with modes 1, 2 and 3. Print checks each lookup, fills ParaFR and calls RunSP into
' DataDetail. It then binds the grid (mode 2), opens a pivot (mode 3) or hands ParaFR to the
' report viewer (other modes).
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.FR
Imports Welvotro.AP
Imports Welvotro.CL
Imports System.IO.File
Imports System.Windows.Forms

Public Class MZ_rptItemM
    Inherits JS_Form

    ''' <summary>
    ''' Applies the saved layout for this menu ID and, only when that layout supplied columns,
    ''' groups them into captioned bands. With no columns it turns on auto-populate and stops,
    ''' because the band code looks columns up by name.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        Dim oLayout As New JS_BandLayout
        With oLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' True only when the layout left no columns, so the view builds its columns from the
            ' first bound table.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        'Gộp nhóm header
        Dim bandHeader1 As New JS_HeaderBand
        With bandHeader1
            .Caption = "Nguyên liệu"
            ' VisibleIndex 2, 3 and 4 place the new bands after the two existing document bands at
            ' indexes 0 and 1.
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("ItemID"))
            .Columns.Add(dgbGrid.Columns("ItemName1"))
            .Columns.Add(dgbGrid.Columns("ColorID"))
            .Columns.Add(dgbGrid.Columns("SizeID"))

        End With

        Dim bandHeader As New JS_HeaderBand
        With bandHeader
            .Caption = "Số lượng - giá trị"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("UM1Name"))
            .Columns.Add(dgbGrid.Columns("UM2Name"))
            .Columns.Add(dgbGrid.Columns("QtyUM1"))
            .Columns.Add(dgbGrid.Columns("QtyUM2"))
            .Columns.Add(dgbGrid.Columns("CostAmt"))
        End With

        Dim bandAccount As New JS_HeaderBand
        With bandAccount
            .Caption = "Thông tin hạch toán"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("OffAcctID"))
            .Columns.Add(dgbGrid.Columns("JobID"))
        End With

        ' Expects the layout to have produced at least two bands; both get the same caption.
        dgbGrid.Bands(0).Caption = "Chứng từ"
        dgbGrid.Bands(1).Caption = "Chứng từ"

        dgbGrid.Bands.Add(bandHeader1)
        dgbGrid.Bands.Add(bandHeader)
        dgbGrid.Bands.Add(bandAccount)

    End Sub

#Region "Nạp Dữ liệu trong SQL và dữ liệu in vào Table trên Winform"
    ''' <summary>
    ''' Replaced on every run; it is bound to the grid only in mode 2.
    ''' </summary>
    Private Property DataDetail As New DataTable

    ''' <summary>
    ''' SessionID is read in Load and RunSP but never set in Print, so it keeps whatever value it
    ''' has when Load runs.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR
    Private Sub Print(ByVal _iReturn As Byte)
        ' Any lookup whose DataSave returns False stops the whole run before parameters are built.
        If Not AP_Branch1.DataSave() Then Exit Sub
        If Not AP_JobListed.DataSave() Then Exit Sub
        If Not AP_ItemGrpListed1.DataSave() Then Exit Sub
        If Not AP_ItemListed1.DataSave() Then Exit Sub
        If Not AP_ColorListed1.DataSave() Then Exit Sub
        If Not AP_SizeListed1.DataSave() Then Exit Sub

        With ParaFR
            .ModuleID = "MZ"
            .MenuID = MenuAllow.MenuID
            .iReport = AP_Option21.Value
            ' For example, menu ID M with report option 1 gives ReportID "M.1".
            .ReportID = MenuAllow.MenuID & "." & .iReport
            .BranchID = AP_Branch1.Text
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .PeriodID = AP_PeriodDate1.PeriodID
            .JobID = AP_JobListed.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = AP_ColorListed1.Text
            .SizeID = AP_SizeListed1.Text
            .IsChecked = False
            .IsBranch = AP_Branch1.IsBranch
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            ' True only in grid mode; it is sent to the procedure as @IsReturn.
            .IsReturn = _iReturn = 2
            .iReturn = _iReturn
            ' Joins each lookup's selected-text summary in a fixed order, branch first.
            .OptionText = AP_Branch1.TextSelected & _
                          AP_JobListed.TextSelected & _
                          AP_ItemGrpListed1.TextSelected & _
                          AP_ItemListed1.TextSelected & _
                          AP_ColorListed1.TextSelected & _
                          AP_SizeListed1.TextSelected
        End With

        ' Reset first, so a call that throws before assigning leaves an empty table rather than
        ' the previous result.
        DataDetail = New DataTable
        ' RunSP shows its own error box, so Print stops here without another message.
        If Not RunSP() Then Exit Sub
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                Me.tabGrid.SelectedTabPage = pageGrid

                ' The filter panel auto-hides when rows came back and stays open on an empty
                ' result so the filters can be changed.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If

            Case 3
                Dim oPivot As New FR_clsPivot
                With oPivot
                    .MenuID = Me.MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' For example, a form named MZ_rptItemM_frm gives the pivot file
                    ' MZ_rptItemM_rpt.
                    .PivotFile = Strings.Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name uses the same JS_OutputName that RunSP passes as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_MZ_tmpItemM2]"
                End With
                FR_MenuFR.PivotShow(oPivot)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Counts as success whenever ReturnDataTable gives back a table, even an empty one. Any
    ''' exception is shown in a message box and yields False.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim isReturn As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "MZ_rptItemM"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@JobID", ParaFR.JobID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@ColorID", ParaFR.ColorID)
                .SqlParaAdd("@SizeID", ParaFR.SizeID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)

                DataDetail = .ReturnDataTable()
            End With

            If DataDetail IsNot Nothing Then
                isReturn = True
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return isReturn
    End Function
#End Region

    ''' <summary>
    ''' Each lookup gets the shared session and menu ID, with its ListID equal to its FilterID. The
    ''' lookups must be set up before Grid and before the handlers can call Print.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load


        '===========Khai báo AP_Branch==========
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        '===========Khai báo AP_Job==========
        With AP_JobListed
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLJ"
            .Listed.FilterID = "CLJ"
        End With


        '===========Khai báo AP_ItemGrp==========
        With AP_ItemGrpListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIG"
            .Listed.FilterID = "CLIG"
        End With

        '===========Khai báo AP_Item==========
        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
            ' Narrows the item list to rows with IsLocked=0 and iItem other than 8.
            .Listed.Except = "(IsLocked=0) AND (iItem<>8)"
        End With

        '===========Khai báo AP_Color==========
        With AP_ColorListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIC"
            .Listed.FilterID = "CLIC"
            ' A color lookup hidden by setup still goes through DataSave and Text in Print.
            .Visible = JS_SetupAP.IsColor
        End With

        '===========Khai báo AP_Size==========
        With AP_SizeListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIZ"
            .Listed.FilterID = "CLIZ"
            .Visible = JS_SetupAP.IsSize
        End With

        '===========Khai báo PeriodDate1==========
        AP_PeriodDate1.DataLoad()

        ' Builds the grid layout before any data is bound, so the first grid-mode bind sees the
        ' layout's columns.
        Grid()

        ' These handlers are attached at each Load; every button goes through Print, which differs
        ' only in mode.
        AddHandler Me.JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler Me.JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler Me.JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    Private Sub ClickPrint(ByVal sender As Object, ByVal e As EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As EventArgs)
        Print(3)
    End Sub

    Private Sub dgbGrid_RowCellClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Reacts only to double clicks on data rows; group rows have negative handles.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            'Gọi Menu
            Dim oMenu As New JS_MenuAllow
            With oMenu
                ' The row's TransID chooses the menu to open, and its DocumentID chooses the entry
                ' shown there.
                .MenuID = dgbGrid.GetRowCellValue(e.RowHandle, "TransID")
                .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID")
            End With
            AP_Menu.MenuMdi(oMenu)

        End If
    End Sub
End Class
