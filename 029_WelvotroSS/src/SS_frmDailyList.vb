' Shows a daily list from the SS_spDailyList_Load stored procedure, filtered by the DepartID,
' WorkDate and ShiftSub properties, which the caller must set before the form loads. Loading sets
' up the grid layout first and then binds the query result. Double-clicking a data row copies that
' row's MOID, SOID, FItemID and MachineID into the public properties and closes the form with OK,
' so the caller reads those properties after ShowDialog returns.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base

Public Class SS_frmDailyList

    Public Property WorkDate As Date
    Public Property ShiftSub As String
    Public Property DepartID As String

    Public Property MOID As String
    Public Property SOID As String
    Public Property MachineID As String
    Public Property ItemID As String


    Private Sub IniGrid()
        dgcList.Dock = DockStyle.Fill
        Dim Layout As New Libs.JS_GridLayout
        With Layout
            .GridID = Me.MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        dgvList.ShowFindPanel()
        dgvList.OptionsSelection.MultiSelect = False
        dgvList.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
    End Sub
    Private Sub DataLoad()
        Dim Lst As New DataTable
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spDailyList_Load"
            .SqlParaClear()
            .SqlParaAdd("@DepartID", DepartID)
            .SqlParaAdd("@WorkDate", WorkDate)
            .SqlParaAdd("@ShiftSub", ShiftSub)
            Lst = .ReturnDataTable()
        End With
        dgcList.DataSource = Lst
    End Sub
    Private Sub SS_Load(sender As Object, e As EventArgs) Handles Me.Load
        IniGrid()
        DataLoad()
    End Sub

    Private Sub dgvList_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' RowCellClick also fires on single clicks, so anything under two clicks is ignored and
        ' only a double-click picks a row.
        If CType(e, System.Windows.Forms.MouseEventArgs).Clicks < 2 Then Return
        ' Negative handles are group or special rows that have no backing DataRow.
        If e.RowHandle < 0 Then Return
        Dim row As DataRow = Me.dgvList.GetDataRow(e.RowHandle)
        MOID = row("MOID")
        SOID = row("SOID")
        ItemID = row("FItemID")
        MachineID = row("MachineID")
        ' Setting DialogResult closes the modal form and hands the selected values back to the
        ' caller.
        DialogResult = DialogResult.OK
    End Sub
End Class
