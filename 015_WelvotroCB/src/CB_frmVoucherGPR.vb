' Lets the user pick approved, still-open documents of type TransID1 for one object and
' organization unit, then pick detail rows from them, in two tab steps. Me_Load copies the
' transaction IDs into the shared CB_clsVoucherGet, builds both grids and prepares the find bar,
' whose WHERE text DataFind loads into the list grid. Pressing btnGrid checks the list selection,
' stores it under SessionID through Listed, switches to tab 2 and fills the item grid through
' DetailLoad. The pivot button checks and stores the chosen detail rows under the same SessionID
' and closes the form with OK.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AD
Imports Welvotro.AP
Imports DevExpress.Data.Filtering

Public Class CB_frmVoucherGPR : Inherits Libs.JS_Form
      ''' <summary>
      ''' A new ID for each form instance. Listed, DetailLoad and DetailSaved all use it, so the
      ''' stored selections and the loaded details share one key.
      ''' </summary>
      Public Property SessionID As String = Libs.JS_Funs.JS_NewID
      Public Property TransID1 As String = "DP"
      Public Property TransID2 As String = "CP"
      Public Property BranchID As String
      Public Property ObjectID As String
      Public Property OrglID As String
      ''' <summary>
      ''' Upper bound for DocumentDate in the list grid filter set by DataFind.
      ''' </summary>
      Public Property PRDate As Date

      ''' <summary>
      ''' Shared by DataFind, which fills the list, and DetailLoad, which fills the item grid.
      ''' </summary>
      Private Property List As New CB_clsVoucherGet
      Private Sub Grid()
            '=== List ===
            dgcList.Dock = DockStyle.Fill
            Dim l As New JS_GridLayout
            With l
                  .GridID = TransID1
                  .GridView = dgvList
                  .GridLayout()
            End With
            ' Checkbox multi-select: the rows ticked here are what BefSave(1) counts and what
            ' Listed stores.
            With dgvList
                  .OptionsSelection.MultiSelect = True
                  .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.[True]
                  .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
            End With

            '=== Item ===
            dgcItem.Dock = DockStyle.Fill
            Dim l_ As New JS_GridLayout
            With l_
                  .GridID = "DP2CP"
                  .GridView = dgvItem
                  .GridLayout()
            End With
            ' The rows ticked here are what BefSave(2) counts and what DetailSaved stores.
            With dgvItem
                  .OptionsSelection.MultiSelect = True
                  .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.[True]
                  .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
            End With
      End Sub
      Private Sub FindBarLoad()
            With JS_FindBar1
                  .IsLockNoneFind = False
                  ' Limits the search to rows with iApp of at least 3 and iClosed of 0 that match
                  ' this form's OrglID, TransID1 and ObjectID. Single quotes in each value are
                  ' doubled before it is embedded, so an ObjectID of O'K becomes 'O''K'.
                  .Except = "((R.iApp>=3) AND (R.iClosed=0)"
                  .Except &= " AND (R.OrglID='" & Replace(OrglID, "'", "''") & "')"
                  .Except &= " AND (R.TransID='" & Replace(TransID1, "'", "''") & "')"
                  .Except &= " AND (R.ObjectID='" & Replace(ObjectID, "'", "''") & "'))"
                  .FindLoad(TransID1)
                  .Find()
            End With
      End Sub
      Private Sub DataFind(ByVal _Where As String)
            List.ListLoad(_Where)
            dgcList.DataSource = List.ListBind

            '=== Filter ===
            Dim _CriteriaList As CriteriaOperator = CriteriaOperator.And(CriteriaOperator.Parse("[DocumentDate] <= ?", PRDate))
            dgvList.ActiveFilterCriteria = _CriteriaList
      End Sub

      ''' <summary>
      ''' Switches which PrintBar buttons are usable on each step. Any value other than 1 or 2
      ''' changes nothing.
      ''' </summary>
      Private Sub TabPage(ByVal iTab As Byte)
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
            '=== SelectedList ===
            Dim _SelectedList As New CZ_clsSelectedList
            With _SelectedList
                  .SessionID = SessionID
                  .MenuID = TransID1
                  ' DataDel runs once before the loop. Rows are then added, one for each selected
                  ' grid row.
                  .DataDel()

                  Dim Dr As DataRow
                  Dim I As Integer
                  For I = 0 To dgvList.GetSelectedRows.Count - 1
                        Dr = dgvList.GetDataRow(dgvList.GetSelectedRows(I))
                        ' Overwritten on each pass, so it ends holding the DocumentID of the last
                        ' selected row.
                        MenuAllow.EntryID = Dr("DocumentID")
                        .MRowID = Dr("MRowID")
                        .DataAdd()
                  Next

                  ' The save result decides whether the click handler moves on to tab 2.
                  Return .DataSave()
            End With
      End Function
      ''' <summary>
      ''' Tab 1 requires at least one selected request and tab 2 at least one selected detail row.
      ''' Any other value always passes.
      ''' </summary>
      Private Function BefSave(ByVal iTab As Byte) As Boolean
            ' Cleared first, so a message from an earlier failed check does not stay on screen.
            JS_PrintBar1.Msg = ""

            If iTab = 1 Then
                  If Not dgvList.GetSelectedRows.Count > 0 Then
                        JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                        Return False
                  End If
            ElseIf iTab = 2 Then
                  If Not dgvItem.GetSelectedRows.Count > 0 Then
                        JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                        Return False
                  End If
            End If

            Return True
      End Function
      Private Sub DetailLoad()
            With List
                  ' This is the same key that Listed used to save the chosen documents.
                  .SessionID = SessionID
                  .Detail_Get()
                  dgcItem.DataSource = .ItemData
            End With
      End Sub
      Private Function DetailSaved() As Boolean
            '=== SelectedItem ===
            Dim _SelectedItem As New CZ_clsItemList
            With _SelectedItem
                  .SessionID = SessionID
                  .DataDel()

                  Dim _Dr As DataRow, _Row As DataRow
                  Dim I As Integer
                  For I = 0 To dgvItem.GetSelectedRows.Count - 1
                        _Dr = dgvItem.GetDataRow(dgvItem.GetSelectedRows(I))
                        _Row = .DataAdd()
                        With _Row
                              ' Only the detail's PRDRowID is kept, stored under the dRowID
                              ' column.
                              .Item("dRowID") = _Dr("PRDRowID")
                        End With
                        MenuAllow.EntryID = _Dr("DocumentID")
                  Next

                  Return .DataSave()
            End With
      End Function

      Private Sub Selected()
            If Not BefSave(2) Then Exit Sub
            If Not DetailSaved() Then Exit Sub
            ' Reached only when BefSave(2) and DetailSaved both succeed. Setting DialogResult
            ' closes a modal form.
            DialogResult = DialogResult.OK
      End Sub

      Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
            List.TransID1 = TransID1
            List.TransID2 = TransID2

            Grid()
            FindBarLoad()
            TabPage(1)
      End Sub

#Region "FindBar"
      Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
            DataFind(JS_FindBar1.Where)
      End Sub
#End Region

#Region "PrintBar"
      Private Sub JS_PrintBar1_ClickAft(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickAft
            ' The button is identified by its Name, read late-bound from sender.
            Select Case sender.Name
                  Case "btnPrint"
                        TabPage(1)
                  Case "btnGrid"
                        ' Each step runs only if the one before it succeeds, so a failed check or
                        ' save leaves the form on tab 1. The tab is shown before its grid is
                        ' filled.
                        If Not BefSave(1) Then Exit Sub
                        If Not Listed() Then Exit Sub
                        TabPage(2)
                        DetailLoad()
            End Select
      End Sub
      Private Sub JS_PrintBar1_ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPivot
            ' The pivot button is visible only on tab 2, and it finishes the selection there.
            Selected()
      End Sub
#End Region

End Class
