' Collects filter choices for a comparison report, fills the shared ParaFR object, runs the stored
' procedure DM_rptAPCompared and shows the result as a grid, a pivot or a printed report. Me_Load
' sets up the selectors and lays out the grid for report 1. Each toolbar button calls Print with
' its own mode. Print checks the selectors and copies their values into ParaFR, and only then
' calls RunSP, which reads ParaFR and keeps the returned table in DataList.
Imports Welvotro.Libs
Imports Welvotro.FR
Public Class DM_rptAPCompared
#Region "Khai bao bien trong class"
    ''' <summary>
    ''' Holds the last table returned by RunSP; the grid binds to it in mode 2.
    ''' </summary>
    Private Property DataList As New DataTable
    ''' <summary>
    ''' SessionID must already be set when Load runs, because every list selector copies it there;
    ''' Print overwrites the report fields on each call.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR
#End Region

#Region "Form load"
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        cldDate.DateTime = Today
        'Doi kieu bao cao
        With optBy
            ' Clearing first keeps the items from repeating; the item values 1 to 4 become the
            ' report number used for the grid layout, ReportID and the pivot table.
            .ItemClear()
            .ItemAdd(1, "Chứng từ/hóa đơn", "Chứng từ/hóa đơn")
            .ItemAdd(2, "Mặt hàng/dịch vụ", "Mặt hàng/dịch vụ")
            .ItemAdd(3, "Số dư tổng hợp", "Số dư tổng hợp")
            .ItemAdd(4, "Mua hàng - Thanh toán", "Mua hàng - Thanh toán")
            .Value = 1
        End With

        'Listed doi tuong, to chuc
        With AP_Branch1.Listed
            ' Each selector gets the same session and menu; ListID and FilterID choose which list
            ' it shows.
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADB"
            .FilterID = "ADB"
        End With
        With AP_AcctListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLA"
            .FilterID = "CLA"
            ' Limits accounts to unlocked leaf accounts with iAccount 2 or 3 whose first character
            ' compares at or above '3' as text.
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

        'Listed nguoi ky, ngan hang
        With New CL.CL_cmbSigner
            ' The helper only fills the combo and is not kept afterwards.
            .Combo = cmbSigner
            .DataLoad()
        End With
        With New CL.CL_cmbBankAcno
            .Combo = cmbBankAcnoID
            .Where = "WHERE (IsLocked=0)"
            .DataLoad()
        End With

        'Tuỳ chọn
        nudDay.Value = 30

        'Load dữ liệu bao cao
        AP_PeriodDate1.DataLoad()

        'Hien grid
        IniGrid(1)
    End Sub
#End Region

