' Edits a planning master's item lines in two grids: requirements in dgvRQ bound to
' MasterP.ItemRQ, and the plan in dgvMP bound to MasterP.ItemMP. MasterP loads or recalculates the
' tables, and CalcP.CalcRQ recomputes a row's dependent quantities whenever a quantity is seeded
' or edited. btnIV saves the plan under a new SessionID, then spreads each balance row from
' CalcIVB over matching plan lines through AlloIVB and AlloSet. btnSave validates dates in
' BefSave, writes the item lines and then the master, and closes with OK. Text comparison here
' affects the = and Like operators, not the .Equals calls below.
Option Compare Text
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Base
Imports Welvotro.Libs

Public Class MM_frmMasterItem
    ''' <summary>
    ''' Owns the ItemRQ and ItemMP tables that both grids bind to, plus the SessionID, remarks and
    ''' save calls.
    ''' </summary>
    Public Property MasterP As MM_clsMaster = New MM_clsMaster
    ''' <summary>
    ''' Lower bound for each line's DevDate2 in BefSave.
    ''' </summary>
    Public Property MasterDate As Date
    ''' <summary>
    ''' Shared by every recalculation path; its IsCalculating flag blocks nested calculations from
    ''' cell edits.
    ''' </summary>
    Private Property CalcP As MPP_Calc = New MPP_Calc

#Region "Load"
    ''' <summary>
    ''' Applies the stored layout for this menu with suffix "R" before setting options, so these
    ''' settings win over the layout.
    ''' </summary>
    Private Sub GridRQ()
        Dim oLO As New JS_GridLayout With {
            .GridID = MenuAllow.MenuID & "R",
            .GridView = dgvRQ
        }
        oLO.GridLayout()
        Dim v = dgvRQ
        v.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        v.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
        v.OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
        v.OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default

        v.OptionsSelection.MultiSelect = True
        v.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect

        v.OptionsCustomization.AllowSort = False

        ' These later assignments replace the True values set above, so the requirement grid ends
        ' up allowing neither added nor deleted rows.
        v.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        v.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
    End Sub
    Private Sub GridMP()
        Dim oLO As New JS_GridLayout With {
            .GridID = MenuAllow.MenuID & "P",
            .GridView = dgvMP
        }
        oLO.GridLayout()
        With dgvMP
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default

            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect

            .OptionsCustomization.AllowSort = False
        End With

        ' TryCast yields Nothing when a column's editor is not a JS_ComboX; each list loads only
        ' unlocked entries, and the item list also filters on iItem.
        Dim oCbo = TryCast(dgvMP.Columns("ItemID").ColumnEdit, JS_ComboX)
        Dim oL1 As New CL.CL_cmbItemList With {
            .ComboX = oCbo,
            .Where = " WHERE (IsLocked=0) AND (iItem  IN (2,7,8,9))"
        }
        oL1.DataLoad()

        Dim oCbo1 = TryCast(dgvMP.Columns("ColorID").ColumnEdit, JS_ComboX)
        Dim oL2 As New CL.CL_cmbItemColor With {
            .ComboX = oCbo1,
            .Where = " WHERE (IsLocked=0)"
        }
        oL2.DataLoad()

        Dim oCbo2 = TryCast(dgvMP.Columns("SizeID").ColumnEdit, JS_ComboX)
        Dim oL3 As New CL.CL_cmbItemSize With {
            .ComboX = oCbo2,
            .Where = " WHERE (IsLocked=0)"
        }
        oL3.DataLoad()

        Dim oCbo3 = TryCast(dgvMP.Columns("VerID").ColumnEdit, JS_ComboX)
        Dim oL4 As New CL.CL_cmbPMVer With {
            .ComboX = oCbo3,
            .Where = " WHERE (IsLocked=0)"
        }
        oL4.DataLoad()
    End Sub
    Public Sub ItemRQLoad()
        MasterP.ItemRQLoad()
        dgcRQ.DataSource = MasterP.ItemRQ
        dgvRQ.BestFitColumns()
    End Sub
    ''' <summary>
    ''' In update mode with recalculation it rebuilds ItemMP and seeds each row from QtyBAUM1; in
    ''' update mode without it, it reloads the stored lines; in any other mode it rebuilds and seeds
    ''' from QtyRQUM1. The grid is rebound after every branch.
    ''' </summary>
    Public Sub ItemMPLoad(_IsReCalc As Boolean)
        If iStatus = MasterSts.fUpdate Then
            If _IsReCalc Then
                MasterP.iSave = iStatus
                MasterP.ItemMPCalc()
                For Each R As DataRow In MasterP.ItemMP.Rows
                    CalcP.CalcRQ(R, "QtyBAUM1")
                Next

            Else
                MasterP.ItemMPLoad()
            End If
        Else
            MasterP.ItemMPCalc()
            For Each R As DataRow In MasterP.ItemMP.Rows
                CalcP.CalcRQ(R, "QtyRQUM1")
            Next
        End If

        dgcMP.DataSource = MasterP.ItemMP
        dgvMP.BestFitColumns()
    End Sub
