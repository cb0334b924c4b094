' A stock card report form gathers branch, account, store, item group, item, color, size and
' period filters and runs a stored procedure on them. It then shows the result as a grid, a pivot
' or a report. Load sets up each picker and the grid, then wires the three print-bar buttons. Each
' button calls Print with a mode. Print saves every picker and copies the choices into ParaFR.
' RunSP then sends ParaFR to the procedure and stores the returned table in DataDetail, which the
' grid mode binds.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.AP.AP_Shared
Imports Welvotro.Libs.JS_Message
Imports Welvotro.Libs.JS_Functions
Imports Welvotro.Libs.JS_Object
Imports DevExpress.Utils
Imports DevExpress.Data
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Public Class IM_rpt94Card
    ''' <summary>
    ''' RunSP replaces this table on every run. Only grid mode binds it. The pivot reads a server
    ''' table instead.
    ''' </summary>
    Private Property DataDetail As New DataTable
    Private Sub IniGrid()
        'FULL
        dgcGrid.Dock = DockStyle.Fill
        ' Layout runs with the grid ID set to the menu ID, so the band grid's layout is keyed per
        ' menu.
        Dim L As New JS_BandLayout
        With L
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        L = Nothing

        With dgbGrid
            ' Columns are auto-created from the data only when layout left none. With 0 columns
            ' this is True and binding builds them. With 12 columns it is False, so binding keeps
            ' the layout's columns.
            .OptionsBehavior.AutoPopulateColumns = CBool(IIf(.Columns.Count <= 0, True, False))
            .OptionsBehavior.ReadOnly = True
        End With
        ' At load this only catches columns that layout supplied. With none it does nothing, so
        ' Print calls HideCost again after binding.
        HideCost()
    End Sub
    ''' <summary>
    ''' Quantity-only mode hides the cost columns once the grid has them: the saved layout's at load,
    ''' else those that the first grid run's data brings.
    ''' </summary>
    Private Sub HideCost()
        With dgbGrid
            If DefaultIM.IsOnlyQty AndAlso .Columns.Count > 0 Then
                .Columns("BCostUM1T").Visible = False
                .Columns("BCostAmtT").Visible = False
                .Columns("CCostUM1T").Visible = False
                .Columns("CCostAmtT").Visible = False

                .Columns("BCostUM2T").Visible = False
                .Columns("CCostUM2T").Visible = False

            End If
        End With

    End Sub
    ''' <summary>
    ''' The click handlers pass 1 for report, 2 for grid and 3 for pivot. Any value other than 2 or
    ''' 3 falls to the report branch.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)
        ' Pickers are saved in this order, and the first one that fails ends Print before ParaFR
        ' is touched or the procedure runs.
        If Not AP_Branch1.DataSave() Then Exit Sub
        If Not AP_AcctListed1.DataSave() Then Exit Sub
        If Not AP_StoreListed1.DataSave() Then Exit Sub
        If Not AP_ItemGrpListed1.DataSave() Then Exit Sub
        If Not AP_ItemListed1.DataSave() Then Exit Sub
        If Not AP_Color.DataSave() Then Exit Sub
        If Not AP_Size.DataSave() Then Exit Sub

        With ParaFR
            .ModuleID = "IM"
            .MenuID = MenuAllow.MenuID
            .iReport = AP_Option2Chk1.ValueGrp
            ' The report ID joins the menu ID and the option group with a dot, so menu "M" with
            ' group 2 gives "M.2".
            .ReportID = MenuAllow.MenuID & "." & .iReport

            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .AccountID = AP_AcctListed1.Text
            .StoreID = AP_StoreListed1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = AP_Color.Text
            .SizeID = AP_Size.Text
            .IsChecked = False

            .IsBranch = AP_Branch1.IsBranch
            ' This is True only for grid mode and reaches the procedure as @IsReturn.
            .IsReturn = CBool(IIf(iReturn = 2, True, False))

            .CanPrt = MenuAllow.IsPrt

            .iData = 1
            ' Each picker's selected text is appended in picker order, with no separator added
            ' here.
            .OptionText = AP_Branch1.TextSelected &
            AP_AcctListed1.TextSelected &
            AP_StoreListed1.TextSelected &
            AP_ItemGrpListed1.TextSelected &
             AP_ItemListed1.TextSelected &
            AP_Color.TextSelected &
            AP_Size.TextSelected


        End With
        ' RunSP reads ParaFR, so the block above must fill it first. A False result leaves the
        ' previous grid and panels as they were.
        If Not RunSP() Then Exit Sub

        Select Case iReturn
            Case 2
                ' HideCost must follow binding, because auto-populated cost columns exist only
                ' once DataDetail is bound.
                dgcGrid.DataSource = DataDetail
                HideCost()
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides only when rows came back, so an empty result leaves
                ' the filters in view.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DockVisibility.AutoHide
                End If

            Case 3
                Dim F As New FR.FR_clsPivot
                With F
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name is the form name with "_frm" replaced by "_rpt".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name uses the same JS_OutputName that RunSP sends as @OutputName.
                    ' The pivot therefore reads what the procedure's run wrote under that name.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_IM_tmp94Card1]"
                End With
                FR.FR_MenuFR.PivotShow(F)
            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select

    End Sub
    ''' <summary>
    ''' Load reads SessionID from here for every picker, Print fills the rest, and RunSP and the
    ''' report viewer consume it.
    ''' </summary>
    Public Property ParaFR As New Libs.JS_ParaFR
    ''' <summary>
    ''' Any exception is caught, reported to the user and yields False, as does a Nothing table,
    ''' so Print then stops without showing any output.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim R As Boolean = False

        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rpt94Card"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)

                .SqlParaAdd("@IvmAcctID", ParaFR.AccountID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)

                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@ColorID", ParaFR.ColorID)
                .SqlParaAdd("@SizeID", ParaFR.SizeID)

                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)

                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With

            If Not DataDetail Is Nothing Then R = True

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

        Return R
    End Function
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Every picker gets the same session and menu, and a list code that also serves as its
        ' filter code.
        With AP_Branch1.Listed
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
            ' Only the account picker carries an Except expression, built on IsParent and
            ' iAccount.
            .Except = "((IsParent=0) AND (iAccount=5))"
        End With

        With AP_StoreListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLS"
            .FilterID = "CLS"
        End With

        With AP_ItemGrpListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLIG"
            .FilterID = "CLIG"
        End With

        With AP_ItemListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLI"
            .FilterID = "CLI"
        End With

        With AP_Color.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLIC"
            .FilterID = "CLIC"
        End With


        With AP_Size.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLIZ"
            .FilterID = "CLIZ"
        End With


        ' The period picker and grid are set up before the handlers are added, so no button can
        ' reach Print earlier.
        AP_PeriodDate1.DataLoad()
        IniGrid()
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
End Class
