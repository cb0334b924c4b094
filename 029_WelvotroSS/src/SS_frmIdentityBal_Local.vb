' Lists the local records for one identity and lets the user pick one by double-clicking it. The
' caller sets IdentityID before showing the form. On load, the grid is laid out and then filled
' from a stored procedure. A double-click on a data row sets LocalID and StoreID and closes the
' form with OK.
Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs

Public Class SS_frmIdentityBal_Local

    Public Property IdentityID As String
    Public Property StoreID As String
    Public Property LocalID As String

    Private Sub IniGrid()
        dgcLocal.Dock = DockStyle.Fill

        Dim _js_GridLayout = New JS_GridLayout With {.GridID = "SSLB", .GridView = dgvLocal}
        _js_GridLayout.Layout()
        With dgvLocal
            .OptionsSelection.MultiSelect = False
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.False
        End With
    End Sub

    Private Sub DataLoad()

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spIdentityBal_Local"
            .SqlParaClear()
            ' The parameters on the shared server object are cleared first, so parameters from
            ' earlier calls are not sent.
            .SqlParaAdd("@IdentityID", IdentityID)
            dgcLocal.DataSource = .ReturnDataTable()
        End With
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtIdentityID.Text = IdentityID
        IniGrid()
        DataLoad()
    End Sub

    Private Sub dgvLocal_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgvLocal.RowCellClick

        If e.Clicks <= 1 Then Exit Sub
        ' Only double-clicks select a row, and negative handles are not data rows.
        If e.RowHandle < 0 Then Exit Sub
        Dim dr As DataRow = dgvLocal.GetDataRow(e.RowHandle)
        LocalID = CStr(dr("LocalID"))
        StoreID = CStr(dr("StoreID"))
        ' Setting DialogResult closes a modal dialog, and the caller then reads LocalID and
        ' StoreID.
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
