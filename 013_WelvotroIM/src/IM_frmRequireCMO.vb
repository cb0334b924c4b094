' Runs a three-step selection dialog. The user filters approved, open orders for one transaction
' and object, checks rows, then checks products and then materials. Checked list rows are saved
' under SessionID and TransID1, and List then loads products for that session. Checked products
' are saved and materials loaded the same way, and the checked materials are saved before the
' dialog closes with OK. SessionID links every save to the next load, so the steps must run in
' order, and the print-bar buttons that TabPage enables decide which step a click performs. Option
' Compare Text makes string comparisons here case-insensitive, including the Select Case on
' sender.Name.
Option Compare Text

Public Class IM_frmRequireCMO
    Inherits Libs.JS_Form

#Region "Khai báo"
    ''' <summary>
    ''' Generated once per form instance and reused by every save and load, so all three steps share
    ''' one key.
    ''' </summary>
    Public Property SessionID As String = Libs.JS_Funs.JS_NewID
    Public Property TransID1 As String
    Public Property TransID2 As String
    Public Property TransIV As String
    Public Property ObjectID As String
    ''' <summary>
    ''' Upper bound for the OrderDate grid filter applied in DataFind.
    ''' </summary>
    Public Property MODate As Date
    ''' <summary>
    ''' Shared loader: DataFind reads the order list through it, and ProductLoad and MaterialLoad
    ''' reuse it with SessionID set.
    ''' </summary>
    Private Property List As IM_clsRequireGet = New IM_clsRequireGet
#End Region

#Region " I/FIND - FIND "
#Region "IniGrid"
    ''' <summary>
    ''' Lays out the three grids; the order list gets checkbox multi-selection, and the product and
    ''' material band grids get custom check selection.
    ''' </summary>
    Private Sub IniGrid()
        dgcList.Dock = DockStyle.Fill
        Dim GL As New Libs.JS_GridLayout
        With GL
            .GridID = TransID1
            .GridView = dgvList
            .Layout()
        End With
        dgvList.OptionsSelection.MultiSelect = True
        dgvList.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
        dgvList.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect

        Dim BL As Libs.JS_BandLayout

        '*********************************************************
        dgcProduct.Dock = DockStyle.Fill
        BL = New Libs.JS_BandLayout
        With BL
            .GridID = "MO4IS1"
            .BandGrid = dgbProduct
            .Layout()
        End With
        Dim DC As Libs.JS_GridBand
        DC = dgbProduct
        With DC
            .IsCustomSelection = True

            ' Moves the selection column to visible index 0 so the checkbox sits leftmost; band 0
            ' of the loaded layout must contain a column named ColumnSelection.
            .Bands.Item(0).Columns("ColumnSelection").ColVIndex = 0
        End With

        '***************************************************************

        dgcItem.Dock = DockStyle.Fill
        BL = New Libs.JS_BandLayout
        With BL
            .GridID = "MO4IS2"
            .BandGrid = dgbMaterial
            .Layout()
        End With
        DC = dgbMaterial
        With DC
            .IsCustomSelection = True

            .Bands.Item(0).Columns("ColumnSelection").ColVIndex = 0
        End With

    End Sub
#End Region

#Region "FindBarLoad"
    Private Sub FindBarLoad()
        Dim fnd As New Libs.JS_Find
        With fnd
            .DataField = "BranchID"
            .DataFunc = "Like"
            .DataValue = Libs.JS_Common.JS_BranchID

        End With
        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(fnd)
            ' The fixed filter keeps rows with iApp of 3 or more and iClosed 0 for this TransID1
            ' and ObjectID. The opening "((" is only balanced by the "))" appended two lines
            ' later.
            .Except = "((M.iApp>=3) AND (M.iClosed=0)"
            ' Single quotes are doubled so the IDs stay inside their SQL string literals.
            .Except &= " AND (M.TransID='" & Replace(TransID1, "'", "''") & "')"
            .Except &= " AND (M.ObjectID='" & Replace(ObjectID, "'", "''") & "'))"

            .FindLoad(TransID1)
            .Find()
        End With

    End Sub
#End Region

#End Region

#Region " II/DATA - EVENT "
#Region "DataFind"
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind

        ' This is a view filter, so orders dated after MODate stay in ListBind but are hidden from
        ' the grid.
        dgvList.ActiveFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("[OrderDate] <= ?", MODate)
    End Sub
#End Region

#End Region

#Region " III/LISTING "
#Region "TabPage"
    '1: Danh sách
    '2: Sản phẩm
    '3: Vật tư
    Private Sub TabPage(ByVal iTab As Byte)
        ' Shows exactly one page and sets the bar buttons: tab 1 enables only Grid, tab 2 enables
        ' Print and Grid, tab 3 enables Print and Pivot. Grid therefore acts as Next, Print as
        ' Back, and Pivot as Finish.
        Select Case iTab
            Case 1
                page1.PageVisible = True
                page2.PageVisible = False
                page3.PageVisible = False

                JS_PrintBar1.PrintEnable = False
                JS_PrintBar1.GridEnable = True
                JS_PrintBar1.PivotEnable = False
            Case 2
                page1.PageVisible = False
                page2.PageVisible = True
                page3.PageVisible = False

                JS_PrintBar1.PrintEnable = True
                JS_PrintBar1.GridEnable = True
                JS_PrintBar1.PivotEnable = False
            Case 3
                page1.PageVisible = False
                page2.PageVisible = False
                page3.PageVisible = True

                JS_PrintBar1.PrintEnable = True
                JS_PrintBar1.GridEnable = False
                JS_PrintBar1.PivotEnable = True
        End Select
    End Sub
#End Region

#Region "Lưu danh sách đơn hàng đã chọn"
    ''' <summary>
    ''' Rewrites the saved selection for this session and menu with one MRowID per checked order
    ''' row. It returns DataSave's result, which the caller uses to decide whether to advance.
    ''' </summary>
    Private Function Listed() As Boolean
        'Đối tượng lưu
        Dim SL As New AP.CZ_clsSelectedList
        With SL
            .SessionID = SessionID
            .MenuID = TransID1
            ' Clearing first means returning to step 1 and advancing again replaces the earlier
            ' selection instead of adding to it.
            .DataDel()

            Dim r As DataRow
            For i As Integer = 0 To dgvList.GetSelectedRows.Count - 1
                r = dgvList.GetDataRow(dgvList.GetSelectedRows(i))
                .MRowID = r.Item("MRowID")
                .DataAdd()
            Next
        End With
        Return SL.DataSave
    End Function
#End Region

#Region "BefSave"
    '1: Danh sách
    '2: Sản phẩm
    '3: Vật tư
    Private Function BefSave(ByVal iTab As Byte) As Boolean
        ' Reset so a warning from an earlier attempt is not shown after a valid one.
        JS_PrintBar1.Msg = ""
        If iTab = 1 Then
            If dgvList.GetSelectedRows.Count <= 0 Then
                JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                Return False
            End If
        ElseIf iTab = 2 Then
            If dgbProduct.CheckSelection.SelectedCount <= 0 Then
                JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                Return False
            End If
        ElseIf iTab = 3 Then
            If dgbMaterial.CheckSelection.SelectedCount <= 0 Then
                JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                Return False
            End If
        End If
        Return True
    End Function
#End Region

#Region "Product"
#Region "ProductLoad"
    ''' <summary>
    ''' Runs after Listed has saved the chosen orders, so Product_Get for the same SessionID sees
    ''' them.
    ''' </summary>
    Private Sub ProductLoad()
        With List
            .SessionID = SessionID
            .Product_Get()

            dgcProduct.DataSource = .ProductData
        End With
    End Sub
#End Region

#Region "ProductSaved"
    ''' <summary>
    ''' Saves one item row per checked product, keyed by SessionID only, after clearing the
    ''' session's earlier rows.
    ''' </summary>
    Private Function ProductSaved() As Boolean
        'Đối tượng lưu
        Dim dtBOMQty As New AP.CZ_clsItemList
        With dtBOMQty
            .SessionID = SessionID
            .DataDel()

            For Each Row As DataRow In dgbProduct.CheckSelection.SelectedRows()
                With .DataAdd
                    .Item("SOMRowID") = Row.Item("SOMRowID")
                    .Item("MPMRowID") = Row.Item("MPMRowID")
                    .Item("MOMRowID") = Row.Item("MOMRowID")
                    .Item("SODRowID") = Row.Item("SODRowID")
                    .Item("ViewF3ID") = Row.Item("ViewF3ID")

                    .Item("QtyUM1") = Row.Item("QtyUM1")
                    ' The QtyUM2 slot carries the product's QtyUM1MO value, not a second unit
                    ' quantity.
                    .Item("QtyUM2") = Row.Item("QtyUM1MO")
                End With

                ' Overwritten on every pass, so with three checked rows EntryID ends as the third
                ' row's MOID.
                MenuAllow.EntryID = Row.Item("MOID")
            Next
            Return .DataSave
        End With

    End Function
#End Region

#Region "dgvProduct"
    Private Sub dgvProduct_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbProduct.CustomDrawCell
        'Kiểm tra đối tượng
        If e.Column Is Nothing Then Exit Sub
        ' Negative handles are not data rows, so only real cells are colored.
        If e.RowHandle < 0 Then Exit Sub

        Select Case e.Column.Name
            Case "QtyUM1RM"
                e.Appearance.BackColor = System.Drawing.Color.Tomato
                e.Appearance.BackColor2 = System.Drawing.Color.Tomato

            Case "QtyUM1"
                e.Appearance.BackColor = System.Drawing.Color.Teal
                e.Appearance.BackColor2 = System.Drawing.Color.Teal

        End Select
    End Sub
#End Region
#End Region

#Region "Material"
#Region "MaterialLoad"
    Private Sub MaterialLoad()
        With List
            .SessionID = SessionID
            .Material_Get()

            dgcItem.DataSource = .ItemData
        End With
    End Sub
#End Region

#Region "MaterialSaved"
    ''' <summary>
    ''' Mirrors ProductSaved for materials, storing ViewM3ID in the ViewI3ID slot and sending no
    ''' second quantity.
    ''' </summary>
    Private Function MaterialSaved() As Boolean
        'Đối tượng lưu
        Dim dtBOMQty As New AP.CZ_clsItemList
        With dtBOMQty
            .SessionID = SessionID
            .DataDel()

            For Each Row As DataRow In dgbMaterial.CheckSelection.SelectedRows()
                With .DataAdd
                    .Item("SOMRowID") = Row.Item("SOMRowID")
                    .Item("MPMRowID") = Row.Item("MPMRowID")
                    .Item("MOMRowID") = Row.Item("MOMRowID")
                    .Item("SODRowID") = Row.Item("SODRowID")
                    .Item("ViewF3ID") = Row.Item("ViewF3ID")
                    .Item("ViewI3ID") = Row.Item("ViewM3ID")

                    .Item("QtyUM1") = Row.Item("QtyUM1")
                End With

                MenuAllow.EntryID = Row.Item("MOID")
            Next
            Return .DataSave
        End With

    End Function
#End Region

#Region "MaterialSelected"
    ''' <summary>
    ''' Finishing step: setting DialogResult to OK closes the modal form, and any failed check or
    ''' save leaves it open.
    ''' </summary>
    Private Sub MaterialSelected()
        'Kiểm tra
        If Not BefSave(3) Then Exit Sub

        'Đối tượng lưu
        If Not MaterialSaved() Then Exit Sub

        'Đóng hết Grid
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
#End Region

#Region "dgvMaterial"
    Private Sub dgvMaterial_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbMaterial.CustomDrawCell
        'Kiểm tra đối tượng
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

        Select Case e.Column.Name
            Case "QtyUM1OR"
                e.Appearance.BackColor = System.Drawing.Color.Tomato
                e.Appearance.BackColor2 = System.Drawing.Color.Tomato

            Case "QtyUM1"
                e.Appearance.BackColor = System.Drawing.Color.Teal
                e.Appearance.BackColor2 = System.Drawing.Color.Teal

        End Select
    End Sub
#End Region
#End Region
#End Region

#Region "Formload"
    ''' <summary>
    ''' The transaction IDs are copied to List before FindBarLoad, which runs the first search, and
    ''' the grids are laid out before any data arrives.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ShowFull()
        List.TransID1 = TransID1
        List.TransID2 = TransID2
        List.TransIV = TransIV
        IniGrid()
        FindBarLoad()
        TabPage(1)
    End Sub

