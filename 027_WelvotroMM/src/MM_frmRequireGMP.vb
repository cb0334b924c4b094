' Lets the user pick items in two steps: choose plan rows on the first tab, then tick item rows on
' the second and confirm. The first tab is filled from the find bar: its Where clause goes to
' List, and only rows dated on or before MPDate are shown. Listed stores the ticked rows under
' SessionID. ItemLoad then asks List for items under that same SessionID. ItemSaved stores the
' ticked items under SessionID and the form closes with OK, so the caller reads both saved lists
' by SessionID.
Option Compare Text

Public Class MM_frmRequireGMP

#Region " Member Variables & Properties "

    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Property SessionID As String = Libs.JS_Funs.JS_NewID
    Private Property TransID1 As String = "MP"
    Public Property TransID2 As String
    Public Property StageID As String
    Public Property MPDate As Date

    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Private Property List As New MM_clsRequireGet
#End Region

    Public Sub New()

#Disable Warning BC42016 ' Chuyển đổi ngầm từ "Integer" thành "Byte".
        ' + This call is required by the designer.
        InitializeComponent()

#Enable Warning BC42016 ' Chuyển đổi ngầm từ "Integer" thành "Byte".
        ' + Add any initialization after the InitializeComponent() call.

    End Sub

#Region " Project "
    ''' <summary>
    ''' Builds both grids. The list grid uses checkbox multi-select, which Listed reads through
    ''' GetSelectedRows. The item grid uses custom check selection, which BefSave(2) and ItemSaved
    ''' read through CheckSelection.
    ''' </summary>
    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        Dim GLD As New Libs.JS_GridLayout
        With GLD
            .GridID = TransID1
            .GridView = dgvList
            .GridLayout()
        End With
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With

        dgcItem.Dock = DockStyle.Fill
        Dim GLI As New Libs.JS_BandedLayout
        With GLI
            .GridID = "MP2MR"
            .BandedGrid = dgvItem
            .Layout()
        End With
        With dgvItem
            .IsCustomSelection = True
        End With

        ' Each band groups three quantity columns under one caption. The column names must exist
        ' in the "MP2MR" layout loaded above.
        Dim HB1 As New Libs.JS_HeaderBand
        With HB1
            .Caption = "Kế hoạch triển khai"
            .VisibleIndex = 2
            .Columns.Add(dgvItem.Columns("QtyUM1MP"))
            .Columns.Add(dgvItem.Columns("QtyUM1MR"))
            .Columns.Add(dgvItem.Columns("QtyUM1RM"))
        End With

        Dim HB2 As New Libs.JS_HeaderBand
        With HB2
            .Caption = "Kế hoạch sản xuất"
            .VisibleIndex = 3
            .Columns.Add(dgvItem.Columns("QtyUM1MP1"))
            .Columns.Add(dgvItem.Columns("QtyUM1MR1"))
            .Columns.Add(dgvItem.Columns("QtyUM1RM1"))
        End With

        Dim HB3 As New Libs.JS_HeaderBand
        With HB3
            .Caption = "Kế hoạch gửi gia công"
            .VisibleIndex = 4
            .Columns.Add(dgvItem.Columns("QtyUM1MP2"))
            .Columns.Add(dgvItem.Columns("QtyUM1MR2"))
            .Columns.Add(dgvItem.Columns("QtyUM1RM2"))
        End With

        Dim HB4 As New Libs.JS_HeaderBand
        With HB4
            .Caption = "Thông tin khác"
            .VisibleIndex = 5
            .Columns.Add(dgvItem.Columns("DevDate"))
            .Columns.Add(dgvItem.Columns("SOID"))
            .Columns.Add(dgvItem.Columns("MPID"))
            .Columns.Add(dgvItem.Columns("StageID"))
            .Columns.Add(dgvItem.Columns("RItemID"))
        End With

        ' ColumnSelection is pinned first in the fixed band so the checkbox stays visible while
        ' scrolling.
        dgvItem.BandFixed.Columns("ColumnSelection").ColVIndex = 0
        dgvItem.BandFixed.Caption = "Mặt hàng"
        dgvItem.BandScroll.Caption = "Mặt hàng"

        dgvItem.Bands.Add(HB1)
        dgvItem.Bands.Add(HB2)
        dgvItem.Bands.Add(HB3)
        dgvItem.Bands.Add(HB4)

        dgvItem.BestFitColumns()
    End Sub

    Private Sub FindBarLoad()
        Dim Fnd As New Libs.JS_Find
        With Fnd
            .DataField = "BranchID"
            .DataFunc = "Like"
            .DataValue = Libs.JS_Common.JS_BranchID
        End With

        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(Fnd)
            ' Extra condition appended to the search: only rows with iApp of 3 or more and iClosed
            ' equal to 0 are fetched.
            .Except = "(M.iApp>=3) AND (M.iClosed=0)"
            .FindLoad(TransID1)
            .Find()
        End With
    End Sub

    Private Sub DataFind(_Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        ' Parameterised criteria hide rows dated after MPDate. If the caller never sets MPDate, it
        ' stays at Date's minimum and almost every row is hidden.
        dgvList.ActiveFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("[MasterDate] <= ?", MPDate)
    End Sub

    ''' <summary>
    ''' Shows one tab and switches the print bar buttons to match. Values other than 1 and 2 change
    ''' nothing.
    ''' </summary>
    Private Sub TabPage(iTab As Byte)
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

    ''' <summary>
    ''' Clears earlier entries for this session and menu, adds the MRowID of each ticked list row,
    ''' and returns the result of DataSave. A False result stops the move to the second tab.
    ''' </summary>
    Private Function Listed() As Boolean
        Dim ListDel As New AP.CZ_clsSelectedList
        With ListDel
            .SessionID = SessionID
            .MenuID = TransID1
            .DataDel()
        End With

        Dim DtR As DataRow, I As Integer
        For I = 0 To dgvList.GetSelectedRows.Count - 1
            DtR = dgvList.GetDataRow(dgvList.GetSelectedRows(I))

            With ListDel
                .MRowID = DtR.Item("MRowID")
                .DataAdd()
            End With
        Next

        Return ListDel.DataSave()
    End Function

    ''' <summary>
    ''' Replaces this session's item list with the ticked item rows.
    ''' </summary>
    Private Function ItemSaved() As Boolean
        Dim ItemDel As New AP.CZ_clsItemList
        With ItemDel
            .SessionID = SessionID
            .DataDel()
            For Each DtR In dgvItem.CheckSelection.SelectedRows
                Dim DtRN As DataRow = .DataAdd
                With DtRN
                    .Item("SOMRowID") = DtR.Item("SOMRowID")
                    .Item("MPMRowID") = DtR.Item("MPMRowID")
                    .Item("SODRowID") = DtR.Item("SODRowID")

                    .Item("ViewI3ID") = DtR.Item("ViewI3ID")
                    ' AbcID is filled from the grid's VerID column, not from a column of the same
                    ' name.
                    .Item("AbcID") = DtR.Item("VerID")

                End With
                ' Set on every pass, so after the loop it holds the MPID of the last ticked row.
                MenuAllow.EntryID = DtR.Item("MPID")
            Next

            Return .DataSave
        End With
    End Function

    ''' <summary>
    ''' Returns False and puts a message on the print bar when nothing is ticked on the tab being
    ''' checked. Tab 1 checks the list grid; any other value checks the item grid.
    ''' </summary>
    Private Function BefSave(iTab As Byte) As Boolean
        JS_PrintBar1.Msg = ""
        If iTab = 1 Then
            If Not dgvList.GetSelectedRows.Count > 0 Then
                JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                Return False
            End If
        Else
            If Not dgvItem.CheckSelection.SelectedRows.Count > 0 Then
                JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Fetches items for the rows saved by Listed, so it must run after Listed succeeds.
    ''' </summary>
    Private Sub ItemLoad()
        With List
            .SessionID = SessionID
            .Item_Get()
            dgcItem.DataSource = .ItemData
        End With
        dgvItem.BestFitColumns()

        ' An empty StageID or "ZZZ" leaves every item visible.
        If String.IsNullOrEmpty(StageID) Then Exit Sub
        If StageID.Equals("ZZZ") Then Exit Sub

        Dim Fil = StageID
        ' For example, StageID "A1" gives the filter ([StageID]='A1').
        Dim Wh1 As String = "([StageID]='" & Fil & "')"

        dgvItem.ActiveFilterString = Wh1
    End Sub

    ''' <summary>
    ''' Closes the dialog with OK only when a selection exists and ItemSaved succeeds; otherwise the
    ''' form stays open.
    ''' </summary>
    Private Sub Selected()
        If Not BefSave(2) Then Exit Sub
        If Not ItemSaved() Then Exit Sub
        Me.DialogResult = DialogResult.OK
    End Sub

    '\===============================================================================
    '/ 13/07/2021
    '\===============================================================================
#End Region


#Region " SkyForm "

#End Region

#Region " Events Handles "
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.ShowFull()
        ' List receives TransID2 before FindBarLoad runs the first search.
        List.TransID2 = TransID2
        Grid()
        FindBarLoad()

        TabPage(1)
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_PrintBar1_ClickAft(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickAft
        ' btnPrint goes back to the list tab. btnGrid moves forward only after validation and a
        ' successful save.
        Select Case sender.Name
            Case "btnPrint"
                TabPage(1)

            Case "btnGrid"
                If Not BefSave(1) Then Exit Sub
                If Not Listed() Then Exit Sub

                TabPage(2)
                ItemLoad()

        End Select
    End Sub

    ''' <summary>
    ''' The pivot button confirms the item selection on the second tab.
    ''' </summary>
    Private Sub JS_PrintBar1_ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPivot
        Selected()
    End Sub



#End Region


End Class
