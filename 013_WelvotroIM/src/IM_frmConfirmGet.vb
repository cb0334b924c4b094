' Loads item rows into a banded grid with a checkbox selection column and lets the user pick rows
' to send back to the caller. On load, the grid is laid out and then filled. The print bar's pivot
' button is the confirm action: it checks the selection, saves it under the session ID as a
' selected list and as an item list with quantities, then closes with OK. The grid button reloads
' the rows.
Imports Welvotro.Libs
Imports Welvotro.SS
Imports DevExpress.Data
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraTab
Imports DevExpress.XtraCharts
Imports Welvotro.FR
Imports Welvotro.AP
Imports DevExpress.XtraGrid.Views.Grid
Public Class IM_frmConfirmGet

    Public Property List As New IM_clsConfirmGet

    Private Sub Grid()
        Me.dgcItem.Dock = DockStyle.Fill

        Dim mBand As New JS_BandLayout
        With mBand
            .GridID = "IVLD"
            .BandGrid = dgbItem
            .Layout()
        End With

        With dgbItem
            .IsCustomSelection = True
            ' Puts the selection checkbox column in the first visible position after the band
            ' layout has been applied.
            .Bands(0).Columns("ColumnSelection").ColVIndex = 0
        End With


    End Sub

    Private Function ListSaved() As Boolean
        Dim mList As New CZ_clsSelectedList
        With mList
            .SessionID = Me.MenuAllow.ParaFR.SessionID
            .DataDel()


            For Each mRow As DataRow In Me.dgbItem.CheckSelection.SelectedRows
                ' Each checked row's mRowID is added under the session ID. DataSave's result
                ' decides whether Selected goes on.
                .MRowID = mRow("mRowID")
                .DataAdd()
            Next

            Return .DataSave
        End With
    End Function

    Private Function ItemSaved() As Boolean
        Dim mList As New CZ_clsItemList
        With mList
            .SessionID = Me.MenuAllow.ParaFR.SessionID
            .DataDel()

            Dim mNewRow As DataRow
            For Each mRow As DataRow In Me.dgbItem.CheckSelection.SelectedRows
                mNewRow = .DataAdd
                With mNewRow
                    .Item("dRowID") = mRow("dRowID")
                    .Item("QtyUM1") = mRow("QtyUM1")
                    .Item("QtyUM2") = mRow("QtyUM2")
                    .Item("QtyUM3") = mRow("QtyUM3")
                End With
                ' EntryID is overwritten for every selected row, so after the loop it holds the
                ' DocumentID of the last row in the selection order.
                Me.MenuAllow.EntryID = mRow("DocumentID")

            Next
            Return .DataSave

        End With
    End Function

    Private Function BefSave() As Boolean
        Me.JS_PrintBar1.Msg = ""

        ' An empty selection shows a message on the print bar and stops before anything is saved.
        If dgbItem.CheckSelection.SelectedCount <= 0 Then
            JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
            Return False
        End If


        Return True
    End Function

    Private Sub ItemLoad()
        Me.List.Item_Get()
        Me.dgcItem.DataSource = Me.List.ItemData


        With Me.JS_PrintBar1
            ' The grid button is disabled and the pivot button enabled, because the pivot button
            ' confirms the selection on this form.
            .GridEnable = False
            .PivotEnable = True
        End With
    End Sub

    Private Sub Selected()
        ' Each step stops the chain on False, so OK is set only when the check and both saves
        ' succeed. A failed item save still leaves the list save done.
        If Not BefSave() Then Exit Sub
        If Not ListSaved() Then Exit Sub
        If Not ItemSaved() Then Exit Sub

        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ShowFull()
        Grid()
        Me.ItemLoad()
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPivot
        Selected()

    End Sub


    Private Sub JS_PrintBar1_ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickGrid
        ItemLoad()
    End Sub

End Class
