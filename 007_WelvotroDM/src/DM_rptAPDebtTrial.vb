' A form that runs a trial-balance report of debts for accounts whose IDs start with "3". It shows
' the result as a banded grid, a pivot or a printed report. On load it sets up the branch,
' account, object-group and object pickers, loads the period, builds the grid bands and routes the
' three print-bar buttons into Print with modes 1, 2 and 3. Print checks the pickers, fills the
' shared ParaFR, and calls RunSP to fill DataDetail before choosing an output. Double-clicking a
' grid row reuses ParaFR to open a ledger for that row.
Option Compare Text
Imports DevExpress.XtraBars.Docking
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.Libs

Public Class DM_rptAPDebtTrial
  Private Property DataDetail As New DataTable
  Public Property ParaFR As New JS_ParaFR
  Private Sub Grid()
    dgcGrid.Dock = DockStyle.Fill

    Dim oLO As New JS_BandLayout
    With oLO
      .GridID = MenuAllow.MenuID
      .BandGrid = dgbGrid
      .Layout()
    End With

    With dgbGrid
      ' Columns are generated from data only when the saved layout supplied none, so a stored
      ' layout keeps its own column set.
      .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
      .OptionsBehavior.ReadOnly = True
    End With
    ' The bands below look up columns by field name, so they are built only when the view already
    ' has columns.
    If dgbGrid.Columns.Count <= 0 Then Exit Sub

    Dim oBand_01 As New JS_HeaderBand
    With oBand_01
      .Caption = "Số dư đầu kỳ"
      ' Visible indexes 2 to 9 place the added bands after the two existing bands, which get their
      ' captions at the end of this method.
      .VisibleIndex = 2
      .Columns.Add(dgbGrid.Columns("BaseDebA"))
      .Columns.Add(dgbGrid.Columns("BaseCrdA"))
    End With

    Dim oBand_02 As New JS_HeaderBand
    With oBand_02
      .Caption = "Phát sinh trong kỳ"
      .VisibleIndex = 3
      .Columns.Add(dgbGrid.Columns("BaseDebB"))
      .Columns.Add(dgbGrid.Columns("BaseCrdB"))
    End With

    Dim oBand_03 As New JS_HeaderBand
    With oBand_03
      .Caption = "Số dư cuối kỳ"
      .VisibleIndex = 4
      .Columns.Add(dgbGrid.Columns("BaseDebC"))
      .Columns.Add(dgbGrid.Columns("BaseCrdC"))
    End With

    Dim oBand_04 As New JS_HeaderBand
    With oBand_04
      .Caption = "Ngoại tệ"
      .VisibleIndex = 5
      .Columns.Add(dgbGrid.Columns("OrglID"))
      .Columns.Add(dgbGrid.Columns("OrglRate"))
    End With

    Dim oBand_11 As New JS_HeaderBand
    With oBand_11
      .Caption = "Số dư đầu kỳ"
      .VisibleIndex = 6
      .Columns.Add(dgbGrid.Columns("OrglDebA"))
      .Columns.Add(dgbGrid.Columns("OrglCrdA"))
    End With

    Dim oBand_12 As New JS_HeaderBand
    With oBand_12
      .Caption = "Phát sinh trong kỳ"
      .VisibleIndex = 7
      .Columns.Add(dgbGrid.Columns("OrglDebB"))
      .Columns.Add(dgbGrid.Columns("OrglCrdB"))
    End With

    Dim oBand_13 As New JS_HeaderBand
    With oBand_13
      .Caption = "Số dư cuối kỳ"
      .VisibleIndex = 8
      .Columns.Add(dgbGrid.Columns("OrglDebC"))
      .Columns.Add(dgbGrid.Columns("OrglCrdC"))
    End With
    Dim oBand_14 As New JS_HeaderBand
    With oBand_14
      .Caption = "Thông tin khác"
      .VisibleIndex = 9
      .Columns.Add(dgbGrid.Columns("AccountName1"))
      .Columns.Add(dgbGrid.Columns("ObjectName1"))
      .Columns.Add(dgbGrid.Columns("InvRemark"))
    End With
    With dgbGrid
      ' Bands(0) and Bands(1) must already exist from the layout; both get the same heading so
      ' they read as one group.
      .Bands(0).Caption = "Chứng từ công nợ"
      .Bands(1).Caption = "Chứng từ công nợ"
      .Bands.Add(oBand_01)
      .Bands.Add(oBand_02)
      .Bands.Add(oBand_03)
      .Bands.Add(oBand_04)
      .Bands.Add(oBand_11)
      .Bands.Add(oBand_12)
      .Bands.Add(oBand_13)
      .Bands.Add(oBand_14)
    End With
  End Sub
  Private Sub Print(_iReturn As Byte)
    ' Each picker must save its selection first; the first one that fails stops the run before
    ' ParaFR is changed.
    If AP_Branch1.DataSave() = False Then Exit Sub
    If AP_AcctListed1.DataSave() = False Then Exit Sub
    If AP_ObjGrpList.DataSave() = False Then Exit Sub
    If AP_ObjectListed1.DataSave() = False Then Exit Sub
    With ParaFR
      .ModuleID = "DM"
      .MenuID = MenuAllow.MenuID
      .ReportID = MenuAllow.MenuID
      .PeriodID = AP_PeriodDate1.PeriodID
      .Date1 = AP_PeriodDate1.Date1
      .Date2 = AP_PeriodDate1.Date2
      .BranchID = AP_Branch1.Text
      .AccountID = AP_AcctListed1.Text
      .ObjGrpID = AP_ObjGrpList.Text
      .ObjectID = AP_ObjectListed1.Text
      ' The "3%" pattern matches the account picker's rule that account IDs begin with '3'.
      .ListID = "3%"
      .IsBranch = AP_Branch1.IsBranch
      ' The stored procedure is told it is returning rows only in grid mode (2); print (1) and
      ' pivot (3) pass False.
      .IsReturn = _iReturn = 2
      .iReturn = _iReturn
      .CanPrt = MenuAllow.IsPrt
      .iData = AP_iData1.Value
      .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected & AP_ObjGrpList.TextSelected & AP_ObjectListed1.TextSelected
    End With

    ' A fresh table keeps an earlier result from being shown if RunSP fails.
    DataDetail = New DataTable
    ' RunSP reports errors itself and returns False, so a failure shows no result.
    If Not RunSP() Then Exit Sub

    Select Case _iReturn
      Case 2
        dgcGrid.DataSource = DataDetail
        dgbGrid.ExpandAllGroups()
        tabGrid.SelectedTabPage = pageGrid
        If dgbGrid.RowCount > 0 Then
          ' With rows to show, the filter panel auto-hides to free space; with none it stays open
          ' so the user can change the filters.
          DockPanel1.Visibility = DockVisibility.AutoHide
        Else
          DockPanel1.Visibility = DockVisibility.Visible
        End If
      Case 3
        Dim oPivot As New FR_clsPivot
        With oPivot
          .MenuID = MenuAllow.MenuID
          .PivotTitle = Me.Text
          ' The pivot file name comes from the form name, so a form named "X_frmY" uses "X_rptY".
          .PivotFile = Replace(Me.Name, "_frm", "_rpt")
          .Date1 = ParaFR.Date1
          .Date2 = ParaFR.Date2
          ' This reads a table named from "z", the same OutputName passed to the procedure as
          ' @OutputName, and a fixed suffix.
          .PivotStr = "SELECT * FROM " & "[" & "z" & JS_Common.JS_OutputName & "_DM_tmpDebtTrial2" & "]"
        End With
        FR_MenuFR.PivotShow(oPivot)
      Case Else
        FR_MenuFR.ReportShow(ParaFR)
    End Select

  End Sub
  ''' <summary>
  ''' Returns True only when the call yields a non-null table. Any exception is shown in a message
  ''' box and gives False, which Print uses to stop.
  ''' </summary>
  Public Function RunSP() As Boolean
    Dim bRunSP As Boolean = False
    Try
      With JS_Common.JS_SVR
        .SqlCmdType = CommandType.StoredProcedure
        .SqlText = "DM_rptDebtTrial"
        ' JS_SVR is shared through JS_Common, so parameters from an earlier command are cleared
        ' before this call's parameters are added.
        .SqlParaClear()
        .SqlParaAdd("@SessionID", ParaFR.SessionID)
        .SqlParaAdd("@Date1", ParaFR.Date1)
        .SqlParaAdd("@Date2", ParaFR.Date2)
        .SqlParaAdd("@AccountID", ParaFR.AccountID)
        .SqlParaAdd("@ObjGrpID", ParaFR.ObjGrpID)
        .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
        .SqlParaAdd("@ListID", ParaFR.ListID)
        .SqlParaAdd("@iData", ParaFR.iData)
        .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
        .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
        .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
        DataDetail = .ReturnDataTable
      End With
      If Not DataDetail Is Nothing Then
        bRunSP = True
      End If
    Catch ex As Exception
      MessageBox.Show(ex.Message)
    End Try
    Return bRunSP
  End Function
  ''' <summary>
  ''' Pickers are configured before the period loads and the grid is built; the print-bar handlers
  ''' are added last.
  ''' </summary>
  Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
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
      ' Only accounts that are not locked, not parents, start with '3' and have iAccount equal to
      ' 3 can be chosen.
      .Listed.Except = "((IsLocked=0) AND (IsParent=0) AND (LEFT(AccountID,1)='3') AND (iAccount=3))"
    End With

    With AP_ObjGrpList
      .Listed.SessionID = ParaFR.SessionID
      .Listed.MenuID = MenuAllow.MenuID
      .Listed.ListID = "CLOG"
      .Listed.FilterID = "CLOG"
    End With

    With AP_ObjectListed1
      .Listed.SessionID = ParaFR.SessionID
      .Listed.MenuID = MenuAllow.MenuID
      .Listed.ListID = "CLO"
      .Listed.FilterID = "CLO"
    End With

    AP_PeriodDate1.DataLoad()
    Grid()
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

  Private Sub dgbGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
    ' Only double-clicks act. Negative row handles, such as group rows, are skipped because they
    ' have no cell values to read.
    If e.Clicks > 1 Then
      If e.RowHandle >= 0 Then
        Select Case e.Column.FieldName
          ' Clicking the account or object cell opens a ledger for that row's object and account,
          ' with the entry filter cleared.
          Case "AccountID", "ObjectID"
            ParaFR.iReturn = 2
            ParaFR.EntryID = ""
            ParaFR.ObjectID = dgbGrid.GetRowCellValue(e.RowHandle, "ObjectID")
            ParaFR.AccountID = dgbGrid.GetRowCellValue(e.RowHandle, "AccountID")
            DM_Print.DM_APLedger(ParaFR)
          Case "RefID"
            ParaFR.iReturn = 2
            ' Clicking the reference cell opens the debt ledger for that one entry, with account
            ' and object set to "%" to match all. Both cases change the shared ParaFR.
            ParaFR.EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "RefID")
            ParaFR.ObjectID = "%"
            ParaFR.AccountID = "%"
            DM_Print.DM_APDebtLedger(ParaFR)
          Case Else
        End Select
      End If
    End If
  End Sub
End Class
