Option Compare Text
Imports Welvotro.Libs

Public Class DM_rptAPLedger
  Private Property DataDetail As New DataTable
  'Khai báo thuộc tính bắt buôc(ParaFR->Kế thừa tham số từ Parent
  Public Property ParaFR As New JS_ParaFR
  Private Sub Grid()
    dgcGrid.Dock = DockStyle.Fill
    ' Kết nối tất cả Grid Layout
    Dim _JSBandLayout As New JS_BandLayout
    With _JSBandLayout
      .GridID = "DM13"
      .BandGrid = dgbGrid
      .Layout()
    End With

    With dgbGrid
      ' Columns are auto-created only when the saved layout supplied none.
      .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
      .OptionsBehavior.ReadOnly = True
    End With
    If dgbGrid.Columns.Count <= 0 Then Exit Sub

    ' Each name gets its own New instance.
    Dim _JS_HeaderBand1, _JS_HeaderBand2, _JS_HeaderBand4 As New JS_HeaderBand

    With _JS_HeaderBand1
      .Caption = "Tiền hạch toán (VND)"
      'Chỉ số Index của Band bắt đầu từ 1
      .VisibleIndex = 2
      'Liên kết cột với Band
      .Columns.Add(dgbGrid.Columns("BaseDeb"))
      .Columns.Add(dgbGrid.Columns("BaseCrd"))
    End With
    '
    With _JS_HeaderBand2
      .Caption = "Nguyên tệ gốc"
      'Chỉ số Index của Band bắt đầu từ 1
      .VisibleIndex = 3
      'Liên kết cột với Band
      .Columns.Add(dgbGrid.Columns("OrglID"))
      .Columns.Add(dgbGrid.Columns("OrglRate"))
      .Columns.Add(dgbGrid.Columns("OrglDeb"))
      .Columns.Add(dgbGrid.Columns("OrglCrd"))
    End With
    '
    With _JS_HeaderBand4
      .Caption = "Thông tin khác"
      'Chỉ số Index của Band bắt đầu từ 1
      .VisibleIndex = 4
      'Liên kết cột với Band
      .Columns.Add(dgbGrid.Columns("ObjectName1"))
      .Columns.Add(dgbGrid.Columns("OffAcctID"))
      .Columns.Add(dgbGrid.Columns("Remark1"))
    End With
    'Count=2
    dgbGrid.Bands(0).Caption = "Thông tin chứng từ"
    dgbGrid.Bands(1).Caption = "Thông tin chứng từ"
    'Thêm band
    dgbGrid.Bands.Add(_JS_HeaderBand1)
    dgbGrid.Bands.Add(_JS_HeaderBand2)
    dgbGrid.Bands.Add(_JS_HeaderBand4)
  End Sub

  Private Sub Print(ByVal _iReturn As Byte)
    'thực hiện lưu tất cả nếu TextBox có nhập
    If AP_Branch1.DataSave = False Then Exit Sub
    If AP_AcctListed1.DataSave = False Then Exit Sub
    If AP_ObjGrpList.DataSave = False Then Exit Sub
    If AP_ObjectListed1.DataSave = False Then Exit Sub

    With ParaFR
      .ModuleID = "DM"
      .MenuID = MenuAllow.MenuID
      ' One report layout per option, e.g. option 1 gives "<MenuID>.1".
      .ReportID = MenuAllow.MenuID & "." & AP_Option21.Value.ToString
      .Date1 = AP_PeriodDate1.Date1
      .Date2 = AP_PeriodDate1.Date2
      .AccountID = AP_AcctListed1.Text
      .ObjGrpID = AP_ObjGrpList.Text
      .ObjectID = AP_ObjectListed1.Text
      .IsBranch = AP_Branch1.IsBranch
      ' Only the grid view (2) sets @IsReturn.
      .IsReturn = (_iReturn = 2)
      .iReturn = _iReturn
      .CanPrt = MenuAllow.IsPrt
      .iData = AP_iData1.Value
      .iReport = AP_Option21.Value
      .ListID = "3%"
      .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected _
                  & AP_ObjGrpList.TextSelected & AP_ObjectListed1.TextSelected
    End With

    ' Cleared so a failed run cannot leave the previous result behind.
    DataDetail = New DataTable
    If RunSP() = False Then Exit Sub

    Select Case _iReturn
      Case 2
        'Set dữ liệu vào lưới DataGrid chi tiết
        dgcGrid.DataSource = DataDetail
        'set độ sâu của dữ liệu
        dgbGrid.ExpandAllGroups()
        'Thể hiện tab chi tiết
        tabGrid.SelectedTabPage = pageGrid
        'Hiển thị DockPanel 
        If dgbGrid.RowCount > 0 Then
          DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        Else
          DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
        End If
      Case 3
        'Xem dạng Pivot
        'khéo báo và khỏi tạo giá trị cho đối tượng
        Dim FR_Para As New FR.FR_clsPivot
        With FR_Para
          .MenuID = MenuAllow.MenuID
          .PivotTitle = Text
          .PivotFile = Replace(MyClass.Name, "_frm", "_rpt")
          .Date1 = ParaFR.Date1
          .Date2 = ParaFR.Date2
          ' Reads the table named by the same JS_OutputName that RunSP passes as @OutputName, so
          ' the procedure must run first in this session.
          .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_DM_tmpLedger2]"
        End With
        'Thực hiện
        FR.FR_MenuFR.PivotShow(FR_Para)

      Case Else
        FR.FR_MenuFR.ReportShow(ParaFR)
      End Select
  End Sub

  ''' <summary>
  ''' Returns False on any exception, which is shown to the user, and also when no table comes back. Callers
  ''' just stop.
  ''' </summary>
  Public Function RunSP() As Boolean
    RunSP = False
    Try
      With JS_SVR
        .SqlCmdType = CommandType.StoredProcedure
        .SqlText = "DM_rptLedger"
        .SqlParaClear()
        .SqlParaAdd("@SessionID", ParaFR.SessionID)
        .SqlParaAdd("@Date1", ParaFR.Date1)
        .SqlParaAdd("@Date2", ParaFR.Date2)
        .SqlParaAdd("@AccountID", ParaFR.AccountID)
        .SqlParaAdd("@ObjGrpID", ParaFR.ObjGrpID)
        .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
        .SqlParaAdd("@iData", ParaFR.iData)
        .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
        .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
        .SqlParaAdd("@iReport", ParaFR.iReport)
        .SqlParaAdd("@ListID", ParaFR.ListID)
        .SqlParaAdd("@OutputName", JS_OutputName)
        DataDetail = .ReturnDataTable
      End With
      'Cập nhật (đã xong và thành công)
      If DataDetail IsNot Nothing Then RunSP = True
    Catch ex As Exception
      'Lỗi (chỉ kiểm tra thử nghiệm)
      MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Function


  Private Sub Me_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
    If ParaFR.IsThrilldown = False Then Exit Sub

    With _ParaFR
      ' EntryID arrives as "account@object", e.g. "331@K01" gives AccountID "331" and ObjectID
      ' "K01". With no "@", or "@" first, both keep their passed values.
      If .EntryID.IndexOf("@") > 0 Then
        If .EntryID.IndexOf("@") < _ParaFR.EntryID.Length Then
          .AccountID = .EntryID.Substring(0, .EntryID.IndexOf("@"))
          .ObjectID = .EntryID.Remove(0, .EntryID.IndexOf("@") + 1)
        End If
      End If
      AP_iData1.Value = .iData
      AP_Option21.Value = 1
      AP_Branch1.Text = .BranchID
      AP_Branch1.IsBranch = .IsBranch
      AP_PeriodDate1.PeriodID = .PeriodID
      AP_PeriodDate1.Date1 = .Date1
      AP_PeriodDate1.Date2 = .Date2
      AP_AcctListed1.Text = .AccountID
      AP_ObjGrpList.Text = .ObjGrpID
      AP_ObjectListed1.Text = .ObjectID
    End With

    ' Cleared before Print so that focus coming back from a report window does not reload the
    ' filters and rerun the query.
    ParaFR.IsThrilldown = False
    'Tự động refresh truy vấn lại
    Print(ParaFR.iReturn)
  End Sub

  Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    With AP_Branch1.Listed
      .SessionID = ParaFR.SessionID
      .MenuID = MenuAllow.MenuID
      .ListID = "ADB"
      .FilterID = "ADB"
    End With
    '
    With AP_AcctListed1.Listed
      .SessionID = ParaFR.SessionID
      .MenuID = MenuAllow.MenuID
      .ListID = "CLA"
      .FilterID = "CLA"
      ' Limits choices to unlocked leaf accounts starting with "3" or higher, with iAccount 2 or
      ' 3.
      .Except = "((IsLocked=0) AND (IsParent=0) AND (LEFT(AccountID,1)>='3') AND (iAccount IN (2,3)))"
    End With
    With AP_ObjGrpList.Listed
      .SessionID = ParaFR.SessionID
      .MenuID = MenuAllow.MenuID
      .ListID = "CLOG"
      .FilterID = "CLOG"
    End With
    With AP_ObjectListed1.Listed
      .SessionID = ParaFR.SessionID
      .MenuID = MenuAllow.MenuID
      .ListID = "CLO"
      .FilterID = "CLO"
    End With
    AP_PeriodDate1.DataLoad()
    Grid()

    ' Thực hiện in nhanh
    AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
    ' Thực hiện in lưới
    AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
    ' Thực hiện in Pivot
    AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
  End Sub

  Private Sub ClickPrint(sender As Object, e As System.EventArgs)
    Print(1)
  End Sub

  Private Sub ClickGrid(sender As Object, e As EventArgs)
    Print(2)
  End Sub


  Private Sub ClickPivot(sender As Object, e As EventArgs)
    Print(3)
  End Sub

  Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
    ' Fires on every click. Only a second click continues, so a single click never opens a
    ' document.
    If CType(e, System.Windows.Forms.MouseEventArgs).Clicks <= 1 Then Exit Sub
    ' Negative handles are group or special rows with no document behind them.
    If e.RowHandle < 0 Then Exit Sub
    Dim MenuAllow As New JS_MenuAllow
    With MenuAllow
      ' The row's TransID picks which screen opens, so one ledger can open different document
      ' types. This local MenuAllow hides the form's own.
      .MenuID = dgbGrid.GetRowCellValue(e.RowHandle, "TransID")
      .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID")
    End With
    AP.AP_Menu.MenuMdi(MenuAllow)
  End Sub

End Class
