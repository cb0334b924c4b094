' Lets the user pick purchase receipts of one supplier, then lines of those receipts, in two steps
' that share SessionID. In step one (page1) the user searches receipts through the find bar. The
' print bar's grid button stores the checked receipts under SessionID and menu PI, then loads
' their lines on page2. The pivot button stores the checked lines under the same SessionID and
' closes with OK, and the print button returns to step one. ObjectID, DebtObjID, OrglID, PIDate
' and iData are read in FindBarLoad and DataFind, so they must be set before the form loads.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Funs

''' <summary>
''' Picks purchase receipts (PI) of one supplier, then their lines, for the purchase invoice (PV).
''' The chosen lines are saved under SessionID; PM_frmInvoice reads them after OK.
''' </summary>
Public Class PM_frmInvoiceGPI
    ''' <summary>
    ''' A new ID for each form instance keys both saved selections.
    ''' </summary>
    Public Property SessionID As String = JS_NewID()
    Public Property ObjectID As String
    Public Property DebtObjID As String
    Public Property OrglID As String
    Public Property PIDate As Date
    ''' <summary>
    ''' Passed to the search filter and to List; defaults to 1.
    ''' </summary>
    Public Property iData As Byte = 1

    ''' <summary>
    ''' Both the receipt grid layout and the selection list are keyed by PI.
    ''' </summary>
    Private Property TransID1 As String = "PI"
    Private Property List As New PM_clsInvoiceGet

    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = TransID1
            .GridView = dgvList
            .Layout()
        End With
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            ' Rows are chosen by their checkboxes, with a select-all box in the header.
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With

        dgcItem.Dock = DockStyle.Fill
        With New JS_GridLayout
            ' The lines grid has its own layout ID.
            .GridID = "PI2PV"
            .GridView = dgvItem
            .Layout()
        End With
        With dgvItem
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With
    End Sub

    Private Sub FindBarLoad()
        Dim oFind As New JS_Find
        With oFind
            .DataField = "BranchID"
            .DataFunc = "Like"
            ' The find bar starts filtered on the session branch and on OrglID.
            .DataValue = JS_BranchID
        End With
        Dim oOrgl As New JS_Find
        With oOrgl
            .DataField = "OrglID"
            .DataFunc = "Like"
            .DataValue = OrglID
        End With
        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(oFind)
            .FindDefaultAdd(oOrgl)
            ' Fixed conditions: receipts (TransID PI) with iApp of at least 3, of this supplier,
            ' and of this iData.
            .Except = " (G.iApp>=3) AND (G.TransID='PI')"
            ' Single quotes are doubled so the ID stays inside the SQL string literal; for
            ' example, AB'C becomes 'AB''C'.
            .Except += " AND (G.ObjectID='" & Replace(ObjectID, "'", "''") & "')"
            ' The debt-object condition is added only when one is given.
            If DebtObjID <> "" Then .Except += " AND (G.DebtObjID='" & Replace(DebtObjID, "'", "''") & "')"
            .Except += " AND (G.iData=" & iData & ")"
            .FindLoad(TransID1)
            .Find()
        End With
    End Sub

    Private Sub DataFind(where As String)
        With List
            .iData = iData
            .ListLoad(where)
            dgcList.DataSource = .ListBind
        End With
        ' Receipts dated after the invoice stay loaded but hidden.
        dgvList.ActiveFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("[DocumentDate] <= ?", PIDate)
    End Sub

    Private Sub TabPage(iTab As Byte)
        ' Step 1 shows the receipts with only the grid button on. Step 2 shows the lines with
        ' print (back) and pivot (finish) on.
        Select Case iTab
            Case 1
                page1.PageVisible = True
                page2.PageVisible = False
                JS_PrintBar1.PrintEnable = False
                JS_PrintBar1.GridEnable = True
                JS_PrintBar1.PivotEnable = False
            Case 2
                page1.PageVisible = False
                page2.PageVisible = True
                JS_PrintBar1.PrintEnable = True
                JS_PrintBar1.GridEnable = False
                JS_PrintBar1.PivotEnable = True
        End Select
    End Sub

    Private Function Listed() As Boolean
        With New AP.CZ_clsSelectedList
            .SessionID = SessionID
            .MenuID = TransID1
            ' The set is rebuilt on each pass: DataDel first, then one DataAdd per checked
            ' receipt, then one DataSave. That save's result decides whether step 2 opens.
            .DataDel()
            For Each i1 As Integer In dgvList.GetSelectedRows
                ' GetSelectedRows returns row handles, and GetDataRow turns each handle into its
                ' DataRow.
                .MRowID = dgvList.GetDataRow(i1)!MRowID
                .DataAdd()
            Next
            Return .DataSave()
        End With
    End Function

    Private Function ItemSaved() As Boolean
        With New AP.CZ_clsItemList
            .SessionID = SessionID
            .DataDel()
            For Each i1 As Integer In dgvItem.GetSelectedRows
                Dim dr1 As DataRow = dgvItem.GetDataRow(i1)
                With .DataAdd()
                    !mRowID = dr1!MRowID
                    !dRowID = dr1!RowID
                End With
                ' Overwritten for every line, so EntryID ends as the PIID of the last checked
                ' line.
                MenuAllow.EntryID = dr1!PIID
            Next
            Return .DataSave()
        End With
    End Function

    Private Function BefSave(iTab As Byte) As Boolean
        JS_PrintBar1.Msg = ""
        Dim view As JS_GridView = If(iTab = 1, dgvList, dgvItem)
        ' BefSave(1) checks the receipts and BefSave(2) the lines. With none checked, the message
        ' shows and the step does not proceed.
        If view.GetSelectedRows.Count <= 0 Then
            JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
            Return False
        End If
        Return True
    End Function

    Private Sub ItemLoad()
        With List
            .iData = iData
            .SessionID = SessionID
            ' Item_Get runs with the same SessionID under which Listed stored the receipts.
            .Item_Get()
            dgcItem.DataSource = .ItemData
        End With
    End Sub

    Private Sub Selected()
        If BefSave(2) = False Then Exit Sub
        If ItemSaved() = False Then Exit Sub
        ' OK is set only after the lines have been stored.
        DialogResult = DialogResult.OK
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ShowFull()
        Grid()
        FindBarLoad()
        TabPage(1)
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_PrintBar1_ClickAft(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickAft
        ' The print bar's buttons are told apart by control name.
        Select Case sender.Name
            Case "btnPrint"
                TabPage(1)
            Case "btnGrid"
                If BefSave(1) = False Then Exit Sub
                If Listed() = False Then Exit Sub
                TabPage(2)
                ItemLoad()
        End Select
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        Selected()
    End Sub

End Class
