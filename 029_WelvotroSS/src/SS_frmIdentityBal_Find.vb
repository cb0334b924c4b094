' Lets the user pick one balance row for the item, color and size that the caller sets before
' showing the form. On load, the grid layout and find bar are prepared and any earlier selection
' is cleared. Each find click reruns the stored procedure with the find bar's condition and shows
' only rows whose QtyUM1 is above zero. A double-click on a data row stores it in SelectedRow and
' closes the dialog with OK.
Imports Welvotro.Libs

Public Class SS_frmIdentityBal_Find
    Public Property ItemID As String
    Public Property ColorID As String
    Public Property SizeID As String
    Public Property StoreID As String
    Public Property SelectedRow As DataRow
    Private Sub IniGrid()
        dgcList.Dock = DockStyle.Fill
        Dim zBandedLayout As New JS_BandLayout
        With zBandedLayout
            .GridID = "SSBF"
            .BandGrid = dgbList
            .Layout()
        End With
        With dgbList
            ' Columns are generated from the data only when the saved SSBF layout supplied none.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

    End Sub
    Private Sub DataLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spIdentityBal_Find"
            .SqlParaClear()
            .SqlParaAdd("@ItemID", ItemID)
            .SqlParaAdd("@ColorID", ColorID)
            .SqlParaAdd("@SizeID", SizeID)
            .SqlParaAdd("@Where", JS_FindBar1.Where)
            Me.dgcList.DataSource = .ReturnDataTable()
        End With
        ' The filter is applied after every load, so rows with QtyUM1 of zero or less stay hidden.
        dgbList.ActiveFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("[QtyUM1] > ?", Decimal.Zero)
    End Sub
    Private Sub FindBarLoad()
        Dim zStoreF As New JS_Find
        Dim zAll As New JS_Find

        With zStoreF
            .DataField = "StoreID"
            .DataFunc = "Like"
            ' StoreID reaches the query only through this default find condition, never as a
            ' procedure parameter.
            .DataValue = StoreID
        End With
        With JS_FindBar1
            .IsLockNoneFind = True
            .FindDefaultAdd(zStoreF)
            .FindLoad("SSBF")
        End With
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        IniGrid()
        FindBarLoad()
        ' Cleared so that a reused form does not return a row from an earlier showing.
        SelectedRow = Nothing
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataLoad()
    End Sub

    Private Sub dgbList_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbList.RowCellClick
        ' Single clicks are ignored, so only a double-click selects a row.
        If e.Clicks <= 1 Then Exit Sub
        ' Negative handles, such as group rows, carry no data row.
        If e.RowHandle < 0 Then Exit Sub
        SelectedRow = dgbList.GetDataRow(e.RowHandle)
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