#Region "Bảng dữ liệu JS_Grid"
    ''' <summary>
    ''' The default column setting of IniGrid leaves any columns that the layout already added in
    ''' place.
    ''' </summary>
    Private Sub IniGrid(ByVal iReport As Byte)
        'Bố trí Layout: Columnname, ReadOnly, Visible,...
        With New JS_GridLayout
            ' The grid ID is the menu ID followed by the report number, for example "AB" and 3
            ' give "AB3", so each report kind keeps its own layout.
            .GridID = MenuAllow.MenuID & iReport.ToString
            .GridView = dgvList
            .Layout()
        End With
        'Khai báo thuộc tính gridView
        With dgvList
            ' Columns are built from the data source only when the layout added none.
            .OptionsBehavior.AutoPopulateColumns = IIf((.Columns.Count <= 0), True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub
#End Region

#Region "Xu ly thanh cong cu"
    Private Sub JS_PrintBar1_ClickGrid(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickGrid
        ' The grid is laid out again for the current report kind before filling, since the columns
        ' differ by kind.
        IniGrid(optBy.Value)
        Print(2)
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(ByVal sender As Object, ByVal e As EventArgs) Handles JS_PrintBar1.ClickPivot
        Print(3)
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPrint
        Print(1)
    End Sub
#End Region

    Private Sub btnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        ' The rights for menu "CLSN" are fetched for the current user and branch before the signer
        ' form opens.
        Dim iMenuAllow As New JS_MenuAllow
        With iMenuAllow
            .MenuID = "CLSN"
            .UserID = JS_LoginID
            .BranchID = JS_BranchID
            .AllowGet()
        End With
        Dim iFrm As New CL.CL_frmSigner
        iFrm.MenuAllow = iMenuAllow
        iFrm.ShowDialog()
        iFrm.Dispose()
        ' Reloading lets new or edited signers appear without reopening this form.
        cmbSigner.ReLoad()
    End Sub

    ''' <summary>
    ''' iReturn chooses the output: 2 fills the grid, 3 opens a pivot, and any other value, as 1
    ''' from the print button, shows the report.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)
        'Check them co chi nhanh
        If AP_Branch1.DataSave = False Then Exit Sub

        'Kiem tra va cap nhat lua chon doi tuong, tai khoan, ke hoach
        If AP_AcctListed1.DataSave = False Then Exit Sub
        If AP_ObjectListed1.DataSave = False Then Exit Sub

        'Lay gia tri hien thi
        With ParaFR
            .ModuleID = "DM"
            .MenuID = MenuAllow.MenuID
            ' For example, menu "AB" with option 4 gives "AB.4".
            .ReportID = MenuAllow.MenuID & "." & optBy.Value.ToString
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .AccountID = AP_AcctListed1.Text
            .ObjGrpID = AP_ObjGrpList.Text
            .ObjectID = AP_ObjectListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is True only in grid mode and reaches the procedure as @IsReturn.
            .IsReturn = (iReturn = 2)
            .iReturn = iReturn
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .iReport = optBy.Value
            .Date3 = cldDate.DateTime
            .iFilter = CInt(nudDay.Value)
            ' A negative index means no bank account is picked, and BankInfo is then cleared.
            If Not cmbBankAcnoID.ItemIndex < 0 Then
                ' BankInfo joins the bank number, name and branch with " - " between them.
                .BankInfo = CStr(cmbBankAcnoID.GetColumnValue("BankNo"))
                .BankInfo = .BankInfo & " - " & cmbBankAcnoID.GetColumnValue("BankName")
                .BankInfo = .BankInfo & " - " & cmbBankAcnoID.GetColumnValue("BankBranch")
            Else
                .BankInfo = ""
            End If
        End With

        'Thuc hien view, report, print 
        DataList = New DataTable
        ' Nothing is shown when the procedure fails or returns no table; RunSP shows any exception message.
        If RunSP() = False Then Exit Sub
        Select Case iReturn
            Case 2 'Đưa dữ liệu vào lưới
                dgcList.DataSource = DataList
                dgvList.ExpandAllGroups()
            Case 3 'Bảng tổng hợp
                Dim iPivot As New FR_clsPivot
                With iPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' The pivot file name is the form name with "_frm" replaced by "_rpt", matched
                    ' regardless of case.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt", , , CompareMethod.Text)
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads a table named with JS_OutputName, which RunSP also passes as
                    ' @OutputName; any option other than 2, 3 or 4 falls to the Ref2 table.
                    Select Case optBy.Value
                        Case 2
                            .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_DM_tmpAPComparedItem2]"
                        Case 3
                            .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_DM_tmpAPComparedBal1]"
                        Case 4
                            .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_DM_tmpAPComparedDate1]"
                        Case Else '1
                            .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_DM_tmpAPComparedRef2]"
                    End Select
                End With
                FR_MenuFR.PivotShow(iPivot)
            Case Else 'Bao cao
                ' The report receives ParaFR, not DataList.
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

#Region "RunSP"
    ''' <summary>
    ''' Returns True only when a table came back; any exception is shown to the user and gives False.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim bRes As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "DM_rptAPCompared"
                ' Clearing the parameters removes any left from an earlier command on JS_SVR
                ' before this call adds its own.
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
                ' The signer is taken from the combo text, not from ParaFR.
                .SqlParaAdd("@SignID", cmbSigner.Text)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataList = .ReturnDataTable
                ' Only Nothing gives False; an empty table still counts as success.
                If Not DataList Is Nothing Then bRes = True
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return bRes
    End Function
#End Region
End Class
