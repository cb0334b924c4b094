' Collects a date range, branch, customer, sales-order and item picks and two option groups into
' ParaFR. It then runs the SM_rpt68Logs stored procedure and reads a second table whose name is
' built from JS_OutputName. Me_Load sets up the pickers and grids, then wires the print bar's
' three buttons to Print with modes 1, 2 and 3. Mode 2 shows master rows with nested
' property-change rows linked by iRowID, mode 3 opens a pivot over the first output table, and
' mode 1 hands ParaFR to the report viewer. Grid cells are coloured through iColor, and
' double-clicking an OrderID cell opens that sales order.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.SVR
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraBars
Imports System.ComponentModel
Imports System.Windows.Forms


Public Class SM_rpt68Logs
    ''' <summary>
    ''' This form never assigns SessionID; Me_Load and RunSP read it from here.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR
    ''' <summary>
    ''' Master rows returned by the stored procedure.
    ''' </summary>
    Private Property DataList As New DataTable
    ''' <summary>
    ''' Detail rows read from the second output table, ordered by GroupText then ProperID.
    ''' </summary>
    Private Property DataPro As New DataTable
    Private Property ListSet As DataSet
    ''' <summary>
    ''' One instance is reconfigured for every cell that dgbGrid draws.
    ''' </summary>
    Private Property iColor As New AP_iColor
    Private Sub IniGrid()

        With dgcGrid
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "ItemName1"
        End With

        'Band data
        Dim bv As New JS_BandLayout
        With bv
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are generated from the data only when the saved band layout supplied none.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

        Dim gv As New JS_GridLayout
        With gv
            ' The "P" suffix keeps the detail view's saved layout apart from the band grid's.
            .GridID = MenuAllow.MenuID & "P"
            .GridView = dgvPro
            .Layout()
        End With
        With dgvPro
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        'Option
        With optSO
            .ItemClear()
            .ItemAdd(1, "Tất cả đơn có thay đổi", "Tất cả đơn có thay đổi")
            .ItemAdd(2, "Đơn thay đổi và chưa đóng", "Đơn thay đổi và chưa đóng")
            .Value = 2
        End With
        With optObj
            .ItemClear()
            .ItemAdd(1, "Tất cả", "Tất cả khách hàng")
            .ItemAdd(2, "Nội địa", "Chỉ in khách hàng trong nước")
            .ItemAdd(3, "Xuất khẩu", "Chỉ in khách hàng nước ngoài")
            .Value = 1
        End With
    End Sub
    Private Sub Print(ByVal _iReturn As Byte)
        'kiem tra noi dung de luu
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_ObjListed1.DataSave Then Exit Sub
        If Not AP_SOListed1.DataSave Then Exit Sub
        If Not AP_ItemListed1.DataSave Then Exit Sub

        'ghi du lieu in
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_DateTime1.Date1
            .Date2 = AP_DateTime1.Date2
            ' The branch is sent only through IsBranch and OptionText.
            .BranchID = ""
            .ObjectID = AP_ObjListed1.Text
            .SOID = AP_SOListed1.Text
            .ItemID = AP_ItemListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' True only in grid mode, and RunSP passes it on as @IsReturn.
            .IsReturn = _iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            ' RunSP sends iFilter as @iSO and iReport as @iObject.
            .iFilter = optSO.Value
            .iReport = optObj.Value
            .OptionText = AP_Branch1.TextSelected & AP_ObjListed1.TextSelected & AP_SOListed1.TextSelected & AP_ItemListed1.TextSelected
        End With
        'Chay cau lenh
        DataList = New DataTable
        ' RunSP shows any exception to the user and returns False, so a failed query ends Print
        ' and leaves the previous grid data in place.
        If Not RunSP() Then Exit Sub

        Select Case _iReturn
            Case 2
                'Xu ly luoi
                If DataList IsNot Nothing Then
                    ' Each grid run builds a fresh DataSet from the tables RunSP has just loaded.
                    ListSet = New DataSet
                    With ListSet
                        .Tables.Clear()
                        .Tables.Add(DataList)
                        .Tables.Add(DataPro)
                        .Relations.Clear()
                    End With
                    'Tạo quan hệ
                    Dim dc1 As DataColumn = ListSet.Tables(0).Columns("iRowID")
                    Dim dc2 As DataColumn = ListSet.Tables(1).Columns("iRowID")
                    ' With constraints off, no unique key is forced on the master iRowID, and
                    ' detail rows without a matching master are kept. The name "ProLogs" must
                    ' match the LevelTree key used below.
                    ListSet.Relations.Add("ProLogs", dc1, dc2, False)
                End If

                ' Only the master table is bound; the grid reaches the detail rows through
                ' DataList's relation in ListSet.
                dgcGrid.DataSource = DataList
                dgcGrid.ForceInitialize()
                dgcGrid.LevelTree.Nodes.Add("ProLogs", dgvPro)
                dgvPro.ViewCaption = "Thông tin thay đổi thuộc tính"

                dgbGrid.ExpandAllGroups()
                ' The filter panel auto-hides only when rows came back, so with zero rows it stays
                ' open for new choices.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = Docking.DockVisibility.AutoHide
            Case 3
                Dim PivotPara As New FR_clsPivot
                With PivotPara
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Swaps "_frm" for "_rpt" in the form name, e.g. "SM_frm68Logs" becomes
                    ' "SM_rpt68Logs".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' With JS_OutputName "Abc" this reads [zAbc_SM_tmp68Logs1], the same prefix
                    ' passed to the procedure as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & Welvotro.Libs.JS_Common.JS_OutputName & "_SM_tmp68Logs1]"
                End With
                FR_MenuFR.PivotShow(PivotPara)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    Public Function RunSP() As Boolean
        ' Stays False unless both queries complete.
        RunSP = False
        Try

            'Doc bang chi tiet
            With Welvotro.Libs.JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "SM_rpt68Logs"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@EntrySO", ParaFR.SOID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@iSO", ParaFR.iFilter)
                .SqlParaAdd("@iObject", ParaFR.iReport)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                ' The second query below builds its table name from this same JS_OutputName.
                .SqlParaAdd("@OutputName", Welvotro.Libs.JS_Common.JS_OutputName)
                DataList = .ReturnDataTable()
            End With

            With Welvotro.Libs.JS_Common.JS_SVR
                .SqlCmdType = CommandType.Text
                .SqlText = "SELECT * FROM [z" & Welvotro.Libs.JS_Common.JS_OutputName & "_SM_tmp68Logs2] " & _
                            "ORDER BY GroupText, ProperID"
                ' JS_SVR is shared, so the stored procedure's parameters are cleared before the
                ' plain-text query.
                .SqlParaClear()
                DataPro = .ReturnDataTable()
            End With
            RunSP = True
        Catch ex As Exception
            ' After the error is shown, the function returns False and Print stops.
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With AP_Branch1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADB"
            .FilterID = "ADB"
        End With

        With AP_ObjListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLO"
            .FilterID = "CLO"
            .Except = "(IsCustomer=1)"
        End With

        With AP_SOListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "SO"
            .FilterID = "SO"
            .Except = "(IsParent=0)"
        End With

        With AP_ItemListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLI"
            .FilterID = "CLI"
            .Except = "(IsLocked=0)"
        End With

        ' The default range runs from midnight today to the current moment.
        AP_DateTime1.Date1 = Today
        AP_DateTime1.Date2 = Now
        IniGrid()
        ' The buttons are wired only here, so they do nothing before Load.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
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
    Private Sub dgbGrid_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        With iColor
            .GridBand = dgbGrid
            .Cell = e
            ' OrderID cells are painted according to the row's iColor value.
            .ColorCol = "OrderID"
            .ValueCol = "iColor"
            .DrawColor()
        End With
    End Sub
    Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Only double clicks on data rows pass; single clicks and negative handles such as group
        ' rows return.
        If e.Clicks <= 1 Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        ' Under Option Compare Text the column name is matched without regard to case.
        Select Case e.Column.Name
            Case "OrderID"
                Dim m_mnu As JS_MenuAllow

                m_mnu = New JS_MenuAllow()
                m_mnu.MenuID = "SO"
                ' Opens the SO menu on the entry whose id is the clicked row's OrderID.
                m_mnu.EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "OrderID")
                AP_Menu.MenuMdi(m_mnu)
        End Select
    End Sub
End Class
