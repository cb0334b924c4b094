''' <summary>
''' A report form that runs one stored procedure and shows the result in one of three modes picked
''' on the print bar: a read-only banded grid, a pivot view, or a printed report. Each button calls
''' Print with its mode number. Print fills ParaFR, has RunSP reload DataRpt, and then sends the
''' result to the chosen view.
''' </summary>
Public Class YP_rpt42Coated
    Inherits Libs.JS_Form

    Private Property DataRpt As New DataTable
    Property ParaFR As New Libs.JS_ParaFR
   
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        Dim BandedLayout As New Libs.JS_BandLayout()
        With BandedLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are generated from the data source only when the band layout created none.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub
    Private Sub Print(ByVal iReturn As Byte)
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            ' Only mode 2, the grid, sets IsReturn, which RunSP passes as @IsReturn, so print and
            ' pivot both pass False.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .OptionText = ""
        End With
        DataRpt = New DataTable
        ' RunSP shows any error in a message and returns False, so a failed query shows
        ' no result.
        If RunSP() = False Then Exit Sub
        'Gán kết quả đã tính toán từ SQL ở bảng tạm vào nguyên liệu Grid
        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataRpt
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The dock panel is auto-hidden only when rows came back, so an empty result
                ' leaves it in view.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                Dim PivotFiles As New FR.FR_clsPivot
                With PivotFiles
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The file name swaps "_frm" for "_rpt" in the form name, so a name such as
                    ' "X_frm1" gives "X_rpt1", and a name without "_frm" is kept as it is.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = Me.ParaFR.Date1
                    .Date2 = Me.ParaFR.Date2
                    ' The table name is built from the output name, so an output name "A" gives
                    ' [zA_YP_tmp42Coated].
                    .PivotStr = "SELECT * FROM " & "[z" & Libs.JS_Common.JS_OutputName & "_YP_tmp42Coated" & "]"
                End With
                FR.FR_MenuFR.PivotShow(PivotFiles)
            Case Else
                FR.FR_MenuFR.ReportShow(Me.ParaFR)
        End Select
    End Sub
    Function RunSP() As Boolean
        RunSP = False
        Try
            With Libs.JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt42Coated"
                'Hàm Clear dữ liệu truyền vào
                .SqlParaClear()
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)
                DataRpt = .ReturnDataTable
            End With
            ' The result is True when any table comes back, even one with no rows.
            If Not DataRpt Is Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call IniGrid()
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    Private Sub ClickPrint(sender As Object, e As EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(sender As Object, e As EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(sender As Object, e As EventArgs)
        Print(3)
    End Sub
End Class
