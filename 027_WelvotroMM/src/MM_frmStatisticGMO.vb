' Two grids make up a two-step pick. The find bar fills the order grid, and the view then hides
' orders dated after MODate. The Grid button stores the checked orders, then fills the line grid
' from List.Item_Get. The Pivot button stores the checked lines and closes with OK. SessionID ties
' the two stored lists and the line query together, so Listed must succeed before ItemLoad runs.
' Option Compare Text makes every string comparison here case-insensitive, such as the column
' names and button names.
Option Compare Text
Imports Welvotro.Libs

''' <summary>
''' Picks production orders of one partner and their lines for the work statistic (MW): page 1 lists
''' the orders, page 2 the lines of the chosen ones. OK leaves the chosen lines in CZ_clsItemList
''' under SessionID, the last order number in MenuAllow.EntryID and IsAppend (add to the lines
''' already on the statistic instead of replacing them).
''' </summary>
Public Class MM_frmStatisticGMO
    ''' <summary>
    ''' A new ID is made for each form. A caller that sets its own ID before showing the form makes
    ''' both stored lists land under that key.
    ''' </summary>
    Public Property SessionID As String = JS_Funs.JS_NewID
    Public Property ObjectID As String
    ''' <summary>
    ''' The default Date.MaxValue lets the OrderDate filter pass every order. It is also the
    ''' WorkDate for the lines.
    ''' </summary>
    Public Property MODate As Date = Date.MaxValue
    Public Property IsAppend As Boolean
    ''' <summary>
    ''' Holds both the order list and the line data of the same pick.
    ''' </summary>
    Private Property List As New MM_clsStatisticGet
    ''' <summary>
    ''' Added to page 2 only in Me_Load. Its start state is copied from IsAppend there.
    ''' </summary>
    Private WithEvents chkIsAppend As New JS_CheckBox With {.Text = "Nối vào bảng thống kê", .Dock = DockStyle.Bottom}

    ''' <summary>
    ''' Both grids get check-box row selection. GetSelectedRows in Listed and ItemSaved returns
    ''' exactly the rows ticked there.
    ''' </summary>
    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = "MO"
            .GridView = dgvList
            .GridLayout()
        End With
        dgcItem.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = "MO2MW"
            .GridView = dgvItem
            .GridLayout()
        End With
        For Each v As JS_GridView In {dgvList, dgvItem}
            v.OptionsSelection.MultiSelect = True
            v.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            v.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        Next
    End Sub

    Private Sub FindBarLoad()
        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(New JS_Find With {.DataField = "BranchID", .DataFunc = "Like", .DataValue = JS_Common.JS_BranchID})
            ' Approved, open production orders of this partner.
            .Except = "((M.iApp>=3) AND (M.iClosed=0) AND (M.TransID='MO')" &
                      " AND (M.ObjectID='" & Replace(ObjectID, "'", "''") & "'))"
            .FindLoad("MO")
            .Find()
        End With
    End Sub

    ''' <summary>
    ''' The date limit is set on the view, not in the query, so orders dated after MODate are loaded
    ''' but hidden.
    ''' </summary>
    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        dgvList.ActiveFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("[OrderDate] <= ?", MODate)
    End Sub

    ''' <summary>
    ''' Only one page shows at a time, and the print bar's buttons change role. On page 1 only Grid
    ''' (go to the lines) is enabled. On page 2, Print goes back and Pivot finishes.
    ''' </summary>
    Private Sub TabPage(ByVal iTab As Byte)
        page1.PageVisible = (iTab = 1)
        page2.PageVisible = (iTab = 2)
        JS_PrintBar1.PrintEnable = (iTab = 2)
        JS_PrintBar1.GridEnable = (iTab = 1)
        JS_PrintBar1.PivotEnable = (iTab = 2)
    End Sub

    ''' <summary>
    ''' The session's earlier MO choices are deleted first, so orders unticked since the last pass
    ''' drop out. The result is DataSave's, and on False the form stays on page 1.
    ''' </summary>
    Private Function Listed() As Boolean
        Dim Sel As New AP.CZ_clsSelectedList
        With Sel
            .SessionID = SessionID
            .MenuID = "MO"
            .DataDel()
        End With
        For Each i As Integer In dgvList.GetSelectedRows
            Sel.MRowID = dgvList.GetDataRow(i).Item("MRowID")
            Sel.DataAdd()
        Next
        Return Sel.DataSave()
    End Function

    ''' <summary>
    ''' Only columns that both tables have are copied, and SessionID is never copied. DBNull values
    ''' are skipped, so the new row keeps its own defaults. EntryID is overwritten on each row, so
    ''' it ends as the MOID of the last selected row, or "" when that is null.
    ''' </summary>
    Private Function ItemSaved() As Boolean
        Dim ItemList As New AP.CZ_clsItemList
        With ItemList
            .SessionID = SessionID
            .DataDel()
        End With
        For Each i As Integer In dgvItem.GetSelectedRows
            Dim Row As DataRow = dgvItem.GetDataRow(i)
            Dim DtR = ItemList.DataAdd()
            For Each c As DataColumn In DtR.Table.Columns
                If c.ColumnName = "SessionID" OrElse Not Row.Table.Columns.Contains(c.ColumnName) Then Continue For
                If Not IsDBNull(Row.Item(c.ColumnName)) Then DtR.Item(c) = Row.Item(c.ColumnName)
            Next
            MenuAllow.EntryID = JS_Funs.JS_IsNull(Row.Item("MOID"), "")
        Next
        Return ItemList.DataSave()
    End Function

    ''' <summary>
    ''' Tab 1 checks the order grid and any other tab checks the line grid. For example, BefSave(2)
    ''' with no lines ticked shows the message and returns False.
    ''' </summary>
    Private Function BefSave(ByVal iTab As Byte) As Boolean
        JS_PrintBar1.Msg = ""
        If If(iTab = 1, dgvList, dgvItem).GetSelectedRows.Count > 0 Then Return True
        JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
        Return False
    End Function

    ''' <summary>
    ''' Runs only after Listed has stored the ticked orders under this same SessionID.
    ''' </summary>
    Private Sub ItemLoad()
        List.SessionID = SessionID
        List.WorkDate = MODate
        List.Item_Get()
        dgcItem.DataSource = List.ItemData
    End Sub

    ''' <summary>
    ''' The caller must set ObjectID, MODate and IsAppend before showing the form, because they are
    ''' read here and in FindBarLoad.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ShowFull()
        List.ObjectID = ObjectID
        page2.Controls.Add(chkIsAppend)
        chkIsAppend.Checked = IsAppend
        Grid()
        FindBarLoad()
        TabPage(1)
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_PrintBar1_ClickAft(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickAft
        Select Case sender.Name
            Case "btnPrint"
                TabPage(1)
            Case "btnGrid"
                If Not BefSave(1) Then Return
                If Not Listed() Then Return
                TabPage(2)
                ItemLoad()
        End Select
    End Sub

    ''' <summary>
    ''' IsAppend takes the check box's value only on success. Closing any other way leaves the
    ''' caller's value as it was.
    ''' </summary>
    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        If Not BefSave(2) Then Return
        If Not ItemSaved() Then Return
        IsAppend = chkIsAppend.Checked
        DialogResult = DialogResult.OK
    End Sub
End Class
