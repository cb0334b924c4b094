' A form that gathers filter choices for a receivables comparison, runs one stored procedure and
' shows the result as a printed report, a grid or a pivot. Load fills the four report options, the
' bank account combo and the branch, account, object-group and object pickers, each bound to the
' session and menu. Each print-bar button calls Print with a mode. Print copies every choice into
' ParaFR, and RunSP reads ParaFR to fill DataList. Print then sends DataList to the grid, or opens
' a pivot or the report viewer.
Option Compare Text

Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.FR
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class DM_rptARCompared
    ''' <summary>
    ''' Print replaces this with a new table before each run, and RunSP then fills it. It is bound
    ''' to the grid only in mode 2.
    ''' </summary>
    Private Property DataList As New DataTable
    ''' <summary>
    ''' Load reads SessionID from this object, so a caller must set it before the form loads. Print
    ''' overwrites the other fields on each run.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The report date starts at today and is passed on as Date3.
        cldDate.DateTime = Today

        With optBy
            .ItemClear()
            .ItemAdd(1, "Chứng từ/hóa đơn", "Chứng từ/hóa đơn")
            .ItemAdd(2, "Mặt hàng/dịch vụ", "Mặt hàng/dịch vụ")
            .ItemAdd(3, "Số dư tổng hợp", "Số dư tổng hợp")
            .ItemAdd(4, "Bán hàng - Thu tiền", "Bán hàng - Thu tiền")
            ' The chosen value, 1 to 4, becomes iReport, the suffix of ReportID, the grid layout
            ' key and the pivot table choice.
            .Value = 1
        End With

        With New CL_cmbBankAcno
            .Combo = cmbBankAcnoID
            .Where = "WHERE (IsLocked=0)"
            .DataLoad()
        End With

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
            ' Only unlocked, non-parent accounts whose ID starts with a character up to '2' and
            ' whose iAccount is 2 or 3 can be picked.
            .Listed.Except = "((IsLocked=0) AND (IsParent=0) AND (LEFT(AccountID,1)<='2') AND (iAccount IN (2,3)))"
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

        ' This value is passed on as iFilter.
        nudDay.Value = 30

        'NL by Date/PeriodID
        AP_PeriodDate1.DataLoad()

        'Grid control
        GridView(1)
    End Sub
    ''' <summary>
    ''' The layout key is the menu ID followed by the report number, so report 3 loads the layout
    ''' stored under the menu ID plus "3". Each report kind therefore keeps its own columns.
    ''' </summary>
    Private Sub GridView(ByVal iReport As Byte)

        With New JS_GridLayout
            .GridID = MenuAllow.MenuID & "" & iReport.ToString()
            .GridView = dgvList
            .Layout()
        End With

        With dgvList
            ' Columns are created from the data only when the stored layout defines none.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

        With New CL_cmbSigner
            .Combo = cmbSigner
            .DataLoad()
        End With

    End Sub
    ''' <summary>
    ''' Rights for menu CLSN are loaded for the logged-in user and branch. The signer combo is
    ''' reloaded after the dialog closes so that edits show up.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Dim ItemF As New JS_MenuAllow
        With ItemF
            .MenuID = "CLSN"
            .UserID = JS_Common.JS_LoginID
            .BranchID = JS_Common.JS_BranchID
            .AllowGet()
        End With

        With New CL_frmSigner
            .MenuAllow = ItemF
            .ShowDialog()
            cmbSigner.ReLoad()
            .Dispose()
        End With
    End Sub
    Private Sub JS_PrintBar1_ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickGrid
        ' The layout for the chosen report is applied before Print binds the new data.
        GridView(optBy.Value)
        Print(2)
    End Sub
    Private Sub JS_PrintBar1_ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPivot
        Print(3)
    End Sub
    Private Sub JS_PrintBar1_ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPrint
        Print(1)
    End Sub
    ''' <summary>
    ''' iReturn 1 shows the report viewer, 2 fills the grid and 3 opens a pivot.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)

        ' If a picker fails to save, the method returns before ParaFR or DataList change.
        If AP_Branch1.DataSave() = False Then Return
        If AP_AcctListed1.DataSave() = False Then Return
        If AP_ObjectListed1.DataSave() = False Then Return

        With ParaFR
            .ModuleID = "DM"
            .MenuID = MenuAllow.MenuID
            ' For example, option 2 gives the menu ID followed by ".2".
            .ReportID = MenuAllow.MenuID & "." & optBy.Value.ToString()
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .AccountID = AP_AcctListed1.Text
            .ObjGrpID = AP_ObjGrpList.Text
            .ObjectID = AP_ObjectListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is True only in grid mode, and RunSP passes it to the procedure.
            .IsReturn = (iReturn = 2)
            .iReturn = iReturn
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value

            .iReport = optBy.Value
            .Date3 = cldDate.DateTime
            .iFilter = CInt(nudDay.Value)

            ' ItemIndex is -1 when no bank account is picked. BankInfo is then emptied, because
            ' ParaFR is reused across prints.
            If cmbBankAcnoID.ItemIndex >= 0 Then
                .BankInfo = cmbBankAcnoID.GetColumnValue("BankNo")
                .BankInfo = .BankInfo & " - " & cmbBankAcnoID.GetColumnValue("BankName")
                .BankInfo = .BankInfo & " - " & cmbBankAcnoID.GetColumnValue("BankBranch")
            Else
                .BankInfo = ""
            End If

        End With

        DataList = New DataTable
        If RunSP() = False Then Return
        Select Case iReturn
            Case 2
                dgcList.DataSource = DataList
                dgvList.ExpandAllGroups()
            Case 3
                Dim ItemPivot As New FR_clsPivot
                With ItemPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name is the form name with "_frm" replaced by "_rpt".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Option 1, and any other value, reads the Ref2 table. Each table name carries
                    ' the same JS_OutputName that RunSP sends as @OutputName.
                    Select Case optBy.Value
                        Case 2
                            .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_DM_tmpARComparedItem2]"
                        Case 3
                            .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_DM_tmpARComparedBal1]"
                        Case 4
                            .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_DM_tmpARComparedDate1]"
                        Case Else
                            .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_DM_tmpARComparedRef2]"
                    End Select
                End With
                FR_MenuFR.PivotShow(ItemPivot)
            Case Else
                ' Mode 1, and any other mode, hands the filled ParaFR to the report viewer.
                FR_MenuFR.ReportShow(ParaFR)
        End Select

    End Sub
    'Store Procedure
    Public Function RunSP() As Boolean
        ' Returns True only when a table comes back. Any exception is shown to the user and leaves
        ' it False, so Print stops.
        RunSP = False

        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "DM_rptARCompared"

                .SqlParaClear()

                ' All values come from ParaFR except @SignID and @OutputName, so Print must fill
                ' ParaFR before this call.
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
                ' @SignID is the signer combo's text, not a stored ID.
                .SqlParaAdd("@SignID", cmbSigner.Text)

                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)

                DataList = .ReturnDataTable()

                ' A Nothing result leaves the return value False, and Print then shows nothing.
                If DataList IsNot Nothing Then RunSP = True

            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

End Class
