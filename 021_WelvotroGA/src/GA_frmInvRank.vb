' Lets the user load a ranked list for a chosen period and option, number the checked rows, and
' save the ranks through stored procedures. Loading fills DataList, which DataBind exposes to both
' the grid and the action bar, so all three share one table. Saving runs in a fixed order: BefSave
' numbers the checked rows and rejects duplicate ranks, DataSave sends the rows, and a successful
' save reloads the list. Save is enabled only when a load returns at least one row.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common

Partial Public Class GA_frmInvRank
    Public Property DataList As New DataTable
    Public Property DataBind As New BindingSource

    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill

        Dim oLayout As New JS_GridLayout
        With oLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
        oLayout = Nothing


        dgvList.OptionsSelection.MultiSelect = True
        ' Checkbox row selection is what BefSave reads through GetSelectedRows, so only checked
        ' rows get new ranks.
        dgvList.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect

    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Grid()
        AP_PeriodDate1.DataLoad()

        iStatus = 1

        With JS_ActionBar1
            .AddEnable = True
            .SaveEnable = False
            .CloseEnable = True
        End With

    End Sub
    Public Sub DataLoad()
        Dim Period1 As String = AP_PeriodDate1.PeriodID1
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_spInvRank_Load"
            .SqlParaClear()
            .SqlParaAdd("@iInv", opt.EditValue)
            .SqlParaAdd("@PeriodID", Period1)
            DataList = .ReturnDataTable
        End With

        DataBind.DataSource = DataList

        dgcList.DataSource = DataBind
        JS_ActionBar1.DataSource = DataBind
        JS_ActionBar1.SaveEnable = IIf(DataList.Rows.Count > 0, True, False)

    End Sub

    Public Function DataSave() As Boolean
        For iRow As Integer = 0 To DataList.Rows.Count - 1
            If DataList.Rows(iRow).RowState = DataRowState.Deleted Then Continue For
            ' BefSave's AcceptChanges has left every row Unchanged, so marking them Added makes
            ' TableSave send each remaining row to the save procedure, not only edited ones.
            If DataList.Rows(iRow).RowState = DataRowState.Unchanged Then DataList.Rows(iRow).SetAdded()
            DataList.Rows(iRow).EndEdit()
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_spInvRank_Save"
            .SqlParaClear()
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 15, "RowID")
            .SqlParaAdd("@TransID", SqlDbType.VarChar, 5, "TransID")
            .SqlParaAdd("@InvRank", SqlDbType.Int, 8, "InvRank")
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .TableSave(DataList)
        End With
    End Function

    Private Function BefSave()
        ' Filtering is switched off so the Max summary covers every row, not just the visible
        ' ones.
        dgvList.ActiveFilterEnabled = False
        dgvList.Columns("InvRank").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Max
        Dim dblMaxValue As Integer = dgvList.Columns("InvRank").SummaryItem.SummaryValue
        Dim oRow As DataRow

        For i As Integer = 0 To dgvList.GetSelectedRows.Count - 1
            oRow = dgvList.GetDataRow(dgvList.GetSelectedRows(i))
            ' Only checked rows with a rank of zero or less are numbered, continuing past the
            ' current maximum: with a maximum of 5 and two such rows, they become 6 and 7.
            If oRow("InvRank") <= 0 Then
                dblMaxValue += 1
                oRow("InvRank") = dblMaxValue
            End If
        Next
        DataList.AcceptChanges()

        ' Rows ranked zero or less are left out, so only positive ranks are compared; if two rows
        ' both hold 3, the message names 3 and the save stops.
        Dim aCounts = From row In DataList
                      Let InvRank = row.Field(Of Integer)("InvRank")
                      Where InvRank > 0
                      Group By InvRank Into Grouped = Group
                      Select InvRank, iCount = Grouped.Count() 'Đếm số lượng số có xuất hiện nhiều hơn 1
        For k As Integer = 0 To aCounts.Count - 1
            If aCounts(k).iCount > 1 Then
                JS_ActionBar1.MsgSet = "Số thứ tự: " & aCounts(k).InvRank.ToString & " bị trùng."
                JS_ActionBar1.SaveEnable = True
                Return False
            End If
        Next

        Return True

    End Function


    Private Sub JS_ActionBar1_ClickAdd(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        DataLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub

        If DataSave() Then
            DataLoad()
            JS_ActionBar1.MsgSet = "Đã lưu thay đổi."
        End If
    End Sub

End Class
