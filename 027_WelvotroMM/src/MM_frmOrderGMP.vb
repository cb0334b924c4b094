' Lets the user pick plan rows in two steps and saves the picks under this form's SessionID. On
' load, the list grid and the banded item grid are built, and the find bar runs an initial search.
' Each search reloads List and hides rows dated after MPDate. btnGrid stores the checked list rows
' and moves to page 2, where List loads items for the same SessionID. The Pivot button then saves
' the checked items and closes the dialog with OK. Text comparison makes Select Case on button
' names case-insensitive.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.AD
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraTreeList
Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Views.BandedGrid
Public Class MM_frmOrderGMP

    ''' <summary>
    ''' Set by JS_NewID once for each form instance, so each open dialog stores its selections
    ''' separately.
    ''' </summary>
    Public Property SessionID As String = JS_NewID()
    Public Property StageID As String
    Public Property MPDate As Date
    Public Property TransID2 As String

    Private Property TransID1 As String = "MP"
    Private Property List As New MM_clsOrderGet

#Region "Load"
    Private Sub Grid()

        dgcList.Dock = DockStyle.Fill
        Dim aGr As New JS_GridLayout
        With aGr
            .GridID = TransID1
            .GridView = dgvList
            .GridLayout()
        End With
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            ' With checkbox row selection, GetSelectedRows returns the checked rows, which
            ' BefSave(1) and Listed rely on.
            .OptionsSelection.MultiSelectMode = Views.Grid.GridMultiSelectMode.CheckBoxRowSelect

        End With

        dgcItem.Dock = DockStyle.Fill
        Dim aBa As New JS_BandedLayout
        With aBa
            .GridID = "MP2MO"
            .BandedGrid = dgvItem
            .Layout()
        End With
        With dgvItem
            .IsCustomSelection = True
        End With

        Dim aBa1 As New JS_HeaderBand
        With aBa1
            .Caption = "Kế hoạch triển khai"
            .VisibleIndex = 2
            .Columns.Add(dgvItem.Columns("QtyUM1MP"))
            .Columns.Add(dgvItem.Columns("QtyUM1MO"))
            .Columns.Add(dgvItem.Columns("QtyUM1RM"))
        End With
        Dim aBa2 As New JS_HeaderBand
        With aBa2
            .Caption = "Kế hoạch sản xuất"
            .VisibleIndex = 3
            .Columns.Add(dgvItem.Columns("QtyUM1MP1"))
            .Columns.Add(dgvItem.Columns("QtyUM1MO1"))
            .Columns.Add(dgvItem.Columns("QtyUM1RM1"))
        End With
        Dim aBa3 As New JS_HeaderBand
        With aBa3
            .Caption = "Kế hoạch gửi gia công"
            .VisibleIndex = 4
            .Columns.Add(dgvItem.Columns("QtyUM1MP2"))
            .Columns.Add(dgvItem.Columns("QtyUM1MO2"))
            .Columns.Add(dgvItem.Columns("QtyUM1RM2"))
        End With
        Dim aBa4 As New JS_HeaderBand
        With aBa4
            .Caption = "Thông tin khác"
            .VisibleIndex = 5
            .Columns.Add(dgvItem.Columns("DevDate"))
            .Columns.Add(dgvItem.Columns("SOID"))
            .Columns.Add(dgvItem.Columns("MPID"))
            .Columns.Add(dgvItem.Columns("StageID"))
            .Columns.Add(dgvItem.Columns("VerID"))
            .Columns.Add(dgvItem.Columns("RItemID"))
        End With

        ' Moves the selection checkbox column to the first position in the fixed band so it stays
        ' visible while the other bands scroll.
        dgvItem.BandFixed.Columns("ColumnSelection").ColVIndex = 0
        dgvItem.BandFixed.Caption = "Mặt hàng"
        dgvItem.BandScroll.Caption = "Mặt hàng"
        dgvItem.Bands.Add(aBa1)
        dgvItem.Bands.Add(aBa2)
        dgvItem.Bands.Add(aBa3)
        dgvItem.Bands.Add(aBa4)
        dgvItem.BestFitColumns()

    End Sub
    Private Sub FindBarLoad()

        Dim aFi As New JS_Find
        With aFi
            .DataField = "BranchID"
            .DataFunc = "Like"
            .DataValue = JS_BranchID
        End With

        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(aFi)
            ' Adds an Except condition on M.iApp and M.iClosed alongside the default BranchID
            ' filter, before the saved find layout for TransID1 is loaded and run.
            .Except = "((M.iApp>=3) AND (M.iClosed=0))"
            .FindLoad(TransID1)
            .Find()
        End With

    End Sub
    Private Sub DataFind(_Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        ' The filter is applied again after each rebind, so dates past MPDate stay hidden. For
        ' example, with MPDate on the 10th, a row dated the 11th is loaded but not shown.
        dgvList.ActiveFilterCriteria =
        DevExpress.Data.Filtering.CriteriaOperator.Parse("[MasterDate] <= ?", MPDate)
    End Sub
    ''' <summary>
    ''' Page 1 enables only the Grid button, which moves forward. Page 2 enables Print (back to page
    ''' 1) and Pivot (confirm), matching the handlers under Control.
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
#End Region

#Region "Saved"
    '---Save detail
    Private Function Listed() As Boolean
        ' Deletes earlier rows for this session and menu first, so going back and forward again
        ' replaces the stored selection instead of adding to it.
        Dim IDel As New CZ_clsSelectedList
        With IDel
            .SessionID = SessionID
            .MenuID = TransID1
            .DataDel()
        End With

        Dim I As Integer
        Dim MyRow As DataRow
        For I = 0 To dgvList.GetSelectedRows.Count - 1
            MyRow = dgvList.GetDataRow(dgvList.GetSelectedRows(I))
            With IDel
                .MRowID = MyRow.Item("MRowID")
                .DataAdd()
            End With
        Next

        ' If the save fails, the caller stays on page 1.
        Return IDel.DataSave()

    End Function
    '--Save detail
    Private Function ItemSaved() As Boolean

        Dim obj As New CZ_clsItemList
        With obj
            .SessionID = SessionID
            ' Clears this session's earlier item rows so that only the current check selection is
            ' saved.
            .DataDel()
        End With

        With dgvItem
            For Each R As DataRow In .CheckSelection.SelectedRows
                With obj
                    Dim Row As DataRow = .DataAdd
                    With Row
                        .Item("MPMRowID") = R.Item("MPMRowID")
                        .Item("SODRowID") = R.Item("SODRowID")
                        .Item("ViewI3ID") = R.Item("ViewI3ID")
                        ' The grid's VerID is stored in the AbcID field.
                        .Item("AbcID") = R.Item("VerID")
                    End With
                    ' Overwritten on each pass, so after the loop it holds the MPID of the last
                    ' selected row.
                    MenuAllow.EntryID = R("MPID")
                End With
            Next
        End With

        Return obj.DataSave()

    End Function
    Private Function BefSave(iTab As Byte) As Boolean
        ' Clears any old message so that a failed check shows only its own warning.
        JS_PrintBar1.Msg = ""

        If iTab = 1 Then
            If dgvList.GetSelectedRows.Count <= 0 Then
                JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                Return False
            End If
        Else
            ' Page 2 counts dgvItem.GetSelectedRows, while ItemSaved reads
            ' CheckSelection.SelectedRows.
            If dgvItem.GetSelectedRows.Count <= 0 Then
                JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                Return False
            End If
        End If

        Return True

    End Function
#End Region

#Region "Items"
    Private Sub ItemLoad()
        List.SessionID = SessionID
        ' Loads items for the same SessionID under which Listed stored the chosen list rows.
        List.Item_Get()
        dgcItem.DataSource = List.ItemData
        dgvItem.BestFitColumns()

        ' An empty StageID or "ZZZ" leaves every stage visible. Any other value, such as "S01",
        ' produces the filter ([StageID]='S01').
        If StageID.Equals("") Then Exit Sub
        If StageID.Equals("ZZZ") Then Exit Sub
        Dim Where As String = "([StageID]='" & StageID & "')"
        dgvItem.ActiveFilterString = Where

    End Sub
    Private Sub Selected()
        If Not BefSave(2) Then Exit Sub
        If Not ItemSaved() Then Exit Sub
        ' Setting DialogResult closes a modal form and returns OK, but only after validation and
        ' saving have both succeeded.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

#End Region

#Region "Control"

    Private Sub Me_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ShowFull()
        ' Copies both transaction IDs onto List before any search or item load uses it.
        List.TransID1 = TransID1
        List.TransID2 = TransID2
        Grid()
        FindBarLoad()

        TabPage(1)
    End Sub
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_PrintBar1_ClickAft(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickAft
        ' Because Option Compare Text is on, the button names match regardless of case.
        Select Case sender.Name
            Case "btnPrint"
                TabPage(1)
            Case "btnGrid"
                ' The page changes only after at least one row is checked and the selection is
                ' saved.
                If Not BefSave(1) Then Exit Sub
                If Not Listed() Then Exit Sub
                TabPage(2)

                ItemLoad()
        End Select

    End Sub
    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        Selected()
    End Sub
#End Region

End Class
