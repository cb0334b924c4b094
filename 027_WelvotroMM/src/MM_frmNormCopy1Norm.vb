' Dialog for picking one norm record: the caller sets ItemGrpID, and on confirmation reads the
' chosen MRowID from MNMRowID. Load lays out the grid, seeds the find bar with filters iApp >= 3
' and ItemGrpID Like the given value, then calls Find. FindClick sends the bar's Where text to
' MM_spNorm_Find and shows the result through ListBind. A hidden text box bound to ListBind
' carries the current row's MRowID, which SelectedClick copies out.
Imports System.Windows.Forms.BindingSource
Public Class MM_frmNormCopy1Norm
#Region "Class_Properties"
    Public Property MNMRowID As String
    ''' <summary>
    ''' Must be set before the form loads, because FindBarLoad reads it as a default filter value.
    ''' </summary>
    Public Property ItemGrpID As String
    Private Property ListData As New DataTable
    Private Property ListBind As New BindingSource
#End Region
#Region "Private Invoke"
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        Dim _Grid As New Libs.JS_GridLayout
        With _Grid
            .GridID = Me.MenuAllow.MenuID
            .GridView = Me.dgvList
            .GridLayout()
        End With

        With dgvList
            .OptionsSelection.MultiSelect = False
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.False
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect
        End With
    End Sub

    Private Sub FindBarLoad()
        Dim _find As New Libs.JS_Find
        With _find
            .DataField = "iApp"
            .DataFunc = ">="
            .DataValue = 3
        End With
        Dim _find1 As New Libs.JS_Find
        With _find1
            .DataField = "ItemGrpID"
            .DataFunc = "Like"
            .DataValue = Me.ItemGrpID
        End With
        With Me.JS_FindBar1
            .FindDefaultAdd(_find)
            .FindDefaultAdd(_find1)
            .Except = "(N.MRowID IS NOT NULL)"
            .FindLoad(Me.MenuAllow.MenuID)
            .Find()
        End With
    End Sub

    Private Sub DataFind(_Where As String)
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spNorm_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)
            ListData = .ReturnDataTable
        End With
        ' Reusing the same ListBind keeps the txtMRowID binding from DataBind attached after each
        ' new search.
        ListBind.DataSource = ListData
        Me.dgcList.DataSource = ListBind
    End Sub

    Private Sub DataBind()
        ' Text follows the MRowID column of ListBind's current item.
        Me.txtMRowID.DataBindings.Add(New Binding("Text", ListBind, "MRowID", True))
    End Sub
#End Region

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call GridList()
        Call FindBarLoad()
        Call DataBind()

        ' A width of zero hides the text box but keeps its binding live.
        Me.txtMRowID.Width = 0
    End Sub

    Private Sub JS_FindBar1_SelectedClick(sender As Object, e As EventArgs) Handles JS_FindBar1.SelectedClick
        ' Setting DialogResult closes the form when it is shown modally.
        Me.MNMRowID = txtMRowID.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
