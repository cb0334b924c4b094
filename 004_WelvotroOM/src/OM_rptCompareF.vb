' Builds a comparison report: it gathers branch, vendor, order, store and date filters into
' ParaFR, runs the OM_rptCompareF stored procedure, then sends the result to a printed report, the
' in-form grid or a pivot view. Print is the single path for all three print-bar buttons, and it
' fills ParaFR before RunSP reads it. When report option 2 is chosen, one order must be picked,
' and Confronted checks that order's reconciliation state, keeping its history in DataCf for
' btnView. Option Compare Text makes the file's string comparisons case-insensitive.
Option Compare Text
Imports Welvotro.AP
Imports Welvotro.Libs
Imports Welvotro.CL
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports Welvotro.SVR
Imports Welvotro.FR
Imports DevExpress.XtraGrid.Views.Base
Public Class OM_rptCompareF
    Inherits JS_Form

    ''' <summary>
    ''' Replaced by RunSP on every Print; it is bound to the grid only on the grid path.
    ''' </summary>
    Private Property DataDetail As DataTable = New DataTable
    ''' <summary>
    ''' Reset to an empty table at the start of each Print and filled only when Confronted runs for
    ''' report option 2.
    ''' </summary>
    Private Property DataCf As DataTable = New DataTable
    ''' <summary>
    ''' SessionID is read in Me_Load and RunSP but never assigned in this class.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR

    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        Dim GridBand As New JS_BandLayout()
        With GridBand
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' Auto-populates only when the band layout supplied no columns, so a saved layout
            ' keeps its own column set.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    ''' <summary>
    ''' Handlers here pass 1, 2 or 3. Any failed picker validation returns silently before ParaFR is
    ''' touched, so the previous parameters stay in place.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)
        '0 -> PrintForm
        '1 -> PrintView
        '2 -> FrmGrid
        '3 -> FrmPivot
        lblMsg.Text = ""
        btnView.Visible = False
        DataCf = New DataTable

        ' Only option 2 works on a single order, so only then must the order picker hold a valid
        ' entry.
        If AP_Option21.Value = 2 Then
            If AP_OOListed1.IsErrorValidate("") Then Return
        End If
        If AP_Branch1.DataSave() = False Then Return
        If AP_ObjListed1.DataSave() = False Then Return
        If AP_ucStore1.DataSave() = False Then Return

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .iReport = AP_Option21.Value
            ' For example, menu ID "M1" with option 2 gives ReportID "M1.2".
            .ReportID = MenuAllow.MenuID + "." + .iReport.ToString
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .Date3 = cldDate.DateTime
            .BranchID = ""
            .ObjectID = AP_ObjListed1.Text
            .MOID = AP_OOListed1.Text
            .StoreID = AP_ucStore1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' True only on the grid path, and it is passed to the procedure as @IsReturn.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            ' Day count from nudDay, which Me_Load sets to 7.
            .iFilter = Convert.ToInt32(nudDay.Value)
            .OptionText = AP_Branch1.TextSelected + AP_ObjListed1.TextSelected + AP_ucStore1.TextSelected
            If cmbSigner.ItemIndex >= 0 Then
                ' A chosen signer's Remark replaces the concatenated filter text rather than being
                ' appended to it.
                .OptionText = cmbSigner.GetColumnValue("Remark")
            End If

            If cmbBankAcnoID.ItemIndex >= 0 Then
                ' Builds "BankNo - BankName - BankBranch". With no bank selected, BankInfo is not
                ' assigned here.
                .BankInfo = cmbBankAcnoID.GetColumnValue("BankNo")
                .BankInfo = .BankInfo & " - " & cmbBankAcnoID.GetColumnValue("BankName")
                .BankInfo = .BankInfo & " - " & cmbBankAcnoID.GetColumnValue("BankBranch")
            End If

        End With
        DataDetail = New DataTable
        ' RunSP shows its own error message, so Print just stops.
        If RunSP() = False Then Return
        Select Case iReturn
            Case 2 'FrmGrid
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid

                ' The filter panel auto-hides only when rows came back, so an empty result leaves
                ' the filters open for another try.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                End If

            Case 3 'Pivot
                Dim Pivot1 As New FR_clsPivot()
                With Pivot1
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot queries a table whose name uses JS_OutputName, the same value
                    ' passed to the procedure as @OutputName, rather than using DataDetail.
                    .PivotStr = "SELECT * FROM [z" + JS_Common.JS_OutputName + "_MM_tmpCompareF2]"
                End With
                FR_MenuFR.PivotShow(Pivot1)
            Case Else 'PrintView - PrintForm
                If AP_Option21.Value = 2 Then
                    ' The report is still shown when the order is already reconciled. The message
                    ' and history button are only added to it.
                    If Confronted() Then
                        btnView.Visible = True
                        lblMsg.Text = "Đơn " & ParaFR.MOID & " đã đối chiếu trong khoảng thời gian này rồi."
                    End If
                End If

                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns True only when the procedure yields a table. An exception is shown in a message box
    ''' and yields False.
    ''' </summary>
    Function RunSP() As Boolean
        Dim bReturn As Boolean = False
        Try

            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "OM_rptCompareF"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@MOID", ParaFR.MOID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                ' @iStore is read straight from AP_Option31, not from ParaFR. Option 2 forces it
                ' to 1.
                .SqlParaAdd("@iStore", AP_Option31.Value)
                .SqlParaAdd("@iReport", ParaFR.iReport)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                ' Sends the combo's displayed text, not its selected key column.
                .SqlParaAdd("@SignID", cmbSigner.Text)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable
            End With

            If DataDetail Is Nothing Then Return False
            bReturn = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return bReturn
    End Function

    Function Confronted() As Boolean 'Đã đối chiếu rồi thì chỉ in lại chứ ko đối chiếu nữa
        Dim bReturn As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "MM_spOrderCf_Get"
                .SqlParaClear()
                .SqlParaAdd("@MOID", ParaFR.MOID)
                .SqlParaAdd("@DateCf", ParaFR.Date3)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@CreatorID", JS_LoginID)
                DataCf = .ReturnDataTable
            End With

            If DataCf Is Nothing Then Return False
            If DataCf.Rows.Count <= 0 Then Return False
            ' Only the first row decides the result. Every returned row stays in DataCf for
            ' btnView to list.
            bReturn = DataCf.Rows(0)("IsConfronted")
        Catch ex As Exception

        End Try
        Return bReturn
    End Function

    ''' <summary>
    ''' Sets each picker's list source and filter before the print-bar handlers are attached at the
    ''' end, so no button can reach Print before setup.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        With AP_ObjListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            ' Limits the object list to unlocked vendors.
            .Listed.Except = "((IsLocked=0) AND (IsVendor=1))"
        End With

        With AP_OOListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "MO"
            .Listed.FilterID = "MO"
            .Listed.Except = "(TransID='OO')"
            ' Single-select, because Confronted and the message both use one MOID.
            .Listed.IsMultiSelect = False
            .IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        End With

        With AP_ucStore1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "CLS"
            .Listed.FilterID = "CLS"
            ' Limits stores to unlocked ones with iStore 1 or 2.
            .Listed.Except = "((IsLocked=0) AND (iStore IN (1,2)))"
        End With

        Dim cmbSigner1 As New CL_cmbSigner()
        With cmbSigner1
            .Combo = cmbSigner
            .DataLoad()
        End With

        Dim cmbBankAcno As New CL_cmbBankAcno()
        With cmbBankAcno
            .Combo = cmbBankAcnoID
            .Where = "WHERE (IsLocked=0)"
            .DataLoad()
        End With

        nudDay.Value = 7
        cldDate.DateTime = Today
        AP_PeriodDate1.DataLoad()
        AP_Option31.Enabled2 = False

        Call IniGrid()

        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    ''' <summary>
    ''' Opens signer maintenance under the "CLSN" menu permissions for the current user and branch.
    ''' It reloads the combo after the dialog closes so that edits appear.
    ''' </summary>
    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        Dim MenuAllow1 As New JS_MenuAllow()
        With MenuAllow1
            .MenuID = "CLSN"
            .UserID = JS_LoginID
            .BranchID = JS_BranchID
            .AllowGet()
        End With

        Dim frm As New CL_frmSigner()
        With frm
            .MenuAllow = MenuAllow1
            .ShowDialog()
            cmbSigner.ReLoad()
        End With
    End Sub

    ''' <summary>
    ''' Option 2 enables the order picker and pins the store option to 1. Option 1 enables the store
    ''' option instead, and any other value disables both.
    ''' </summary>
    Private Sub AP_Option21_ValueChanged(Sender As Object, e As EventArgs) Handles AP_Option21.ValueChanged
        AP_OOListed1.Enabled = (AP_Option21.Value = 2)
        AP_Option31.Enabled = AP_Option21.Value = 1
        If AP_Option21.Value = 2 Then AP_Option31.Value = 1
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

    Private Sub dgbGrid_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Single clicks are ignored. A double click on a data row (negative handles are group
        ' rows) opens that row's document, using TransID as the menu and MOID as the entry.
        If e.Clicks <= 1 Then Return
        If e.RowHandle >= 0 Then
            If e.Clicks > 1 Then
                Dim MenuAllow As New Welvotro.Libs.JS_MenuAllow()
                With MenuAllow
                    .MenuID = dgbGrid.GetRowCellValue(e.RowHandle, "TransID")
                    .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "MOID")
                End With
                Call AP_Menu.MenuMdi(MenuAllow)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists the history DataCf received from the last Confronted call. The button is made visible
    ''' only when that call returned True.
    ''' </summary>
    Private Sub btnView_Click(sender As Object, e As EventArgs) Handles btnView.Click
        Dim frm As New AP_frmShowData
        With frm
            .GridID = MenuAllow.MenuID & "CF"
            .Msg = "Lịch sử đối chiếu của đơn đặt gia công: " & ParaFR.MOID
            .Data = DataCf
            .ShowDialog()
        End With
    End Sub

End Class
