' Searches by the number typed in txtInvNo through the stored procedure GA_spInvSearch, run on the
' shared JS_Common.JS_SVR connection, and shows the returned table in the grid. Clicking OK runs
' the search and binds the result, or clears the grid if the query fails. Double-clicking a data
' row passes that row's TransID and DocumentID to AP_Menu.MenuMdi.
Imports System.Data
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports Welvotro.Libs

Public Class GA_frmInvSearch
    Inherits JS_Form


#Region "Declare"

    Private Property DataList As New DataTable

#End Region


#Region "Form"

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        GridView()

        ' A zero width keeps txtMRowID on the form but out of sight.
        txtMRowID.Width = 0
        txtInvNo.Focus()

    End Sub

    Private Sub GridView()

        dgcList.Dock = DockStyle.Fill
        Dim GL As New JS_GridLayout
        With GL
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With


    End Sub


    ' Load Data
    Private Function RunSP() As Boolean
        Dim bReturn As Boolean = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "GA_spInvSearch"
                .SqlParaClear()
                .SqlParaAdd("@InvNo", txtInvNo.Text)
                If DataList Is Nothing Then DataList = New DataTable
                DataList = .ReturnDataTable()
            End With

            ' Any exception skips this line and returns False, after showing the error.
            If DataList IsNot Nothing Then bReturn = True
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return bReturn
    End Function
#End Region

#Region "Events"

    Private Sub dgvList_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' Only double or further clicks count, and a negative RowHandle, such as a group row, is
        ' skipped because it has no TransID or DocumentID to read.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            Dim MN As New JS_MenuAllow
            With MN
                .MenuID = CStr(dgvList.GetRowCellValue(e.RowHandle, "TransID"))
                .EntryID = CStr(dgvList.GetRowCellValue(e.RowHandle, "DocumentID"))
            End With

            Welvotro.AP.AP_Menu.MenuMdi(MN)
        End If
    End Sub


    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If RunSP() Then
            dgcList.DataSource = DataList
            ' When the layout groups rows, this shows every result row without manual expanding.
            dgvList.ExpandAllGroups()
        Else
            ' Clearing the binding keeps an earlier search's rows from showing after a failed one.
            dgcList.DataSource = Nothing
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

#End Region
End Class
