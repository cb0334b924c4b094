' Runs a two-step picker dialog. Page 1 lists open, approved master records from the find bar,
' filtered to dates on or before IPDate. The user checks master rows and presses btnGrid, which
' saves their MRowIDs under SessionID and loads the matching items on page 2. ClickPivot saves the
' checked items under the same SessionID and closes the dialog with OK, and btnPrint returns to
' page 1.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AP
Public Class PM_frmRequestGIP
    Inherits JS_Form

#Region "Table"
    ''' <summary>
    ''' Keys both the saved master selection and the saved item list, so ItemLoad reads exactly what
    ''' Listed wrote; being public, code outside the form can read or set it.
    ''' </summary>
    Property SessionID As String = Welvotro.Libs.JS_Funs.JS_NewID
    ''' <summary>
    ''' Cutoff used by DataFind; left unset it is the default Date value, so every row with a later
    ''' MasterDate is hidden.
    ''' </summary>
    Property IPDate As Date
    Private Property TransID1 As String = "IP"
    Private Property List As New PM_clsRequestGet
#End Region

#Region "Private Sub"

    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        Dim zGrid As New JS_GridLayout
        With zGrid
            .GridID = TransID1 : .GridView = dgvList : .Layout()
        End With
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With

        dgcItem.Dock = DockStyle.Fill
        Dim zBand As New JS_BandLayout
        With zBand
            .GridID = "IP2PR" : .BandGrid = dgbItem : .Layout()
        End With
        With dgbItem
            .IsCustomSelection = True
            ' Puts the checkbox selection column first among the band's columns.
            .Bands(0).Columns("ColumnSelection").ColVIndex = 0
        End With
    End Sub

    Private Sub FindBarLoad()
        Dim zDef As New JS_Find
        With zDef
            .DataField = "BranchID" : .DataFunc = "Like" : .DataValue = JS_Common.JS_BranchID
        End With
        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(zDef)
            ' Limits the find to masters whose iApp is at least 3 and whose iClosed is 0.
            .Except = "((M.iApp>=3) AND (M.iClosed=0))"
            .FindLoad(TransID1) : .Find()
        End With
    End Sub

    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        ' The filter is set again after each rebinding, so every new find keeps only rows dated on
        ' or before IPDate.
        dgvList.ActiveFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("[MasterDate] <= ?", IPDate)
    End Sub

    ''' <summary>
    ''' Tab 1 enables only the grid button; tab 2 enables print (back) and pivot (confirm); other
    ''' values change nothing.
    ''' </summary>
    Private Sub TabPage(ByVal iTab As Byte)
        Select Case iTab
            Case 1
                page1.PageVisible = True : page2.PageVisible = False
                JS_PrintBar1.PrintEnable = False : JS_PrintBar1.GridEnable = True : JS_PrintBar1.PivotEnable = False
            Case 2
                page1.PageVisible = False : page2.PageVisible = True
                JS_PrintBar1.PrintEnable = True : JS_PrintBar1.GridEnable = False : JS_PrintBar1.PivotEnable = True
        End Select
    End Sub

    Private Function Listed() As Boolean
        Dim zSelected As New CZ_clsSelectedList
        With zSelected
            ' Clearing this session's earlier rows first makes a repeated btnGrid replace the
            ' saved selection rather than append to it.
            .SessionID = SessionID : .MenuID = TransID1 : .DataDel()
        End With

        For I As Integer = 0 To dgvList.GetSelectedRows.Count - 1
            Dim zRow As DataRow = dgvList.GetDataRow(dgvList.GetSelectedRows(I))
            zSelected.MRowID = zRow("MRowID") : zSelected.DataAdd()
        Next
        Return zSelected.DataSave
    End Function

    Private Function ItemSaved() As Boolean
        Dim zDel As New CZ_clsItemList
        With zDel
            ' DataDel empties the session's earlier item rows before the checked ones are added.
            .SessionID = SessionID : .DataDel()
            For Each zRow As DataRow In dgbItem.CheckSelection.SelectedRows
                With .DataAdd
                    .Item("mRowID") = zRow("IPMRowID") : .Item("ViewI3ID") = zRow("ViewI3ID")
                End With
                ' Overwritten on each pass, so after the loop it holds the IPID of the last
                ' checked item.
                MenuAllow.EntryID = zRow("IPID")
            Next
            Return .DataSave
        End With
    End Function

    ''' <summary>
    ''' Clears the message, then reports and returns False when nothing is checked; 1 checks the
    ''' master grid, any other value the item grid.
    ''' </summary>
    Private Function BefSave(ByVal iTab As Byte) As Boolean
        JS_PrintBar1.Msg = ""
        Select Case iTab
            Case 1
                If Not dgvList.GetSelectedRows.Count > 0 Then JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng." : Return False
            Case Else
                If Not dgbItem.CheckSelection.SelectedCount > 0 Then JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng." : Return False
        End Select
        Return True
    End Function

    Private Sub ItemLoad()
        With List
            .SessionID = SessionID : .Item_Get() : dgcItem.DataSource = .ItemData
        End With
    End Sub

    Private Sub Selected()
        If Not BefSave(2) Then Exit Sub
        If Not ItemSaved() Then Exit Sub
        ' Setting DialogResult on a modal form closes it and returns OK to the caller.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
#End Region

#Region "Event Native"
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        List.TransID1 = TransID1
        Grid()
        FindBarLoad()
        TabPage(1)
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_PrintBar1_ClickAft(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickAft
        Select Case sender.Name
            Case "btnPrint" : TabPage(1)
            Case "btnGrid"
                ' Page 2 opens only when rows are checked and their save succeeds; otherwise page
                ' 1 stays.
                If Not BefSave(1) Then Exit Sub
                If Not Listed() Then Exit Sub
                TabPage(2) : ItemLoad()
        End Select
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPivot
        Selected()
    End Sub
#End Region

End Class