#End Region

    ''' <summary>
    ''' Returns False on an empty plan or when any line fails a date rule; failing cells get column
    ''' errors, and the DevDate2 column is shown so the user can see them.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        If dgvMP.RowCount <= 0 Then
            JS_ShowAlert(Me, "Không có gì để lưu cả.", "Thông báo . . .")
            Return False
        End If
        dgvMP.ErrorReset()
        MasterP.ItemMP.AcceptChanges()
        For Each R As DataRow In MasterP.ItemMP.Rows
            ' A negative day difference means DevDate2 falls before MasterDate; one day earlier
            ' gives -1 and flags the cell, the same day gives 0 and passes.
            If DateDiff(DateInterval.Day, MasterDate, CDate(R("DevDate2"))) < 0 Then
                R.SetColumnError("DevDate2", "Thời hạn triển khai phải >= Ngày lập kế hoạch.")
                dgvMP.Columns("DevDate2").Visible = True
            End If
            ' Only lines whose SODRowID is not the empty string are also checked against
            ' DevDateSO, and DevDate2 may not be later than that date.
            If Not R("SODRowID").Equals("") Then
                If DateDiff(DateInterval.Day, CDate(R("DevDate2")), CDate(R("DevDateSO"))) < 0 Then
                    R.SetColumnError("DevDate2", "Thời hạn triển khai phải <= Thời hạn giao hàng.")
                    dgvMP.Columns("DevDate2").Visible = True
                End If
            End If
            If R.HasErrors Then
                R.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End If
        Next
        ' A single flagged row makes the table report errors and blocks the save.
        If MasterP.ItemMP.HasErrors Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Grids are configured before any data is bound. In update mode both tables load without
    ''' recalculation, and the requirement and balance buttons are disabled.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ShowFull()
        CanClose = True

        GridRQ()
        GridMP()
        txtRemark1.Text = MasterP.Remark1
        txtRemark2.Text = MasterP.Remark2

        If iStatus = MasterSts.fUpdate Then
            Call ItemRQLoad()
            Call ItemMPLoad(False)
            btnRQ.Enabled = False
            btnIV.Enabled = False
        End If
    End Sub

    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        txtRemark1.Focus()
    End Sub

    Private Sub btnRQ_Click(sender As Object, e As EventArgs) Handles btnRQ.Click
        Call ItemRQLoad()
    End Sub
    ''' <summary>
    ''' Requirements must be calculated first, because the plan is derived from them.
    ''' </summary>
    Private Sub btnMP_Click(sender As Object, e As EventArgs) Handles btnMP.Click
        If dgvRQ.RowCount <= 0 Then
            JS_ShowAlert(Me, "Anh/Chị phải tính Số lượng nhu cầu trước.", "Thông báo . . .")
            Exit Sub
        End If
        Call ItemMPLoad(True)
    End Sub

    ''' <summary>
    ''' The plan must be saved before CalcIVB runs; if the save fails, no allocation happens.
    ''' </summary>
    Private Sub btnIV_Click(sender As Object, e As EventArgs) Handles btnIV.Click
        If dgvMP.RowCount <= 0 Then
            JS_ShowAlert(Me, "Anh/Chị phải tính hoạch định Số lượng cần Mua/SX/GC trước.", "Thông báo . . .")
            Exit Sub
        End If

        MasterP.SessionID = JS_NewID()
        If MasterP.ItemMPSave() = False Then Exit Sub

        Dim th = MasterP.CalcIVB()
        For Each R As DataRow In th.Rows
            AlloIVB(R)
        Next
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Validation, then lines, then master; if either save returns False the dialog stays open.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If BefSave() = False Then Exit Sub

        ' Every save gets a new session identifier.
        MasterP.SessionID = JS_NewID()
        MasterP.Remark1 = txtRemark1.Text
        MasterP.Remark2 = txtRemark2.Text

        If MasterP.ItemMPSave = False Then Exit Sub
        If MasterP.ItemPSave = False Then Exit Sub

        DialogResult = DialogResult.OK
    End Sub

    Private Sub dgvMP_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles dgvMP.CellValueChanged
        ' Edits are ignored while iStatus is below fAddnew.
        If iStatus < MasterSts.fAddnew Then Exit Sub
        Dim R As DataRow = dgvMP.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            ' Copies the item's units, decimals, color and size flags and factor from the combo's
            ' source row; an unknown key or a missing editor leaves the row unchanged.
            Case "ItemID"
                Dim oCbo = TryCast(dgvMP.Columns(e.Column.Name).ColumnEdit, JS_ComboX)
                If oCbo Is Nothing Then Exit Sub
                Dim ItemID As String = dgvMP.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim oRow = oCbo.GetDataSourceRowByKeyValue(ItemID)
                If oRow Is Nothing Then Exit Sub
                With R
                    .Item("ItemName1") = oRow.Item("ItemName1")
                    .Item("UMID1") = oRow.Item("UMID1")
                    .Item("UMID2") = oRow.Item("UMID2")
                    .Item("iDecUM1") = oRow.Item("iDecUM1")
                    .Item("iDecUM2") = oRow.Item("iDecUM2")
                    .Item("IsColor") = oRow.Item("IsColor")
                    .Item("IsSize") = oRow.Item("IsSize")
                    .Item("Factor1") = oRow.Item("Factor1")
                End With
            Case "QtyRQUM1", "QtyRQUM2", "QtyBAUM1", "QtyBAUM2", "QtyPRUM1", "QtyPRUM2", "QtyMRUM1", "QtyMRUM2", "QtyORUM1", "QtyORUM2"
                ' Any error jumps to L0. The normal path also falls through to L0, so the flag is
                ' always cleared, and an alert appears only when an error occurred.
                On Error GoTo L0
                ' Prevents a nested calculation while one is already running.
                If CalcP.IsCalculating Then Exit Sub
                CalcP.IsCalculating = True
                CalcP.CalcRQ(R, e.Column.Name)
                dgvMP.UpdateSummary()
