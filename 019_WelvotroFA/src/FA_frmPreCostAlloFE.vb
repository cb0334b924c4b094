Option Compare Text

Imports Welvotro.Libs

''' <summary>
''' Picks the prepaid costs of a branch that still have an amount to allocate up to Date2 (FA_spPreCostAllo_Get),
''' and saves the ticked ones as allocation lines under SessionID (FA_spPreCostAtmp_Save), from where
''' FA_frmPreCostAllo loads them with DetailLoad(True).
''' </summary>
Public Class FA_frmPreCostAlloFE
    Public Property BranchID As String = ""
    Public Property Date2 As Date = JS_Common.JS_CurrentDate
    Public Property iData As String = ""
    Public ReadOnly Property SessionID As String
        Get
            Return List.SessionID
        End Get
    End Property

    Private Property List As New FA_clsPreCostAllo With {.SessionID = JS_Funs.JS_NewID()}
    Private Property ListData As New DataTable

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With New JS_GridLayout
            .GridID = "FEG"
            .GridView = dgvList
            .GridLayout()
        End With
        ' The ticked rows are the ones taken.
        dgvList.OptionsBehavior.ReadOnly = True
        dgvList.OptionsSelection.MultiSelect = True
        dgvList.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
        dgvList.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FA_spPreCostAllo_Get"
            .SqlParaClear()
            .SqlParaAdd("@BranchID", BranchID)
            .SqlParaAdd("@Date2", Date2)
            .SqlParaAdd("@iData", Val(iData))
            ListData = .ReturnDataTable
        End With
        dgcList.DataSource = ListData
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If dgvList.GetSelectedRows.Count <= 0 Then
            JS_Funs.JS_MsgBox("Anh/Chị phải chọn ít nhất 1 dòng.")
            Exit Sub
        End If

        List.DetailData = ListData.Clone
        For Each i As Integer In dgvList.GetSelectedRows
            List.DetailData.ImportRow(dgvList.GetDataRow(i))
        Next
        If List.DetailSave() Then DialogResult = DialogResult.OK
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        DialogResult = DialogResult.Cancel
    End Sub
End Class
