' Shows the packages for one object in a grid and, on print, saves the checked packages as a
' selection list for the current session and menu. Loading applies the grid layout first, then
' binds the stored procedure result for ObjectID.
Imports DevExpress.XtraGrid.Columns
Imports Welvotro.AP
Imports Welvotro.Libs

Public Class YS_frmPackingItem
    Private _ObjectID As String
    Private _SessionID As String
    '------------------------------------------
    Private Sub IniGrid()
        dgcList.Dock = DockStyle.Fill
        Dim dgl As New Libs.JS_GridLayout
        With dgl
            .GridID = "YSP"
            .GridView = dgvList
            .Layout()
        End With
        dgl = Nothing
        dgvList.IsCustomSelection = True
    End Sub

    Private Sub DataLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spPackage_Get"
            .SqlParaClear()
            ' ObjectID must be set before the form loads, because DataLoad runs from Me_Load.
            .SqlParaAdd("@ObjectID", ObjectID)
            Dim dtb As DataTable = .ReturnDataTable
            dgcList.DataSource = dtb
        End With
    End Sub
    Public Property ObjectID() As String
        Get
            Return _ObjectID
        End Get
        Set(ByVal value As String)
            _ObjectID = value
        End Set
    End Property

    Public Property SessionID() As String
        Get
            Return _SessionID
        End Get
        Set(ByVal value As String)
            _SessionID = value
        End Set
    End Property

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        IniGrid()
        ' The layout is applied before the data is bound.
        DataLoad()
    End Sub


    Private Sub JS_PrintBar1_ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPrint
        Dim o As New CZ_clsSelectedList
        With o
            .SessionID = SessionID
            .MenuID = MenuAllow.MenuID
            ' DataDel runs after SessionID and MenuID are set, before any row is added.
            .DataDel()
            ' With no checked rows nothing is added, but DataSave still runs.
            For Each dr As DataRow In dgvList.CheckSelection.SelectedRows
                ' PackID feeds both MRowID and EntryID.
                .MRowID = dr("PackID")
                .EntryID = dr("PackID")
                .DataAdd()
            Next
            ' The form closes with OK only when DataSave returns True; otherwise it stays open.
            If .DataSave Then DialogResult = Windows.Forms.DialogResult.OK
        End With
    End Sub
End Class
