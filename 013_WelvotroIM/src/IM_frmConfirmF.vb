' Lets the user pick one document for the transaction in TransID and hands its DocumentID back
' through IVID. Loading the form lays out the grid and gives the find bar a default filter of
' ProcPer below 100. Each find click passes the bar's Where text and TransID to the IM_spConfirm_F
' stored procedure, then binds the returned table to the grid. A double-click on a row, the print
' bar's click or the find bar's selected click each run Selected and then set DialogResult to OK.
' TransID must be set before a search runs.
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Public Class IM_frmConfirmF
#Region "Variables And Properties"
    Public Property TransID As String
    Public Property IVID As String
    Private Property ListData As New DataTable
    Private Property ListBind As New BindingSource
#End Region
#Region "Initilaze"
    Private Sub GridViewList()
        dgcList.Dock = DockStyle.Fill
        Dim Grid As New JS_GridLayout
        With Grid
            .GridID = "IDUCL"
            .GridView = dgvList
            .GridLayout()
        End With

        ' Several rows can be highlighted, but Selected reads only the focused row, so at most one
        ' ID is returned.
        dgvList.OptionsSelection.MultiSelect = True
        dgvList.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.False
        dgvList.OptionsSelection.MultiSelectMode = GridMultiSelectMode.RowSelect
    End Sub

    Private Sub FindBarLoad()
        Dim Find As New JS_Find
        With Find
            ' This default condition is added before FindLoad: a row with ProcPer 99 passes and
            ' one with 100 is filtered out.
            .DataField = "ProcPer"
            .DataFunc = "<"
            .DataValue = 100
        End With
        With JS_FindBar1
            .FindDefaultAdd(Find)
            .FindLoad("IDUCL")
            .Find()
        End With

    End Sub
#End Region
#Region "Support Subs"
    Private Sub ListLoad(ByVal _Where As String)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spConfirm_F"
            .SqlParaClear()
            
            .SqlParaAdd("@TransID", TransID)
            .SqlParaAdd("@Where", _Where)
            
            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With
        dgcList.DataSource = ListBind

    End Sub

    Private Sub Selected()
        ' IVID is cleared first, so with no rows or no focused row it stays empty even though the
        ' handlers still set DialogResult to OK.
        IVID = ""
        If dgvList.RowCount <= 0 Then Exit Sub
        If dgvList.FocusedRowHandle < 0 Then Exit Sub

        IVID = CStr(dgvList.GetRowCellValue(dgvList.FocusedRowHandle, "DocumentID"))
    End Sub
#End Region
#Region "FindBar Events"
    Private Sub JS_FindBar1_FindClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        Call ListLoad(JS_FindBar1.Where)
    End Sub
#End Region
#Region "Form Event"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Call GridViewList()
        Call FindBarLoad()
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPrint
        Call Selected()
        DialogResult = DialogResult.OK
    End Sub

    Private Sub dgvList_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' Single clicks only move focus; a click count of 2 or more confirms the row.
        If e.Clicks <= 1 Then Exit Sub
        Call Selected()
        DialogResult = DialogResult.OK
    End Sub

    Private Sub JS_FindBar1_SelectedClick(sender As Object, e As EventArgs) Handles JS_FindBar1.SelectedClick
        Call Selected()
        DialogResult = DialogResult.OK

    End Sub

#End Region
End Class
