' Collects object, store and SO/PO number filters, runs the YS_rpt8Package stored procedure, and
' shows the result in one of three ways picked by the print bar button. Each button calls Print
' with a mode number. Print validates the input, fills ParaFR, then calls RunSP, which keeps the
' returned table in Data. Mode 2 binds Data to the banded grid, mode 3 opens a pivot over a temp
' table, and any other mode opens the report from ParaFR. Me_Load sets up the pickers and the grid
' before it wires the buttons.
#Region "Imports"
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraEditors
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.AP
Imports Welvotro.FR

Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Columns

Imports System.ComponentModel
#End Region

Public Class YS_rpt8Package
    Inherits JS_Form

    ''' <summary>
    ''' Holds the last table from RunSP and is replaced on each run. Only mode 2 binds it to the
    ''' grid.
    ''' </summary>
    Private Property Data As New DataTable
    Public Property ParaFR As New JS_ParaFR

    Private Sub IniGrid()

        dgcGrid.Dock = DockStyle.Fill
        Dim oLayout As New JS_BandLayout
        With oLayout
            .GridID = MenuAllow.MenuID : .BandGrid = dgbGrid : .Layout()
        End With
        With dgbGrid
            ' Columns are generated only when the saved layout supplied none, so a stored layout
            ' is kept.
            .OptionsBehavior.AutoPopulateColumns = CBool(IIf(.Columns.Count <= 0, True, False))
            .OptionsBehavior.ReadOnly = True
        End With

    End Sub

    Private Sub Print(ByVal iReturn As Byte)

        JS_ErrorPro.Clear()
        ' The number check only runs when both SO and PO are blank, so one filled number is enough
        ' to go on.
        If txtPONo.Text.Equals("") AndAlso txtSONo.Text.Equals("") Then
            If JS_Funs.JS_ErrorValidate(txtSONo) Or JS_Funs.JS_ErrorValidate(txtPONo) Then Exit Sub
        End If

        ' If either picker's DataSave returns False, Print stops before ParaFR is filled or the
        ' procedure runs.
        If AP_ObjectListed1.DataSave = False Then Exit Sub
        If AP_StoreListed1.DataSave = False Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID : .ReportID = MenuAllow.MenuID
            .ObjectID = AP_ObjectListed1.Text : .StoreID = AP_StoreListed1.Text
            .SOID = CStr(txtSONo.Text) : .POID = CStr(txtPONo.Text)
            ' IsReturn is True only for mode 2, so the procedure gets True for the grid and False
            ' for print and pivot.
            .IsReturn = CBool(iReturn = 2) : .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .OptionText = AP_ObjectListed1.TextSelected & AP_StoreListed1.TextSelected
        End With

        If RunSP() = False Then Exit Sub

        Select Case iReturn
            Case 2
                dgcGrid.DataSource = Data
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides only when rows came back, so an empty result leaves
                ' the filters in view.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DockVisibility.AutoHide
            Case 3
                Dim oPivot As New FR_clsPivot
                With oPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' For example, a form named A_frmB gives the pivot file A_rptB.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1 : .Date2 = ParaFR.Date2
                    ' The table name embeds JS_OutputName, the same value RunSP passes as
                    ' @OutputName, so the pivot reads what this run wrote.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_YS_tmp8Package2]"
                End With
                FR_MenuFR.PivotShow(oPivot)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select

    End Sub

    Public Function RunSP() As Boolean

        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure : .SqlText = "YS_rpt8Package"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@SONo", ParaFR.SOID)
                .SqlParaAdd("@PONo", ParaFR.POID)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                Data = .ReturnDataTable()
            End With
            ' Returns False when the call throws or yields Nothing. The exception message is shown
            ' before Print exits.
            If Not (Data Is Nothing) Then RunSP = True
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        With AP_ObjectListed1
            .Listed.SessionID = ParaFR.SessionID : .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "YSO" : .Listed.FilterID = "YSO" : .Listed.Except = "(IsLocked=0)"
        End With
        With AP_StoreListed1
            .Listed.SessionID = ParaFR.SessionID : .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "YSS" : .Listed.FilterID = "YSS" : .Listed.Except = "(IsLocked=0)"
        End With

        ' The grid layout is applied here, before the buttons can trigger a run that binds Data.
        IniGrid()

        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot

    End Sub

    ''' <summary>
    ''' Mode 1 falls to the Case Else branch in Print and opens the report.
    ''' </summary>
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub


End Class
