' A picker dialog that loads debt records into a grid and returns the one the user picks. On load
' it lays out the grid, seeds the find bar with a default period filter and runs a search. Each
' find click reloads the list from the bar's where clause. Picking a row stores the list's current
' row in SelectedRow and sets DialogResult to OK, so callers read SelectedRow after ShowDialog
' returns OK.
Imports Welvotro.Libs
Public Class AP_frmDebtGet

    Public Sub New()
        InitializeComponent()
    End Sub
#Region " Property của form "

    Private _SelectedRow As DataRow
    Public Property SelectedRow As DataRow
        Get
            Return _SelectedRow
        End Get
        Set(ByVal value As DataRow)
            _SelectedRow = value
        End Set
    End Property
    ''' <summary>
    ''' Created once with the form and reused by every search.
    ''' </summary>
    Private _List As New DM.DM_clsDebtList
    Private Property List() As DM.DM_clsDebtList
        Get
            Return _List
        End Get
        Set(ByVal value As DM.DM_clsDebtList)
            _List = value
        End Set
    End Property
#End Region

#Region " Các thủ tục chung của form "

    Private Sub IniGrid()
        dgcList.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = "DM"
            .GridView = dgvList
            .Layout()
        End With
    End Sub

    Private Sub FindBarLoad()
        Dim FindBar As Libs.JS_Find
        FindBar = New Libs.JS_Find
        With FindBar
            .DataField = "PeriodID"
            .DataFunc = "Like"
            ' Default filter compares PeriodID with JS_PeriodID using Like.
            .DataValue = JS_PeriodID
        End With

        With JS_FindBar1
            .DockPanel = DockPanel1
            .IsLockNoneFind = True
            .Except = "(R.TransID = 'SI')"
            .FindDefaultAdd(FindBar)
            .FindLoad("DM")
            .Find()
        End With
    End Sub

#End Region

#Region " Các thủ tục chính của form "

    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        ' Once results are bound, the filter panel switches to auto-hide.
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub

#End Region

#Region " Sự kiện của form & control "

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        IniGrid()
        FindBarLoad()
    End Sub

    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Find already ran during Load via FindBarLoad and runs again here once the form is
        ' visible.
        JS_FindBar1.Find()
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickGrid
        ' Takes the list's current position row, not a row index from the event.
        Me.SelectedRow = List.ListPosition
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' Only a double-click on a data row selects, because negative row handles are not data
        ' rows.
        If (e.Clicks <> 2) Then Exit Sub
        If (e.RowHandle < 0) Then Exit Sub
        Me.SelectedRow = List.ListPosition
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub


#End Region

End Class
