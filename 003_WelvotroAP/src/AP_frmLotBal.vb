' Shows the lot balances of one item from an AP_clsLotBal list and lets the user pick a lot. On
' load the form sets up the grid, recalculates the list, runs the find bar and binds the lot
' fields to the list's BindList. Each find reloads the data and filters it to the line's account,
' store, color and size. When the form is modal, Enter or a double-click stores the lot number in
' MenuAllow.EntryID and closes with OK. Callers set List, IsMultiSelect and the filter properties
' before showing the form.
Imports DevExpress.XtraGrid.Views.Grid

Public Class AP_frmLotBal : Inherits Welvotro.Libs.JS_Form
    Dim _List As New AP_clsLotBal
    Dim _IsMultiSelect As Boolean
    Dim _ItemName1 As String
    Dim _UMID1, _UMID2 As String
    Public Property List() As AP_clsLotBal
        Get
            Return _List
        End Get
        Set(ByVal value As AP_clsLotBal)
            _List = value
        End Set
    End Property
    Public Property IsMultiSelect() As Boolean
        Get
            Return _IsMultiSelect
        End Get
        Set(ByVal value As Boolean)
            _IsMultiSelect = value
        End Set
    End Property
    Public Property ItemName1() As String
        Get
            Return _ItemName1
        End Get
        Set(ByVal value As String)
            _ItemName1 = value
        End Set
    End Property
    Public Property UMID1() As String
        Get
            Return _UMID1
        End Get
        Set(ByVal value As String)
            _UMID1 = value
        End Set
    End Property
    Public Property UMID2() As String
        Get
            Return _UMID2
        End Get
        Set(ByVal value As String)
            _UMID2 = value
        End Set
    End Property
    ''' <summary>ItemName1 under the name the MM screens set.</summary>
    Public Property ItemName() As String
        Get
            Return ItemName1
        End Get
        Set(ByVal value As String)
            ItemName1 = value
        End Set
    End Property
    ''' <summary>The MM screens' line: only its lots are listed (a column the lot list lacks, or an empty value, filters nothing).</summary>
    Public Property IvmAcctID As String = ""
    Public Property StoreID As String = ""
    Public Property ColorID As String = ""
    Public Property SizeID As String = ""

    ''' <summary>
    ''' Runs from Load, so IsMultiSelect only takes effect if it is set before the form is shown.
    ''' The saved column layout is kept under grid ID "ILB".
    ''' </summary>
    Private Sub IniGrid()
        Dim Layout As New Welvotro.Libs.JS_GridLayout
        With Layout
            .GridID = "ILB" : .GridView = dgvList : .Layout()
        End With
        dgvList.OptionsSelection.MultiSelect = IsMultiSelect
        dgvList.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
    End Sub
    Private Sub DataBind()
        ' The bindings follow BindList's current item, so txtLotNo always shows the focused row's
        ' lot. Enter and double-click read the lot from txtLotNo.
        txtLotNo.DataBindings.Add("Text", List.BindList, "LotNo", True)
        cldMfdDate.DataBindings.Add("DateTime", List.BindList, "MfdDate", True)
        cldExpDate.DataBindings.Add("DateTime", List.BindList, "ExpDate", True)
    End Sub
    Private Sub DataFind()
        With List
            .DataLoad()
            Dim lFilter As New List(Of String)
            ' Each pair is a column name and its filter value. A pair is skipped when its value is
            ' Nothing or empty, or when ListData has no such column.
            For Each f As String() In {New String() {"IvmAcctID", IvmAcctID}, New String() {"StoreID", StoreID}, New String() {"ColorID", ColorID}, New String() {"SizeID", SizeID}}
                ' Doubling the quote keeps the value literal. For example, StoreID "S'1" becomes
                ' StoreID='S''1'.
                If If(f(1), "") <> "" AndAlso .ListData.Columns.Contains(f(0)) Then lFilter.Add(f(0) & "='" & f(1).Replace("'", "''") & "'")
            Next
            ' With StoreID "A" and ColorID "B" the filter is StoreID='A' AND ColorID='B'. With no
            ' usable pair it is "", which lists every row.
            .BindList.Filter = String.Join(" AND ", lFilter)
        End With
        ' The grid and the action bar share one binding source, so grid focus moves the bound text
        ' boxes too.
        dgcList.DataSource = List.BindList
        JS_ActionBar1.DataSource = List.BindList
    End Sub
    ''' <summary>
    ''' Reads the row that has focus in the grid view.
    ''' </summary>
    Public Function SelectedRow() As DataRow
        Dim iRow As DataRow = dgvList.GetDataRow(dgvList.FocusedRowHandle)
        Return iRow
    End Function

#Region "Form Events"
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Focusing the grid's main view sends Enter keys to dgvList_KeyDown.
        dgcList.Focus()
        dgcList.MainView.Focus()
    End Sub
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        IniGrid()
        ' Balances are recalculated before the first find lists them.
        List.DataCalc()
        With JS_FindBar1
            .FindLoad("CLIL") : .Find()
        End With
        DataBind()
        txtItemID.Text = List.ItemID
        txtItemName1.Text = ItemName1
        txtUMID1.Text = UMID1
        txtUMID2.Text = UMID2
        ' New lots can only be added for items where List.IsLotSeri is set.
        btnAdd.Enabled = List.IsLotSeri
        MenuAllow.IsEdit = True
        iStatus = 1
    End Sub
    Private Sub dgvList_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvList.KeyDown
        ' Only a modal form closes itself. Shown modeless, Enter does nothing here.
        If e.KeyCode = Keys.Enter AndAlso Modal Then
            MenuAllow.EntryID = txtLotNo.Text
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
    Private Sub dgvList_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgvList.RowCellClick
        If e.Clicks > 1 AndAlso Modal Then
            MenuAllow.EntryID = txtLotNo.Text
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind()
    End Sub
    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.SelectedClick
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' This local MenuAllow hides the form's own. It checks whether the login may run menu
        ' "CLIL" in the list's branch.
        Dim MenuAllow As New Welvotro.Libs.JS_MenuAllow
        With MenuAllow
            .MenuID = "CLIL" : .UserID = Welvotro.Libs.JS_Common.JS_LoginID : .BranchID = List.BranchID : .AllowGet()
            If .IsRun Then
                Dim f As New Welvotro.CL.CL_frmItemLot With {.MenuAllow = MenuAllow, .ItemID = List.ItemID}
                If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                    DataFind()
                    ' Narrows the grid to the lot just saved, whose number comes back in EntryID.
                    ' If exactly that one row remains and the form is modal, it is focused and
                    ' returned at once.
                    dgvList.ActiveFilterString = "(LotNo='" & f.MenuAllow.EntryID & "')"
                    If dgvList.RowCount = 1 AndAlso Modal Then
                        dgvList.FocusedRowHandle = 0
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                    End If
                End If
            End If
        End With
    End Sub
    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        ' Recalculates the balances, then searches again so the grid shows the new figures.
        List.DataCalc()
        JS_FindBar1.Find()
    End Sub
#End Region
End Class
