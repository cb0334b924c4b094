' Lists the content rows marked IsDefault=1 and, for some TransID values, joins a document table
' so each row also shows that document's ID as EntryID. Load sets up the grid layout first and
' then queries. Picking a row, by the print button or a double-click, runs AP_spContent_Get with
' the row's MRowID and MRowID2, and the form closes with OK only if that call succeeds. The grid
' button clears the row's IsDefault flag and reloads the list. TransID and MRowID2 must be set
' before the form is shown.
Option Compare Text
Imports Welvotro.SVR
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Grid

Public Class AP_frmContentGet
    Public Property TransID As String
    Public Property MRowID2 As String
    Public Property ListData As DataTable = New DataTable()
    Public Property ListBind As BindingSource = New BindingSource()

#Region "Function"

    Private Sub DataLoad()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' "SQ" joins the quote table; "SO", "PO" and "OO" join their order tables. Any other
            ' value, Nothing included, lists content without EntryID. Option Compare Text makes
            ' these matches ignore case.
            Select Case TransID
                Case "SQ"
                    .SqlText = "SELECT C.*, S.QuoteID AS EntryID FROM AP_tblContent C
                        INNER JOIN SM_tblQuote S ON S.MRowID = C.MRowID
                        WHERE (C.IsDefault=1)"
                Case "SO"
                    .SqlText = "SELECT C.*, S.OrderID AS EntryID FROM AP_tblContent C
                        INNER JOIN SM_tblOrder S ON S.MRowID = C.MRowID
                        WHERE (C.IsDefault=1)"
                Case "PO"
                    .SqlText = "SELECT C.*, S.OrderID AS EntryID FROM AP_tblContent C
                        INNER JOIN PM_tblOrder S ON S.MRowID = C.MRowID
                        WHERE (C.IsDefault=1)"
                Case "OO"
                    .SqlText = "SELECT C.*, S.OrderID AS EntryID FROM AP_tblContent C
                        INNER JOIN MM_tblOrder S ON S.MRowID = C.MRowID
                        WHERE (C.IsDefault=1)"
                Case Else
                    .SqlText = "SELECT * FROM AP_tblContent	WHERE (IsDefault=1)"
            End Select
            ' Clears parameters left on the JS_SVR object by an earlier call.
            .SqlParaClear()
            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With

        dgcList.DataSource = ListBind
        ' Printing, which is how a row is picked, is enabled only when the list has rows.
        JS_PrintBar1.PrintEnable = ListBind.Count > 0
    End Sub

    Private Function Selected() As Boolean
        ' With no focused row the handle is negative, so nothing runs and the form stays open.
        If dgvList.FocusedRowHandle < 0 Then Return False
        Dim dr As DataRow = dgvList.GetFocusedDataRow()
        Dim mRowID As String = CStr(dr("MRowID"))

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spContent_Get"
            .SqlParaClear()
            .SqlParaAdd("@MRowID1", mRowID)
            .SqlParaAdd("@MRowID2", MRowID2)
            ' The caller sets DialogResult to OK only when this returns True.
            Return .ExecNonTrans()
        End With
    End Function

#End Region

#Region "Sub"

    Private Sub GridView()
        dgcList.Dock = DockStyle.Fill
        With New JS_GridLayout()
            .GridID = "Content2"
            .GridView = dgvList
            .Layout()
        End With
    End Sub

#End Region

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        GridView()
        DataLoad()
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        If Selected() Then DialogResult = DialogResult.OK
    End Sub

    Private Sub dgvList_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' A single click only moves focus; two or more clicks pick the row.
        If e.Clicks > 1 Then
            If Selected() Then DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub JS_PrintBar1_ClickGrid(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickGrid
        'xóa mẫu
        If dgvList.FocusedRowHandle < 0 Then Return
        Dim dr As DataRow = dgvList.GetFocusedDataRow()
        Dim mRowID As String = CStr(dr("MRowID"))

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spContent_Set"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", mRowID)
            ' With IsDefault at 0 the row no longer matches DataLoad's IsDefault=1 filter, so it
            ' drops out of the list. The reload runs only on success.
            .SqlParaAdd("@IsDefault", 0)
            If .ExecNonTrans Then DataLoad()
        End With
    End Sub

End Class
