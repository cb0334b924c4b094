' Collects a date period, object and store selections and three text filters, then runs the
' YS_rpt3Package stored procedure and shows its output as a grid, a printed report or a pivot. All
' three print-bar buttons call Print with a mode number. Print checks both list pickers, copies
' the filters into ParaFR and calls RunSP. RunSP passes JS_OutputName to the procedure, then reads
' one of the z-prefixed output tables built from that name into the grid. The pivot reads a
' separate output table from the same run, so every view depends on RunSP succeeding first.
Imports Welvotro.Libs
Imports Welvotro.FR
Imports System.Data
Imports Welvotro.SVR

Public Class YS_rpt3Package
    Inherits Libs.JS_Form

#Region "================ Private & Public"
    ''' <summary>
    ''' Holds the table most recently read by RunSP and is bound directly to the grid.
    ''' </summary>
    Private Property RptData As New DataTable
    ''' <summary>
    ''' Shared by Print, RunSP and the report viewer. Its SessionID is not set in this class but is
    ''' read in Load and passed to the procedure.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR
#End Region

#Region "------------- Hàm Local"
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        Dim sb As New JS_BandLayout
        With sb
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are generated from the data only when the band layout created none, so a
            ' saved layout takes priority.
            .OptionsBehavior.AutoPopulateColumns = CType(IIf(.Columns.Count <= 0, True, False), Boolean)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub
#End Region

#Region "------------- Hàm chuẩn"
    Private Sub Print(ByVal iReturn As Byte)
        ' Stops before any parameters are set if either picker's DataSave returns False.
        If Not AP_ObjectListed1.DataSave Then Exit Sub
        If Not AP_StoreListed1.DataSave Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID

            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .ObjectID = AP_ObjectListed1.Text
            .StoreID = AP_StoreListed1.Text
            .SOID = txtSONo.Text
            .POID = txtPONo.Text
            .EntryID = txtRemark.Text

            ' Only grid mode (2) sets IsReturn. Print (1) and pivot (3) leave it False.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            ' The two selection texts are joined with no separator between them.
            .OptionText = AP_ObjectListed1.TextSelected & AP_StoreListed1.TextSelected
        End With

        If Not RunSP() Then Exit Sub

        Select Case iReturn
            Case 2
                tabGrid.SelectedTabPage = pageGrid
                If dgbGrid.RowCount > 0 Then
                    ' The filter panel is hidden only when rows came back, so an empty result
                    ' leaves the filters visible for another try.
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                End If
            Case 3
                Dim sb As New FR_clsPivot
                With sb
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' For example, a form named YS_frm3Package yields YS_rpt3Package.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot always uses output table 2, whatever AP_Option21 is set to.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_YS_tmp3Package2]"
                End With
                FR_MenuFR.PivotShow(sb)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    Function RunSP() As Boolean
        Dim bRunSP As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YS_rpt3Package"
                .SqlParaClear()

                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@SONo", ParaFR.SOID)
                .SqlParaAdd("@PONo", ParaFR.POID)
                .SqlParaAdd("@Remark", ParaFR.EntryID)
                .SqlParaAdd("@OutputName", JS_OutputName)

                ' Only if the procedure succeeds is an output table read. Otherwise the grid keeps
                ' its previous data.
                bRunSP = .ExecNonTrans

                If bRunSP Then
                    .SqlCmdType = CommandType.Text
                    ' Option 1 reads the pack-level table 1. Any other value reads table 3, which
                    ' is also sorted by Item, Color and Size.
                    If AP_Option21.Value = 1 Then
                        .SqlText = "SELECT * FROM [z" & JS_OutputName & "_YS_tmp3Package1]
		                    ORDER BY StoreID, ScanDate, PackNo"
                    Else
                        .SqlText = "SELECT * FROM [z" & JS_OutputName & "_YS_tmp3Package3]
		                    ORDER BY StoreID, ScanDate, PackNo, Item, Color, Size"
                    End If
                    ' Clears the procedure's parameters so they are not sent with the plain
                    ' SELECT.
                    .SqlParaClear()

                    RptData = .ReturnDataTable
                    dgcGrid.DataSource = RptData
                    dgbGrid.ExpandAllGroups()
                End If
            End With
        Catch ex As Exception
            ' Any failure, in either the procedure or the read, is shown in a message box and
            ' returns False, so Print shows nothing.
            bRunSP = False
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

        Return bRunSP

    End Function
#End Region

#Region "------------- Event"
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With AP_ObjectListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "YSO"
            .Listed.FilterID = "YSO"
            ' Both pickers are limited to entries matching IsLocked=0.
            .Listed.Except = "(IsLocked=0)"
        End With

        With AP_StoreListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "YSS"
            .Listed.FilterID = "YSS"
            .Listed.Except = "(IsLocked=0)"
        End With

        AP_PeriodDate1.DataLoad()

        IniGrid()

        ' The buttons are wired only after the pickers, dates and grid are set up, so a click
        ' cannot reach Print before then.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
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
#End Region

End Class
