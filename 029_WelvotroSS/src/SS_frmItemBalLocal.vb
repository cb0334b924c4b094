' Lists item balances by storage location for one store in a pivot grid and lets the user pick a
' location. StoreID must be set before the form loads. On load, a saved layout is applied, then a
' stored procedure fills both the grid and the kept table ListData. Clicking a cell matches its
' floor, column and row values against ListData to set LocalID and the quantity box.
' Double-clicking closes with OK only when a location matched, leaving LocalID for the caller.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.AP
Imports DevExpress.XtraPivotGrid

Public Class SS_frmItemBalLocal

    Public Property StoreID As String

    Public Property LocalID As String

    Private Property ListData As DataTable

    Private Sub DataLoad()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spItemBal_Local"
            .SqlParaClear()
            .SqlParaAdd("@StoreID", StoreID)
            ' ListData is kept so that GetLocalID can search it later.
            ListData = .ReturnDataTable
        End With

        PivotGridControl1.DataSource = ListData

    End Sub

    Private Sub GetLocalID(e As PivotCellEventArgs)

        Dim fNo As String = e.GetFieldValue(PivotGridControl1.Fields("ColuNo"))
        Dim rNo As String = e.GetFieldValue(PivotGridControl1.Fields("RowNo"))
        Dim flNo As String = e.GetFieldValue(PivotGridControl1.Fields("FloorNo"))

        ' A row counts only if all three of FloorNo, ColuNo and RowNo match. When several rows
        ' match, the first is used.
        Dim vLocal = From row In ListData Where row.Field(Of String)("FloorNo").Equals(flNo) AndAlso row.Field(Of String)("ColuNo").Equals(fNo) AndAlso
                                                row.Field(Of String)("RowNo").Equals(rNo) Select row

        If vLocal.Count > 0 Then

            Dim vrow As DataRow = vLocal(0)

            LocalID = vrow("LocalID")
            nudQtyUM1.EditValue = e.Value

        Else
            ' With no match, LocalID is empty, so a double-click leaves the dialog open.
            LocalID = ""
            nudQtyUM1.EditValue = 0
        End If

        txtLocalID.Text = LocalID

    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load

        txtStoreID.Text = StoreID
        PivotGridControl1.Dock = DockStyle.Fill

        ' The layout is applied before DataLoad sets the data source.
        With New AP_PivotLayout
            .PivotID = "SSB"
            .PivotGrid = PivotGridControl1
            .PivotLayout()
        End With

        Call DataLoad()

    End Sub

    Private Sub PivotGridControl1_CellDoubleClick(sender As Object, e As PivotCellEventArgs) Handles PivotGridControl1.CellDoubleClick

        Call GetLocalID(e)

        If Not String.IsNullOrEmpty(LocalID) Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If

    End Sub

    Private Sub PivotGridControl1_CellClick(sender As Object, e As PivotCellEventArgs) Handles PivotGridControl1.CellClick

        Call GetLocalID(e)

    End Sub

    Private Sub PivotGridControl1_CustomDrawCell(ByVal sender As Object, ByVal e As PivotCustomDrawCellEventArgs) Handles PivotGridControl1.CustomDrawCell
        ' A cell with no value is grey, a non-zero value is yellow, and a zero keeps the default
        ' colour.
        If e.Value Is Nothing Then
            e.Appearance.BackColor = Color.DarkGray
            e.Appearance.BackColor2 = Color.DarkGray
        Else
            If e.Value <> 0 Then
                e.Appearance.BackColor = Color.LightYellow
                e.Appearance.BackColor2 = Color.LightYellow
            End If
        End If
    End Sub

End Class