L0:
                CalcP.IsCalculating = False
                If Err.Number <> 0 Then JS_ShowAlert(Me, Err.Description, "Thông báo . . .")
        End Select
    End Sub

    Private Sub dgvMP_RowCopied(sender As Object, e As EventArgs) Handles dgvMP.RowCopied
        ' Clears RowID on the copy so it does not carry the source line's identifier.
        Dim R As DataRow = TryCast(sender, DataRow)
        R("RowID") = ""
    End Sub

    Private Sub dgvMP_ShowingEditor(sender As Object, e As CancelEventArgs) Handles dgvMP.ShowingEditor
        ' While iTree is at or below fCaculator, the item, color and size cells cannot be edited.
        If MasterP.iTree > MasterSts.fCaculator Then Exit Sub

        Select Case dgvMP.FocusedColumn.Name
            Case "ItemID", "ColorID", "SizeID"
                e.Cancel = True
        End Select
    End Sub

    ''' <summary>
    ''' Allocates a balance row's QtyBAUM1 over plan lines with the same item, color and size, in
    ''' table order, giving each at most its QtyRQUM1. Example: balance 10 over lines requiring 4, 3
    ''' and 8 gives 4, 3 and 3, and any later line is skipped once DMin reaches 0. A balance larger
    ''' than the total requirement leaves the rest unallocated.
    ''' </summary>
    Private Sub AlloIVB(_Row As DataRow)
        Dim mItemID As String = _Row("ItemID")
        Dim mColorID As String = _Row("ColorID")
        Dim mSizeID As String = _Row("SizeID")
        Dim mQtyBAUM1 As Decimal = _Row("QtyBAUM1")
        ' A zero or negative balance allocates nothing.
        If mQtyBAUM1 <= 0 Then Exit Sub

        ' Null colors and sizes on plan lines compare as "ZZZ" against the balance row's values.
        Dim th = From row In MasterP.ItemMP
                 Let RowID = row.Field(Of String)("RowID")
                 Let ItemID = row.Field(Of String)("ItemID")
                 Let ColorID = row.Field(Of String)("ColorID")
                 Let SizeID = row.Field(Of String)("SizeID")
                 Let QtyRQUM1 = row.Field(Of Decimal)("QtyRQUM1")
                 Where ItemID.Equals(mItemID) _
                    AndAlso JS_IsNull(ColorID, "ZZZ").Equals(mColorID) _
                    AndAlso JS_IsNull(SizeID, "ZZZ").Equals(mSizeID)
                 Select RowID, QtyRQUM1
        If th.Count < 1 Then Exit Sub
        Dim mRowID As String = ""
        Dim mQtyRQUM1, DMin, Number As Decimal
        DMin = 0D
        Number = 0D
        mQtyRQUM1 = 0D
        For i As Integer = 0 To th.Count - 1
            mRowID = th(i).RowID
            mQtyRQUM1 = th(i).QtyRQUM1

            ' DMin is the balance still unallocated, capped below by this line's requirement.
            DMin = mQtyBAUM1 - Number
            If DMin <= 0 Then Exit Sub
            If DMin > mQtyRQUM1 Then DMin = mQtyRQUM1
            AlloSet(mRowID, DMin)

            Number += DMin
        Next
    End Sub
    ''' <summary>
    ''' Sets QtyBAUM1 on the first line with the given RowID and recalculates it; any other line
    ''' with the same RowID is left unchanged.
    ''' </summary>
    Private Sub AlloSet(_RowID As String, _QtyBAUM1 As Decimal)
        For Each R As DataRow In MasterP.ItemMP.Rows
            If R("RowID").Equals(_RowID) Then
                R("QtyBAUM1") = _QtyBAUM1
                CalcP.CalcRQ(R, "QtyBAUM1")
                Exit Sub
            End If
        Next
    End Sub
End Class
