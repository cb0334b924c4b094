' Builds a costing report from the branch, object, SO, MP, MO and stage pickers, copies their
' selections into ParaFR and runs the OM_rptCosting stored procedure. Each print bar button calls
' Print with a mode: 2 binds the returned table to the grid, 3 opens a pivot over a table whose
' name contains JS_OutputName, and any other value sends ParaFR to the report viewer. RunSP fills
' DataDetail, which only the grid mode reads. Me_Load must set up the pickers and the grid before
' it attaches the button handlers that lead to Print.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.FR
Imports Welvotro.AP

Public Class OM_rptCosting
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub
#Region "Properties"
    ''' <summary>
    ''' Holds the table from the last RunSP; Print replaces it with an empty table first, so a
    ''' failed call never leaves an older result behind.
    ''' </summary>
    Private Property DataDetail As New Data.DataTable
#End Region
#Region "Class var"
    Private _ParaFR As New JS_ParaFR
    Public Property ParaFR() As JS_ParaFR
        Get
            Return _ParaFR
        End Get
        Set(ByVal Value As JS_ParaFR)
            _ParaFR = Value
        End Set
    End Property


#End Region
#Region "Function and Sub"
    Private Sub IniGrid()
        'Ini grid
        dgcGrid.Dock = DockStyle.Fill
        Dim lo As New JS_BandLayout
        With lo
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are generated from the bound table only when JS_BandLayout added none;
            ' otherwise only the laid-out columns are shown.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    ''' <summary>
    ''' iReturn selects the output: 1 is the report, 2 the grid, 3 the pivot. The first picker whose
    ''' DataSave returns False stops the whole run before ParaFR is changed.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_ObjListed1.DataSave Then Exit Sub
        If Not AP_SOListed1.DataSave Then Exit Sub
        If Not AP_MPListed1.DataSave Then Exit Sub
        If Not AP_MOListed1.DataSave Then Exit Sub
        If Not AP_ObjListed1.DataSave Then Exit Sub
        If Not AP_StageList1.DataSave Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID

            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .SOID = AP_SOListed1.Text
            .MPID = AP_MPListed1.Text
            .MOID = AP_MOListed1.Text
            .StageID = AP_StageList1.Text
            .ObjectID = AP_ObjListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' True only in grid mode and passed on as @IsReturn, so the report (1) and pivot (3)
            ' modes send False.
            .IsReturn = iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            ' Joins each picker's selection text in the order branch, object, SO, MP, MO, stage,
            ' with no separator added here.
            .OptionText = AP_Branch1.TextSelected & AP_ObjListed1.TextSelected & AP_SOListed1.TextSelected & AP_MPListed1.TextSelected & AP_MOListed1.TextSelected & AP_StageList1.TextSelected
        End With

        DataDetail = New Data.DataTable
        ' When RunSP fails or returns Nothing, nothing is shown in any mode.
        If Not RunSP() Then Exit Sub

        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid

                ' The filter panel auto-hides only when rows came back, so an empty result leaves
                ' the filters open for another try.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                Dim lo As New FR_clsPivot
                With lo
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Derived from the form name, e.g. a form named "OM_frmCosting" gives
                    ' "OM_rptCosting".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name embeds JS_OutputName, the same value sent to the procedure as
                    ' @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_OM_tmpCosting2]"
                End With
                FR_MenuFR.PivotShow(lo)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select

    End Sub

    ''' <summary>
    ''' Returns True only when ReturnDataTable gives a table; any exception is shown in a message
    ''' box and the result stays False.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "OM_rptCosting"
                ' Clears earlier parameters on JS_SVR so that only this call's values are sent.
                .SqlParaClear()
                ' Print never sets SessionID; it comes from whatever ParaFR was assigned to the
                ' form.
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@MPID", ParaFR.MPID)
                .SqlParaAdd("@MOID", ParaFR.MOID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StageID", ParaFR.StageID)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            If Not DataDetail Is Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

#End Region

#Region "Event Handling"

    ''' <summary>
    ''' Points each picker at its list and filter IDs. Except adds a condition: MO rows with TransID
    ''' 'OO' and objects with IsVendor=1 are left out, and SO gets an empty condition.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADB"
            .FilterID = "ADB"
        End With
        With AP_SOListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "SO"
            .FilterID = "SO"
            .Except = ""
        End With
        With AP_MPListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "MP"
            .FilterID = "MP"
        End With
        With AP_MOListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "MO"
            .FilterID = "MO"
            .Except = "(TransID='OO')"
        End With
        With AP_ObjListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLO"
            .FilterID = "CLO"
            .Except = "(IsVendor=1)"
        End With
        With AP_StageList1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLXMS"
            .FilterID = "CLXMS"
        End With

        AP_PeriodDate1.DataLoad()

        IniGrid()

        ' Handlers are attached last, so no button can call Print before the pickers and the grid
        ' are set up.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    ''' <summary>
    ''' The three handlers differ only in the mode they pass to Print.
    ''' </summary>
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As EventArgs)
        Call Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As EventArgs)
        Call Print(2)
    End Sub

    Private Sub ClickPivot(ByVal sender As Object, ByVal e As EventArgs)
        Call Print(3)
    End Sub


#End Region
End Class
