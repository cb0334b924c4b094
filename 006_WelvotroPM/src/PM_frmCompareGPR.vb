' Lets the user pick request rows from a filtered list, records their MRowID values under a
' per-form SessionID, then loads item lines for that session and returns the checked item lines
' with DialogResult OK. Control flows from the find bar's FindClick into DataFind, then through
' the grid button, which validates, saves the header choice and switches to the item tab. Last,
' the pivot button validates and saves the item choice. SessionID is the shared key set on the
' header list, the item load and the item list, so each step sees the same session.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AP
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.Data.Filtering

Public Class PM_frmCompareGPR
    Inherits JS_Form
    ''' <summary>
    ''' A new ID is made per form instance, so two open forms keep separate saved selections.
    ''' </summary>
    Public Property SessionID As String = JS_Funs.JS_NewID
    Public Property StaffID As String
    Public Property PRDate As Date

    Private Property List As New PM_clsCompareGet

    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        ' The saved layout is applied by grid ID and the layout object is dropped at once.
        Dim gridLayout As New JS_GridLayout With {.GridID = "PR", .GridView = dgvList}
        gridLayout.Layout()
        gridLayout = Nothing
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
        End With

        dgcItem.Dock = DockStyle.Fill
        Dim bandLayout As New JS_BandLayout With {.GridID = "PR2PC", .BandGrid = dgbItem}
        bandLayout.Layout()
        bandLayout = Nothing
        With dgbItem
            .IsCustomSelection = True
            ' Moves the checkbox selection column to the first visible position.
            .Bands(0).Columns("ColumnSelection").ColVIndex = 0
        End With

    End Sub

    Private Sub FindBarLoad()
        Dim FindDefault As New JS_Find With {.DataField = "BranchID", .DataFunc = "Like", .DataValue = JS_BranchID}
        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(FindDefault)
            ' Keeps out of the find results rows with iApp below 3 or iClosed not 0.
            .Except = "((P.iApp>=3) AND (P.iClosed=0))"
            .FindLoad("PR")
            .Find()
        End With
    End Sub

    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        ' This client-side filter sits on top of the find bar's query. A row shows only if its
        ' RequestDate is on or before PRDate and its StaffID equals StaffID.
        Dim Cri1 As CriteriaOperator = DevExpress.Data.Filtering.CriteriaOperator.Parse("[RequestDate] <= ?", PRDate)
        Dim Cri2 As CriteriaOperator = New BinaryOperator("StaffID", StaffID)
        Dim CriAnd As CriteriaOperator = New GroupOperator(CriteriaOperator.And(), Cri1, Cri2)
        dgvList.ActiveFilterCriteria = CriAnd
    End Sub

    ''' <summary>
    ''' The print bar buttons are reused per tab. On tab 1 the grid button moves forward. On tab 2
    ''' the print button goes back and the pivot button confirms.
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
        Dim requestList As New CZ_clsSelectedList With {.SessionID = SessionID, .MenuID = "PR"}
        ' Clears earlier entries for this session first, so pressing the grid button twice does
        ' not pile up rows.
        requestList.DataDel()
        Dim Row As DataRow
        For i As Integer = 0 To dgvList.GetSelectedRows().Count - 1
            ' Selected row handles are turned into DataRows to read MRowID.
            Row = dgvList.GetDataRow(dgvList.GetSelectedRows()(i))
            requestList.MRowID = Row.Item("MRowID")
            requestList.DataAdd()
        Next

        Return requestList.DataSave()
    End Function

    Private Function ItemSaved() As Boolean
        Dim itemList As New CZ_clsItemList With {.SessionID = SessionID}
        itemList.DataDel()
        For Each dr As DataRow In dgbItem.CheckSelection.SelectedRows
            With itemList.DataAdd()
                .Item("dRowID") = dr.Item("PRDRowID")
            End With
            ' This is set on every pass, so it ends holding the PRID of the last checked row.
            MenuAllow.EntryID = dr.Item("PRID")
        Next
        Return itemList.DataSave
    End Function

    Private Function BefSave(ByVal iTab As Byte) As Boolean
        JS_PrintBar1.Msg = ""
        If iTab = 1 Then
            ' The message asks the user to choose at least one row.
            If dgvList.GetSelectedRows.Count <= 0 Then JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng." : Return False
        Else
            If dgbItem.CheckSelection.SelectedCount <= 0 Then JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng." : Return False
        End If
        Return True
    End Function

    Private Sub ItemLoad()
        List.SessionID = SessionID
        List.Item_Get()
        dgcItem.DataSource = List.ItemData

        ' Item lines with QtyUM1RM of zero or less are hidden.
        dgbItem.ActiveFilterCriteria = CriteriaOperator.Parse("[QtyUM1RM] > 0")
    End Sub

    Private Sub Selected()
        If Not BefSave(2) Then Exit Sub
        If Not ItemSaved() Then Exit Sub

        ' Setting DialogResult closes the form when it is shown modally.
        DialogResult = Windows.Forms.DialogResult.OK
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
        Select Case sender.Name
            Case "btnPrint"
                TabPage(1)
            Case "btnGrid"
                If Not BefSave(1) Then Exit Sub
                ' If the header choice fails to save, the form stays on tab 1.
                If Not Listed Then Exit Sub

                TabPage(2)
                ItemLoad()
        End Select
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        Selected()
    End Sub
End Class
