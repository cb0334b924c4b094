' Shows the rows returned by the AD_spDBA_Carry stored procedure for a date range, and opens a
' row's entry when it is double-clicked. On load, both dates are set to today, the grid layout is
' applied and the first query runs. The OK button in the option popup runs the query again with
' the chosen dates, then closes the popup.
Imports Welvotro.Libs
Imports Welvotro.AP
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Windows.Forms

Public Class AD_ucCarry

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When JS_DesignMode is set, the control skips all setup and queries.
        If JS_Common.JS_DesignMode Then Return

        flpOption.ParentForm = Me.ParentForm
        cldDate1.DateTime = Today
        cldDate2.DateTime = Today

        IniGrid()
        DataLoad()
    End Sub

    Private Sub IniGrid()
        dgcList.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = "DBA2"
            .GridView = Me.dgvList
            .Layout()
        End With
    End Sub

    Private Sub DataLoad()
        Dim tbl As New DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spDBA_Carry"
            .SqlParaClear()
            .SqlParaAdd("@Date1", cldDate1.DateTime)
            .SqlParaAdd("@Date2", cldDate2.DateTime)
            tbl = .ReturnDataTable
            dgcList.DataSource = tbl
        End With
    End Sub

    Public Sub ShowOption()
        ' Outer-click closing is turned off only while the popup is toggled, then turned back on.
        flpOption.Options.CloseOnOuterClick = False
        If flpOption.IsPopupOpen Then
            flpOption.HidePopup()
        Else
            flpOption.ShowPopup()
        End If
        flpOption.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Call DataLoad()
        flpOption.HidePopup()
    End Sub

    Private Sub cldDate2_DateTimeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cldDate2.DateTimeChanged
        ' For example, if the start date is the 10th and the end date is set to the 8th, DateDiff
        ' gives -2 and the start date is moved to the 8th.
        If DateDiff(DateInterval.Day, cldDate1.DateTime, cldDate2.DateTime) < 0 Then
            cldDate1.DateTime = cldDate2.DateTime
        End If
    End Sub

    Private Sub dgvList_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' Only double-clicks on data rows act, since group rows have negative row handles.
        If e.Clicks <= 1 Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        Dim menu As New JS_MenuAllow
        With menu
            ' TransID selects the menu, and DocumentID selects the entry that AP_Menu.MenuMdi
            ' opens.
            .MenuID = dgvList.GetRowCellValue(e.RowHandle, "TransID")
            .EntryID = dgvList.GetRowCellValue(e.RowHandle, "DocumentID")
        End With
        AP_Menu.MenuMdi(menu)
    End Sub

End Class