#Region "JS_FindBar1"
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        'Tìm kiếm
        DataFind(JS_FindBar1.Where)
    End Sub

#Region "JS_PrintBar1"
    Private Sub JS_PrintBar1_ClickAft(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickAft
        ' Button names are matched without regard to case; sender is late-bound.
        Select Case sender.Name
            Case "btnPrint"
                ' Tab indices are zero-based while TabPage numbers start at 1. Print is disabled
                ' on the first page, so index 1 goes back to the list and index 2 goes back to
                ' products.
                If XtraTabControl1.SelectedTabPageIndex = 1 Then
                    TabPage(1)
                Else
                    TabPage(2)
                End If
            Case "btnGrid"
                ' Grid is disabled on the materials page, so else means index 1: it saves the
                ' checked products and moves to materials.
                If XtraTabControl1.SelectedTabPageIndex = 0 Then
                    If Not BefSave(1) Then Exit Sub

                    If Not Listed() Then Exit Sub

                    TabPage(2)
                    ProductLoad()
                Else
                    If Not BefSave(2) Then Exit Sub

                    If Not ProductSaved() Then Exit Sub

                    TabPage(3)
                    MaterialLoad()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Pivot is enabled only on the materials page, so it triggers the final save.
    ''' </summary>
    Private Sub JS_PrintBar1_ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPivot
        MaterialSelected()
    End Sub
#End Region


#End Region
#End Region

End Class
