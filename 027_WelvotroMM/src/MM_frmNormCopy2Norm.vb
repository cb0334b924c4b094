' Shows a source row's item details and lets the user pick other items from the same item group,
' then passes the checked item IDs and the source row to a stored procedure. On load the grid and
' find bar are set up. A search fills the list, and a change of data source turns the Add button
' on or off. Add stores the checked item IDs under the menu's session ID, then runs the procedure
' with that same session ID. The form closes with OK only when both steps succeed.
Imports System.Windows.Forms
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs

Public Class MM_frmNormCopy2Norm
    Inherits Libs.JS_Form

#Region "Properties"
    Private _Row As DataRow
    Public Property Row() As DataRow
        Get
            Return _Row
        End Get
        Set(value As DataRow)
            _Row = value
        End Set
    End Property

    Private _List As New CL.CL_clsItemList
    Private Property List() As CL.CL_clsItemList
        Get
            Return _List
        End Get
        Set(value As CL.CL_clsItemList)
            _List = value
        End Set
    End Property
#End Region

#Region "Private Functions"
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        Dim grid As New Libs.JS_BandLayout
        With grid
            .GridID = "CLI"
            .BandGrid = dgbList
            .Layout()
        End With
        With dgbList
            .IsCustomSelection = True
            .Bands(0).Columns("ColumnSelection").ColVIndex = 0
        End With
    End Sub
    Private Sub FindBarLoad()
        With JS_FindBar1
            .Excel = ""
            .IsLockNoneFind = False
            ' Single quotes in the group ID are doubled so the SQL literal stays valid. With the
            ' next line this makes one bracketed filter: same item group, iItem 7 or 8, not
            ' locked, and level 0.
            .Except = "((ItemGrpID='" & Replace(Row("ItemGrpID").ToString(), "'", "''") & "')"
            .Except = .Except & " AND (iItem IN (7,8)) AND (IsLocked=0) AND (iLevel=0))"
            .FindLoad("CLI")
            .Find()
        End With
    End Sub
    Private Sub DataFind()
        List.ListLoad(JS_FindBar1.Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    ''' <summary>
    ''' The session ID is the only link to the rows that ListSaved stored, so this call must come
    ''' after ListSaved.
    ''' </summary>
    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spNorm_Copy22"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", MenuAllow.ParaFR.SessionID)
            .SqlParaAdd("@MRowID1", Row("MRowID"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .ExecNonQuery
        End With
    End Function

    Private Function ListSaved() As Boolean
        ' Each checked row gets a new MRowID and its ItemID as EntryID. With nothing checked, only
        ' DataDel runs before DataSave.
        Dim CZ As New AP.CZ_clsSelectedList
        With CZ
            .SessionID = MenuAllow.ParaFR.SessionID
            .DataDel()
            For Each dr As DataRow In dgbList.CheckSelection.SelectedRows
                .MRowID = JS_NewID()
                .EntryID = CStr(dr.Item("ItemID"))
                .DataAdd()
            Next
            Return .DataSave
        End With
    End Function
#End Region

#Region "Control Events"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GridList()
        FindBarLoad()
        ' Row must be set before the form loads, because this code and FindBarLoad both read it.
        txtFItemID.Text = Row("FItemID")
        txtItemName1.Text = Row("ItemName1")
        txtFColorID.Text = Row("FColorID")
        txtFSizeID.Text = Row("FSizeID")
        txtUMID1.Text = Row("UMID1")
        txtUMID2.Text = Row("UMID2")
        txtUMID3.Text = Row("UMID3")
        nudFactor1.Value = CDec(Row("Factor1"))
        nudFactor2.Value = CDec(Row("Factor2"))
        nudFactor3.Value = CDec(Row("Factor3"))
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind()
    End Sub
    Private Sub dgbList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgbList.DataSourceChanged
        ' iStatus is 1 when the list has rows and 0 otherwise. With zero rows, Add stays disabled
        ' and the dock panel is left as it was.
        iStatus = CByte(IIf(List.ListBind.Count > 0, 1, 0))
        JS_ActionBar1.AddEnable = (iStatus = 1)
        dgbList.BestFitColumns()
        If iStatus <> 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    Private Sub JS_ActionBar1_ClickAdd(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' If either step returns False, the form stays open and DialogResult is not set.
        If Not ListSaved() Then Exit Sub
        If Not RunSP() Then Exit Sub
        DialogResult = DialogResult.OK
    End Sub
#End Region
End Class
