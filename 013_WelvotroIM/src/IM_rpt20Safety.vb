' Collects filter choices for an inventory report, runs the IM_rpt20Safety stored procedure and
' shows the result as a printed report, a grid or a pivot. On load the form configures the picker
' controls and wires the print bar's buttons. ClickBef validates the filters first; the print,
' grid and pivot buttons then call Print with 1, 2 or 3. Print fills the shared ParaFR, calls
' RunSP to load DataDetail, and routes the result by mode. CheckChanged keeps the option boxes
' consistent and runs both on each box change and before every Print.
Option Compare Text

Imports Welvotro.AP
Imports Welvotro.Libs
Imports Welvotro.FR

Public Class IM_rpt20Safety
    ''' <summary>
    ''' Holds the last procedure result; Print replaces it before each run, and grid mode binds it.
    ''' </summary>
    Private Property DataDetail As New DataTable
    Public Property ParaFR As New JS_ParaFR

    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        Dim o As New JS_BandLayout
        With o
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        o = Nothing
        With dgbGrid
            ' Columns are generated from the data only when the saved band layout supplied none.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub
    ''' <summary>
    ''' iReturn 1 prints, 2 fills the grid and 3 opens a pivot; any value other than 2 or 3 falls
    ''' through to ReportShow.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)
        ' Normalising the option boxes first means RunSP reads a consistent combination.
        CheckChanged()
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_StoreListed1.DataSave = False Then Exit Sub
        If AP_ItemGrpListed1.DataSave = False Then Exit Sub
        If AP_ItemListed1.DataSave = False Then Exit Sub

        With ParaFR
            .ModuleID = "IM"
            .MenuID = MenuAllow.MenuID
            ' With menu ID "X" and optLimit 2 this gives "X.2", so each limit option can have its
            ' own report layout.
            .ReportID = MenuAllow.MenuID & "." & optLimit.Value
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .StoreID = AP_StoreListed1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = "%"
            .SizeID = "%"
            .IsChecked = False
            .IsBranch = AP_Branch1.IsBranch
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .iReport = optLimit.Value
            .OptionText = AP_Branch1.TextSelected & AP_StoreListed1.TextSelected & AP_ItemGrpListed1.TextSelected & AP_ItemListed1.TextSelected
        End With

        DataDetail = New DataTable
        ' On failure RunSP has already shown its message, so nothing is displayed.
        If RunSP() = False Then Exit Sub

        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel hides only when rows came back, so it stays open on an empty
                ' result.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide

            Case 3
                Dim o As New FR.FR_clsPivot
                With o
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is built from the same JS_OutputName that RunSP passes as
                    ' @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_IM_tmp20Safety]"
                End With
                FR_MenuFR.PivotShow(o)

            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    ''' <summary>
    ''' Returns True only when ReturnDataTable yields a table; any exception is shown in a message
    ''' box and the result stays False.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rpt20Safety"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@BranchID", ParaFR.BranchID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@iLimit", ParaFR.iReport)
                .SqlParaAdd("@iValue", optValue.Value)
                .SqlParaAdd("@iItem", optItem.Value)
                .SqlParaAdd("@IsPO", chkIsPO.Checked)
                .SqlParaAdd("@IsMF", chkIsMF.Checked)
                .SqlParaAdd("@IsME", chkIsME.Checked)
                ' Two boxes become one code: 1 if chkIsSO1 is ticked, else 2 if chkIsSO2 is, else
                ' 0.
                .SqlParaAdd("@IsSO", IIf(chkIsSO1.Checked, 1, IIf(chkIsSO2.Checked, 2, 0)))
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            If DataDetail IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Function
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With AP_Branch1
            ' ParaFR.SessionID must already be set before the form loads, because every picker
            ' takes it from here.
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
            .IsBranch = False
            .Visible = Not JS_SetupAP.IsDepend
        End With
        With AP_StoreListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLS"
            .Listed.FilterID = "CLS"
        End With
        With AP_ItemGrpListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIG"
            .Listed.FilterID = "CLIG"
        End With
        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
        End With
        AP_PeriodDate1.DataLoad()
        ' Setting Date1 after DataLoad makes today the starting date, whatever DataLoad set.
        AP_PeriodDate1.Date1 = Today()
        IniGrid()
        AddHandler JS_PrintBar1.ClickBef, AddressOf ClickBef
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
    Private Sub ClickBef(sender As Object, e As EventArgs)
        JS_ErrorPro.Clear()
        ' All three filters at "%" means nothing is narrowed; each one is flagged and the sender's
        ' Tag is set to "Deny".
        If AP_ItemGrpListed1.Text.Equals("%") AndAlso AP_ItemListed1.Text.Equals("%") AndAlso AP_StoreListed1.Text.Equals("%") Then
            Dim MsgError As String = Func.AP_ShowAlertPanel("ErrorPrt")
            AP_ItemGrpListed1.IsErrorValidate(MsgError)
            AP_ItemListed1.IsErrorValidate(MsgError)
            AP_StoreListed1.IsErrorValidate(MsgError)
            sender.Tag = "Deny"
        End If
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
    Private Sub chkIsME_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsME.CheckedChanged
        CheckChanged()
    End Sub
    Private Sub chkIsMF_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsMF.CheckedChanged
        CheckChanged()
    End Sub
    Private Sub chkIsSO1_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsSO1.CheckedChanged
        CheckChanged()
    End Sub
    Private Sub chkIsSO2_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsSO2.CheckedChanged
        CheckChanged()
    End Sub
    Private Sub optValue_ValueChanged(sender As Object, e As EventArgs) Handles optValue.ValueChanged
        CheckChanged()
    End Sub
    ''' <summary>
    ''' optValue 1 enables grbVirtual, and optValue 2 clears all five boxes. If both SO boxes end up
    ''' ticked, chkIsSO1 wins, so chkIsSO2 can only be ticked after chkIsSO1 is cleared. Clearing a
    ''' box raises its CheckedChanged handler, which calls this method again with the state already
    ''' settled.
    ''' </summary>
    Private Sub CheckChanged()
        grbVirtual.Enabled = optValue.Value = 1
        If optValue.Value = 2 Then
            chkIsSO1.Checked = False
            chkIsSO2.Checked = False
            chkIsPO.Checked = False
            chkIsME.Checked = False
            chkIsMF.Checked = False
        End If
        If chkIsSO1.Checked Then chkIsSO2.Checked = False
        If chkIsSO2.Checked Then chkIsSO1.Checked = False
    End Sub
End Class
