' Builds a comparison report from the user's filters and shows it as a printed report, a grid or a
' pivot. On load the form fills the four report choices, points the branch, account, object-group
' and object pickers at the current session and menu, and sets the default comparison date and day
' count. Each print-bar button calls Print with a mode: 1 for print, 2 for grid, 3 for pivot.
' Print copies the filters into ParaFR, which RunSP then reads to call DM_rptDMCompared, so RunSP
' depends on Print having filled ParaFR first.
Option Compare Text

Imports Welvotro.SVR
Imports Welvotro.FR
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.CL

Public Class DM_rptObjCompared : Inherits Libs.JS_Form
    Private Property DataList As New DataTable
    Property ParaFR As New Libs.JS_ParaFR

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cldDate.DateTime = Today

        With optBy
            .ItemClear()
            .ItemAdd(1, "Chứng từ/hóa đơn", "Chứng từ/hóa đơn")
            .ItemAdd(2, "Mặt hàng/dịch vụ", "Mặt hàng/dịch vụ")
            .ItemAdd(3, "Số dư tổng hợp", "Số dư tổng hợp")
            .ItemAdd(4, "Mua bán - Thanh toán", "Mua bán - Thanh toán")
            .Value = 1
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
            ' Restricts the account list to rows that are unlocked, have IsParent 0 and have
            ' iAccount equal to 2 or 3.
            .Listed.Except = "((IsLocked=0) AND (IsParent=0) AND (iAccount IN (2,3)))"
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

        nudDay.Value = 30
        Me.AP_PeriodDate1.DataLoad()

        ' Loads the layout for report 1 at start-up. The grid button later reloads the layout for
        ' whichever report is selected.
        GridView(1)
    End Sub

    Private Sub GridView(iReport As Byte)
        Dim dgcLayout As New JS_GridLayout
        With dgcLayout
            ' Each report choice keeps its own saved layout because the menu ID and the report
            ' number are joined. For example, choice 3 gives MenuID & "3".
            .GridID = MenuAllow.MenuID & iReport.ToString
            .GridView = dgvList
            .Layout()
        End With
        With dgvList
            ' Columns are created from the data only when the loaded layout supplied none, so a
            ' saved layout is not replaced.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

        ' The signer and bank-account combos are refilled every time GridView runs, which is on
        ' load and before each grid output.
        Dim cmbList = New CL_cmbSigner
        With cmbList
            .Combo = cmbSigner
            .DataLoad()
        End With

        Dim cmbList_BankAcno = New CL_cmbBankAcno
        With cmbList_BankAcno
            .Combo = cmbBankAcnoID
            .Where = "WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub

    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        Dim clsMenuAllow As New JS_MenuAllow
        With clsMenuAllow
            .MenuID = "CLSN"
            .UserID = JS_LoginID
            .BranchID = JS_BranchID
            .AllowGet()
        End With

        Dim hForm = New CL_frmSigner
        With hForm
            .MenuAllow = clsMenuAllow
            .ShowDialog()
            ' Reloads the combo after the dialog closes so that signer edits made there appear on
            ' this form.
            cmbSigner.ReLoad()
        End With
        hForm.Dispose()
    End Sub

    Private Sub JS_PrintBar1_ClickGrid(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickGrid
        GridView(optBy.Value)
        Print(2)
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        Print(3)
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        Print(1)
    End Sub

    Private Sub Print(iReturn As Byte)
        ' Print stops before changing ParaFR if any of these three pickers fails DataSave.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_AcctListed1.DataSave Then Exit Sub
        If Not AP_ObjectListed1.DataSave Then Exit Sub

        With ParaFR
            .ModuleID = "DM"
            .MenuID = MenuAllow.MenuID
            ' For example, choice 4 gives MenuID & ".4".
            .ReportID = .MenuID & "." & optBy.Value.ToString
            .PeriodID = Me.AP_PeriodDate1.PeriodID
            .Date1 = Me.AP_PeriodDate1.Date1
            .Date2 = Me.AP_PeriodDate1.Date2
            .BranchID = Me.AP_Branch1.Text
            .AccountID = Me.AP_AcctListed1.Text
            .ObjGrpID = Me.AP_ObjGrpList.Text
            .ObjectID = Me.AP_ObjectListed1.Text
            .IsBranch = Me.AP_Branch1.IsBranch
            ' True only in grid mode 2.
            .IsReturn = iReturn = 2
            .iReturn = iReturn
            .CanPrt = MenuAllow.IsPrt
            .iData = Me.AP_iData1.Value
            .iReport = optBy.Value
            .ListID = "%"
            .Date3 = cldDate.DateTime 'Ngày đối chiếu
            .iFilter = CInt(nudDay.Value) 'Số ngày phản hồi

            ' ItemIndex is below zero when no bank account is picked; BankInfo is then cleared.
            If cmbBankAcnoID.ItemIndex >= 0 Then
                .BankInfo = cmbBankAcnoID.GetColumnValue("BankNo")
                .BankInfo = .BankInfo & " - " & cmbBankAcnoID.GetColumnValue("BankName")
                .BankInfo = .BankInfo & " - " & cmbBankAcnoID.GetColumnValue("BankBranch")
            Else
                .BankInfo = ""
            End If
        End With

        ' Clears the previous result. If RunSP fails, nothing is shown.
        DataList = New DataTable
        If Not RunSP() Then Exit Sub

        Select Case iReturn
            Case 2
                dgcList.DataSource = Me.DataList
                dgvList.ExpandAllGroups()
            Case 3
                Dim clsPivot As New FR_clsPivot
                With clsPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name is the form name with "_frm" replaced by "_rpt".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2

                    ' Choice 1, and any value other than 2, 3 or 4, falls to the Ref2 table. Each
                    ' table name is built from the same JS_OutputName that RunSP passes as
                    ' @OutputName.
                    Select Case optBy.Value
                        Case 2
                            .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_DM_tmpDMComparedItem2]"
                        Case 3
                            .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_DM_tmpDMComparedBal1]"
                        Case 4
                            .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_DM_tmpDMComparedDate1]"
                        Case Else
                            .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_DM_tmpDMComparedRef2]"
                    End Select
                End With
                ' Pivot mode ignores DataList and queries the named table directly.
                FR_MenuFR.PivotShow(clsPivot)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns True only when ReturnDataTable gives a table that is not Nothing. Any exception is
    ''' shown in a message box and the function returns False.
    ''' </summary>
    Function RunSP() As Boolean
        Dim bRunSP As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "DM_rptDMCompared"
                ' Clears parameters left by earlier commands that used the shared JS_SVR.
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

                ' Passes the combo's displayed text, not a key column.
                .SqlParaAdd("@SignID", cmbSigner.Text)
                .SqlParaAdd("@OutputName", JS_OutputName)

                DataList = .ReturnDataTable
                If DataList IsNot Nothing Then bRunSP = True
            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return bRunSP
    End Function
End Class
