Option Compare Text
Imports System.Windows.Forms

''' <summary>
''' GridView and DataList must be set before Load. Print deletes checked rows, Grid deletes
''' unchecked rows.
''' </summary>
Public Class AP_GridRowDel

#Region "Variables"
    ''' <summary>
    ''' Late-bound: the object must expose DeliLocked and Columns.
    ''' </summary>
    Public Property GridView As Object
    Public Property DataList As Object
#End Region
#Region "Functions"
    Private Sub GridCreated()
        dgcList.Dock = DockStyle.Fill
        If GridView Is Nothing Then Exit Sub
        With dgvList

            .DeliLocked = CByte(GridView.DeliLocked)
            .OptionsNavigation.EnterMoveNextColumn = True
            .OptionsNavigation.UseTabKey = True

            .OptionsBehavior.AutoPopulateColumns = False
            .OptionsView.ColumnAutoWidth = False
            .OptionsBehavior.Editable = True
            .OptionsView.ShowFooter = True
            .OptionsView.ShowGroupPanel = False
            .OptionsView.ShowAutoFilterRow = True

            .HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Auto
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
            .OptionsSelection.CheckBoxSelectorColumnWidth = 40
        End With
        For Each GrCol As DevExpress.XtraGrid.Columns.GridColumn In GridView.Columns
            Dim GrColNew As New DevExpress.XtraGrid.Columns.GridColumn
            With GrColNew
                .Name = GrCol.Name
                .Caption = GrCol.Caption
                .FieldName = GrCol.FieldName
                .Width = CInt(GrCol.Width)
                .UnboundType = GrCol.UnboundType
                .ToolTip = GrCol.ToolTip
                .Visible = GrCol.Visible
                ' Copied columns are read-only, so the checkbox selector is the only editable
                ' part.
                .OptionsColumn.AllowEdit = False

                .Fixed = GrCol.Fixed

                .DisplayFormat.FormatType = GrCol.DisplayFormat.FormatType
                .DisplayFormat.FormatString = GrCol.DisplayFormat.FormatString

            End With
            dgvList.Columns.Add(GrColNew)
        Next

        ' Bound after the columns exist; with auto-populate off, only copied columns show.
        dgcList.DataSource = DataList
    End Sub
#End Region

#Region "Events"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GridCreated()

    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        ' An empty grid does nothing and leaves the dialog open.
        If dgvList.RowCount <= 0 Then Exit Sub
        On Error GoTo ErrHand
        Dim IsFlag As Boolean = False
        With dgvList
            ' Clears row errors left by an earlier refused attempt.
            .ErrorReset()
            Dim dr As DataRow = .GetDataRow(0) ' gan min ngan loi khi grid 0 dong
            ' Lock checks run only when the table has iLocked; a null counts as 0. With DeliLocked
            ' 1, iLocked 2 is refused and iLocked 1 is deleted.
            If dr.Table.Columns.Contains("iLocked") Then
                For i As Integer = 0 To .RowCount - 1
                    If .IsRowSelected(i) Then
                        Dim drx As DataRow = .GetDataRow(i)
                        If JS_IsNull(drx("iLocked"), 0) > GridView.DeliLocked Then
                            drx.RowError = "Dòng này bị khóa: Cấm xóa"
                            IsFlag = True
                        End If
                    End If
                Next
            End If

            ' One locked row cancels the whole deletion and keeps the dialog open with the rows
            ' marked.
            If IsFlag = True Then Exit Sub

            .DeleteSelectedRows()
        End With
' Any runtime error jumps here too, so the dialog still returns OK.
ErrHand:
        DialogResult = DialogResult.OK
    End Sub

    Private Sub JS_PrintBar1_ClickGrid(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickGrid
        If dgvList.RowCount <= 0 Then Exit Sub
        On Error GoTo ErrHand
        Dim IsFlag As Boolean = False
        With dgvList
            .ErrorReset()
            Dim dr As DataRow = .GetDataRow(0) ' gan min ngan loi khi grid 0 dong
            If dr.Table.Columns.Contains("iLocked") Then
                For i As Integer = 0 To .RowCount - 1
                    If .IsRowSelected(i) = False Then
                        Dim drx As DataRow = .GetDataRow(i)
                        If JS_IsNull(drx("iLocked"), 0) > GridView.DeliLocked Then
                            drx.RowError = "Dòng này bị khóa: Cấm xóa"
                            IsFlag = True
                        End If
                    End If
                Next
            End If
            If IsFlag = True Then Exit Sub

' Each deletion shifts the later row handles, so the scan restarts from row 0 until only checked
' rows remain.
L0:
            For i As Integer = 0 To .RowCount - 1
                If .IsRowSelected(i) = False Then
                    .DeleteRow(i)
                    GoTo L0
                End If
            Next


        End With
ErrHand:
        DialogResult = DialogResult.OK
    End Sub

#End Region

End Class
