' A two-step picker for "MO" transactions. On load, the find bar lists header rows of that TransID
' where iApp is at least 3 and iClosed is 0, and the grid shows only those dated on or before
' MODate. Pressing btnGrid saves the checked header MRowIDs under SessionID, switches to the
' second page and loads their item lines for that same session. Pivot or its Append menu item
' saves the checked item lines and closes the form with OK. IsAppend tells the caller which of the
' two was used.
Imports Welvotro.AP
Imports Welvotro.Libs
Public Class QC_frmCheckGMO
    ''' <summary>
    ''' A new ID for each form instance, so the rows written by Listed and ItemSaved are the same
    ''' ones ItemLoad and the caller read back.
    ''' </summary>
    Public Property SessionID As String = JS_Funs.JS_NewID
    Public Property TransID1 As String = "MO"
    Public Property ObjectID As String
    Public Property MODate As DateTime
    Public Property IsAppend As Boolean = False
    Private Property List As New QC_clsCheckGet

    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        ' The header grid's layout is keyed by TransID1, and the item grid's layout is keyed by
        ' the fixed "MO2QC". Both grids use checkbox row selection, so GetSelectedRows returns the
        ' checked rows.
        Dim oLayout As New JS_GridLayout With {.GridID = TransID1, .GridView = dgvList}
        oLayout.GridLayout()
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With
        ':::
        dgcItem.Dock = DockStyle.Fill
        Dim oLayout2 As New JS_GridLayout With {.GridID = "MO2QC", .GridView = dgvItem}
        oLayout2.GridLayout()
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
            .DataValue = JS_BranchID
        End With
        ':::
        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(oFind)
            .Except = " (M.iApp>=3) AND (M.iClosed=0)"
            ' Single quotes are doubled so TransID1 stays inside the SQL string literal. For
            ' example, O'X becomes 'O''X'.
            .Except &= " AND (M.TransID='" & Replace(TransID1, "'", "''") & "')"
            .FindLoad(TransID1)
            .Find()
        End With
    End Sub

    Private Sub DataFind(_Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        ' MODate is passed as a parameter, so rows dated later are hidden from the grid, not
        ' removed from List.
        dgvList.ActiveFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("[OrderDate] <= ?", MODate)
    End Sub

    ''' <summary>
    ''' Each page turns on different buttons. On page 1, btnGrid moves forward. On page 2, btnPrint
    ''' goes back to page 1 and Pivot confirms.
    ''' </summary>
    Private Sub TabPage(iTab As Byte)
        Select Case iTab
            Case 1
                page1.PageVisible = True
                page2.PageVisible = False
                ':::
                JS_PrintBar1.PrintEnable = False
                JS_PrintBar1.GridEnable = True
                JS_PrintBar1.PivotEnable = False

            Case 2
                page1.PageVisible = False
                page2.PageVisible = True
                ':::
                JS_PrintBar1.PrintEnable = True
                JS_PrintBar1.GridEnable = False
                JS_PrintBar1.PivotEnable = True

        End Select
    End Sub

    Private Function Listed() As Boolean
        Dim oList As New CZ_clsSelectedList
        With oList
            .SessionID = SessionID
            .MenuID = TransID1
            .DataDel()
            ':::
            For I As Integer = 0 To dgvList.GetSelectedRows.Count - 1
                Dim dr As DataRow = dgvList.GetDataRow(dgvList.GetSelectedRows(I))
                .MRowID = dr("MRowID")
                .DataAdd()
            Next
        End With
        Return oList.DataSave
    End Function

    Private Function ItemSaved() As Boolean
        Dim oList As New CZ_clsItemList
        With oList
            .SessionID = SessionID
            .DataDel()
            ':::
            For I As Integer = 0 To dgvItem.GetSelectedRows.Count - 1
                Dim dr As DataRow = dgvItem.GetDataRow(dgvItem.GetSelectedRows(I))
                ' Each checked item line is copied into a new row holding only MOMRowID and
                ' ViewI3ID.
                Dim newR As DataRow = .DataAdd
                With newR
                    .Item("MOMRowID") = dr("MOMRowID")
                    .Item("ViewI3ID") = dr("ViewI3ID")
                End With
                ' This is overwritten on each pass, so it ends up holding the last checked row's
                ' MOID.
                MyBase.MenuAllow.EntryID = dr("MOID")
            Next
        End With
        Return oList.DataSave
    End Function

    ''' <summary>
    ''' The same check guards both steps. Tab 1 needs at least one checked header row, and any other
    ''' value needs at least one checked item row. On failure, the message shows in the print bar.
    ''' </summary>
    Private Function BefSave(iTab As Byte) As Boolean
        JS_PrintBar1.Msg = ""
        If iTab = 1 Then
            If dgvList.GetSelectedRows.Count <= 0 Then
                JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                Return False
            End If
        Else
            If dgvItem.GetSelectedRows.Count <= 0 Then
                JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                Return False
            End If
        End If
        ':::
        Return True
    End Function

    Private Sub ItemLoad()
        With List
            .SessionID = SessionID
            .Item_Get()
            ':::
            dgcItem.DataSource = .ItemData
        End With
    End Sub

    Private Sub Selected()
        ' The dialog result is set to OK only when the check passes and the save succeeds.
        ' Otherwise the form stays open.
        If BefSave(2) = False Then Exit Sub
        If ItemSaved() = False Then Exit Sub
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    '::::: Event Control :::::
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        List.TransID1 = TransID1
        ':::
        Grid()
        FindBarLoad()
        TabPage(1)
        ' Adds the Append entry under the Pivot button. MenuClick handles it by setting IsAppend
        ' to True.
        JS_PrintBar1.MenuItemAdd("btnPivot", "mnuAppend", "Chèn thêm vào dữ liệu đã nhập", "Append", My.Resources.Resources.Notes2)
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick    '*** Thực hiện việc tìm kiếm
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_PrintBar1_ClickAft(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickAft
        Select Case sender.Name
            Case "btnPrint"
                TabPage(1)
            Case "btnGrid"
                ' Advances only after the check passes and the header rows are saved, so ItemLoad
                ' reads the selection that was just saved.
                If BefSave(1) = False Then Exit Sub
                If Listed() = False Then Exit Sub
                TabPage(2)
                ItemLoad()
        End Select
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        IsAppend = False
        Selected()
    End Sub

    Private Sub JS_PrintBar1_MenuClick(sender As Object, e As EventArgs) Handles JS_PrintBar1.MenuClick
        IsAppend = True
        Selected()
    End Sub
End Class
