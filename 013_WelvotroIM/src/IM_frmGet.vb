Option Compare Text
Imports DevExpress.XtraGrid.Views.Base
''' <summary>
''' The pickers that bring the open lines of other documents into a stock voucher, as
''' IM_frmInsideGII does: page 1 lists the source documents (find bar on branch and object, dated up
''' to the voucher's date), page 2 their lines; the ticked lines go to CZ_tblItemList under
''' SessionID, and the caller loads them from there. Each picker (IM_frmGets.vb) names its data
''' class (IM_clsInsideGet, IM_clsMoveGet, IM_clsAlterGet or IM_clsRequireGet) and the source type.
''' </summary>
Public Class IM_frmGet : Inherits Libs.JS_Form
    Public Property ObjectID As String = ""
    Public Property TransID1 As String = ""
    Public Property TransID2 As String = ""
    Public Property TransIV As String = ""
    ''' <summary>The branch the source documents go to, when they go between branches.</summary>
    Public Property BranchID2 As String = ""
    Public ReadOnly Property SessionID As String
        Get
            Return List.SessionID
        End Get
    End Property
    Protected Property BranchID As String = Libs.JS_Common.JS_BranchID
    Protected Property ObjectField As String = "ObjectID"
    Protected Property DateTo As Date = Date.MaxValue
    Protected Property List As Object
    Private Property Calc As New AP.AP_QtyCalc

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        With New Libs.JS_GridLayout
            .GridID = "G" & TransID1
            .GridView = dgvList
            .Layout()
        End With
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.[True]
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With
        dgcItem.Dock = DockStyle.Fill
        With New Libs.JS_BandLayout
            .GridID = TransID1 & "2" & TransID2
            .BandGrid = dgbItem
            .Layout()
        End With
        dgbItem.IsCustomSelection = True
    End Sub

    Private Sub FindBarLoad()
        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(New Libs.JS_Find With {.DataField = "BranchID", .DataFunc = "Like", .DataValue = BranchID})
            If BranchID2 <> "" Then .FindDefaultAdd(New Libs.JS_Find With {.DataField = "BranchID2", .DataFunc = "Like", .DataValue = BranchID2})
            .FindDefaultAdd(New Libs.JS_Find With {.DataField = ObjectField, .DataFunc = "Like", .DataValue = ObjectID})
            ' Approved documents that are still open (IM's own sources: of the picker's type).
            .Except = "((iApp>=3) AND (iClosed=0)" & If(TransID1 Like "I[SRX]", " AND (TransID='" & TransID1 & "')", "") & ")"
            .FindLoad("G" & TransID1)
            .Find()
        End With
    End Sub

    Private Sub DataFind(where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        If DateTo < Date.MaxValue Then dgvList.ActiveFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("[DocumentDate] <= ?", DateTo)
    End Sub

    ''' <summary>Page 1 (documents) or 2 (lines): Print goes back, Grid goes on, Pivot chooses.</summary>
    Private Sub TabPage(iTab As Byte)
        page1.PageVisible = iTab = 1 : page2.PageVisible = iTab = 2
        JS_PrintBar1.PrintEnable = iTab = 2
        JS_PrintBar1.GridEnable = iTab = 1
        JS_PrintBar1.PivotEnable = iTab = 2
    End Sub

    Private Function Listed() As Boolean
        With New AP.CZ_clsSelectedList
            .SessionID = SessionID
            .MenuID = TransID1
            .DataDel()
            For Each i As Integer In dgvList.GetSelectedRows
                Dim row As DataRow = dgvList.GetDataRow(i)
                .MRowID = row("MRowID")
                .DataAdd()
                MenuAllow.EntryID = row("DocumentID")
            Next
            Return .DataSave()
        End With
    End Function

    ''' <summary>Each ticked line with the columns it shares with CZ_tblItemList.</summary>
    Private Function ItemSaved() As Boolean
        With New AP.CZ_clsItemList
            .SessionID = SessionID
            .DataDel()
            For Each row As DataRow In dgbItem.CheckSelection.SelectedRows()
                Dim r As DataRow = .DataAdd
                For Each c As DataColumn In r.Table.Columns
                    If c.ColumnName = "SessionID" OrElse Not row.Table.Columns.Contains(c.ColumnName) Then Continue For
                    If Not IsDBNull(row(c.ColumnName)) Then r(c.ColumnName) = row(c.ColumnName)
                Next
            Next
            Return .DataSave()
        End With
    End Function

    Private Function BefSave(iTab As Byte) As Boolean
        JS_PrintBar1.Msg = ""
        If (iTab = 1 AndAlso dgvList.GetSelectedRows.Count <= 0) OrElse (iTab = 2 AndAlso dgbItem.CheckSelection.SelectedCount <= 0) Then
            JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
            Return False
        End If
        Return True
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The data class takes the picker's source and target types (those of its properties it has).
        For Each name As String In {"TransID1", "TransID2", "TransIV"}
            Dim p = List.GetType().GetProperty(name)
            If p IsNot Nothing Then p.SetValue(List, CallByName(Me, name, CallType.Get))
        Next
        Grid()
        FindBarLoad()
        TabPage(1)
        Calc.QtyUM3 = "QtyUM3"
    End Sub

    Private Sub dgbItem_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles dgbItem.CellValueChanged
        Select Case e.Column.Name
            Case "QtyUM1", "QtyUM2", "QtyUM3"
                If Calc.IsCalculating Then Exit Sub
                Calc.IsCalculating = True
                Calc.CalcQty(dgbItem.GetDataRow(e.RowHandle), e.Column.Name)
                Calc.IsCalculating = False
        End Select
    End Sub

    Private Sub JS_FindBar1_FindClick(sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_PrintBar1_ClickAft(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickAft
        Select Case sender.Name
            Case "btnPrint" : TabPage(1)
            Case "btnGrid"
                If Not BefSave(1) OrElse Not Listed() Then Exit Sub
                TabPage(2)
                List.Item_Get()
                dgcItem.DataSource = List.ItemData
        End Select
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        If BefSave(2) AndAlso ItemSaved() Then DialogResult = DialogResult.OK
    End Sub
End Class
