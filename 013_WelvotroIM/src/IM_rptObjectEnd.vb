' A report form that sets up five list pickers, a period picker and a grid layout on load, then on
' each print-bar click checks the pickers, fills the shared ParaFR parameters, runs a stored
' procedure and shows the result. All three buttons share one path through Print, whose byte
' argument picks the grid (2), the pivot (3) or the report (any other value). RunSP reads only
' ParaFR, so Print must fill it first. RunSP's table lands in DataList, which only the grid case
' binds. The pivot case queries a table whose name is built from JS_OutputName, the same value
' passed to the procedure as @OutputName.
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.FR

Public Class IM_rptObjectEnd
    Inherits JS_Form
    ''' <summary>
    ''' Replaced by each RunSP call; only the grid case binds it to dgvControl.
    ''' </summary>
    Private Property DataList As New DataTable
    ''' <summary>
    ''' SessionID is never set in this class; it must be assigned before the form loads, because
    ''' Load and RunSP both read it. Print overwrites most of the other fields on every run.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR
    '***************************************************************
    '*** EVENT
    '***************************************************************
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '*** Listed
        With AP_Branch1.Listed
            .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID
            .ListID = "ADB" : .FilterID = "ADB"
        End With
        With AP_ObjectListed1.Listed
            .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID
            .ListID = "CLO" : .FilterID = "CLO"
            .Except = "((IsVendor=1) OR (IsCustomer=1))"
        End With
        With AP_StoreListed1.Listed
            .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID
            .ListID = "CLS" : .FilterID = "CLS"
            .Except = "(iStore IN (1,2,5,6))"
        End With
        With AP_ItemGrpListed1.Listed
            .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID
            .ListID = "CLIG" : .FilterID = "CLIG"
        End With
        With AP_ItemListed1.Listed
            .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID
            .ListID = "CLI" : .FilterID = "CLI"
        End With

        '*** Approved *** Login
        AP_PeriodDate1.DataLoad()

        '*** GridView & Value default
        GridView()
        ' When the menu's iSPC is above zero, the option check is forced on and locked so the user
        ' cannot clear it.
        If MenuAllow.iSPC > 0 Then
            AP_Option2Chk1.IsChecked = True
            AP_Option2Chk1.EnabledChk = False
        End If
    End Sub

    '***************************************************************
    '*** Function & Sub
    '***************************************************************
    Private Sub GridView()
        Dim Cls As New JS_GridLayout
        With Cls
            .GridID = MenuAllow.MenuID
            .GridView = dgvView
            .GridLayout()
        End With

        '*** Old
        With dgvView
            ' Columns are generated from the data only when the saved layout supplied none;
            ' otherwise the layout's columns are kept.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    Private Sub JS_PrintBar1_ClickGrid(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickGrid
        Print(2)
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        Print(3)
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        Print(1)
    End Sub

    Private Sub AP_Option2Chk1_ValueChanged(Sender As Object, e As EventArgs) Handles AP_Option2Chk1.ValueChanged
        ' Choosing option 2 forces the check on; this handler never clears it.
        If AP_Option2Chk1.ValueOpt = 2 Then AP_Option2Chk1.IsChecked = True
    End Sub

    Private Sub Print(ByVal _iReturn As Byte)
        '*** Khai bao
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_ObjectListed1.DataSave = False Then Exit Sub
        If AP_StoreListed1.DataSave = False Then Exit Sub
        If AP_ItemGrpListed1.DataSave = False Then Exit Sub
        If AP_ItemListed1.DataSave = False Then Exit Sub

        '*** Paras
        With ParaFR
            .ModuleID = "IM"
            .MenuID = MenuAllow.MenuID : .iReport = AP_Option2Chk1.ValueGrp
            ' For example, MenuID "M" with ValueGrp 1 gives ReportID "M.1".
            .ReportID = MenuAllow.MenuID & "." & .iReport
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1 : .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .ObjectID = AP_ObjectListed1.Text : .StoreID = AP_StoreListed1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text : .ItemID = AP_ItemListed1.Text
            ' Colour and size are always the wildcard "%"; this form offers no picker for them.
            .ColorID = "%" : .SizeID = "%"
            .IsChecked = False
            ' IsReturn is True only for the grid button (2) and is passed to the procedure as
            ' @IsReturn.
            .IsBranch = AP_Branch1.IsBranch : .IsReturn = If(_iReturn = 2, True, False)
            .iFilter = AP_Option21.Value
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .OptionText = AP_Branch1.TextSelected + AP_ObjectListed1.TextSelected + AP_StoreListed1.TextSelected + _
                AP_ItemGrpListed1.TextSelected + AP_ItemListed1.TextSelected
        End With

        '*** Run
        If RunSP() = False Then Exit Sub

        ' Case Else covers the print button (1) and any other value.
        Select Case _iReturn
            Case 2
                dgvControl.DataSource = DataList
                dgvView.ExpandAllGroups()
            Case 3
                Dim Cls As New FR_clsPivot
                With Cls
                    .MenuID = MenuAllow.MenuID : .PivotTitle = Me.Text
                    ' _ParaFR is the backing field of ParaFR, so these dates are the ones Print
                    ' just set.
                    .PivotFile = Me.Name : .Date1 = _ParaFR.Date1 : .Date2 = _ParaFR.Date2
                    ' If JS_OutputName is "A", the pivot reads [zA_IM_tmpObjectTrial2].
                    .PivotStr = "SELECT * FROM [z" + JS_OutputName + "_IM_tmpObjectTrial2]"
                End With
                MenuFR.PivotShow(Cls)
            Case Else
                MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    Private Function RunSP() As Boolean
        ' False stays the result unless a table comes back without an error.
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure : .SqlText = "IM_rptObjectTrial"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@iFilter", ParaFR.iFilter)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                ' Overwrites the previous run's table, even when the call returns Nothing.
                DataList = .ReturnDataTable()
            End With

            ' The caller stops on False, which happens when no table comes back or any error is
            ' raised. The error is shown to the user in a message.
            If Not DataList Is Nothing Then RunSP = True
        Catch ex As Exception
            ' After the message the function returns False, so Print shows nothing.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Function
End Class
