' Loads item rows into a grid using the find bar's conditions, which default to IsLocked = 0 and
' iItem = 7. The user assigns a series to each row from a combo that lists only unlocked series,
' and checks each row's item group against the chosen series' group before saving. The base form's
' iStatus controls editing: 0 after load, 1 or 0 after binding depending on row count, and 3 after
' Edit. Cell-change copying and grid editing happen only when iStatus is above 1. Load must run
' Grid and FindBarLoad before any search.
Option Compare Text

Imports DevExpress.XtraGrid.Views.Base
Imports Welvotro.Libs

Public Class CL_frmSeriesMapping
    Private _List As CL_clsItemMapping
    ''' <summary>
    ''' Holds the mapping list object. Its Where, ListLoad, ListData and SeriesSave do all the
    ''' loading and saving; it is created in New before InitializeComponent.
    ''' </summary>
    Private Property List() As CL_clsItemMapping
        Get
            Return Me._List
        End Get
        Set(ByVal value As CL_clsItemMapping)
            Me._List = value
        End Set
    End Property
    Public Sub New()
        Me.List = New CL_clsItemMapping
        ' This call is required by the designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Applies the saved grid layout keyed by MenuAllow.MenuID, then fills the SeriesID column's
    ''' combo editor with unlocked series only.
    ''' </summary>
    Private Sub Grid()
        Me.dgcList.Dock = DockStyle.Fill
        Dim _Grid As New JS_GridLayout
        Dim _cbo As JS_ComboX
        Dim _cmb As CL_cmbItemSeries
        With _Grid
            .GridID = MenuAllow.MenuID
            .GridView = Me.dgvList
            .GridLayout()
        End With
        _Grid = Nothing

        With Me.dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.False
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        End With

        Me.DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide

        _cbo = TryCast(Me.dgvList.Columns("SeriesID").ColumnEdit, JS_ComboX)
        _cmb = New CL_cmbItemSeries
        With _cmb
            .ComboX = _cbo
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' Both default conditions are added before FindLoad, so the first search returns only rows
    ''' with IsLocked = 0 and iItem = 7.
    ''' </summary>
    Private Sub FindBarLoad()
        '---------------------------------------------
        Dim _Find As New JS_Find
        With _Find
            .DataField = "IsLocked"
            .DataFunc = "="
            .DataValue = 0
        End With
        '-------------------------------------------
        Dim _FindiItem As New JS_Find
        With _FindiItem
            .DataField = "iItem"
            .DataFunc = "="
            .DataValue = 7
        End With
        '-------------------------------------------
        With JS_FindBar1
            .IsLockNoneFind = True
            .FindDefaultAdd(_Find)
            .FindDefaultAdd(_FindiItem)

            .FindLoad(MenuAllow.MenuID)
        End With
    End Sub

    ''' <summary>
    ''' Clears sorting, reloads with the find bar's Where, and binds the result to the grid and the
    ''' action bar; the grid binding raises DataSourceChanged, which resets iStatus.
    ''' </summary>
    Private Sub DataFind()

        Me.dgvList.ClearSorting()

        'Load lưới
        Me.List.Where = Me.JS_FindBar1.Where
        Me.List.ListLoad()
        Me.dgcList.DataSource = Me.List.ListData
        Me.JS_ActionBar1.DataSource = Me.List.ListData

        Me.dgvList.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Returns False when any row fails. For example, a row with ItemGrpID "A" whose chosen series
    ''' has group "B" (stored in ItemGrpIDS) gets a SeriesID cell error plus a row error, so the
    ''' table has errors and saving stops.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim _Result As Boolean = True

        Me.dgvList.ErrorReset()

        Dim _Datas = Me.List.ListData
        For i As Integer = 0 To _Datas.Rows.Count - 1
            _Datas.Rows(i).ClearErrors()

            ' Object.Equals compares ordinally, so Option Compare Text does not apply to this
            ' check.
            If _Datas.Rows(i).Item("SeriesID").Equals("") Then Continue For

            'Kiem tra nhom hang
            If Not _Datas.Rows(i).Item("ItemGrpID").Equals(_Datas.Rows(i).Item("ItemGrpIDS")) Then
                _Datas.Rows(i).SetColumnError("SeriesID", "Anh/Chị chọn mã dòng hàng không đúng.")
            End If

            If _Datas.Rows(i).HasErrors Then
                _Datas.Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End If

        Next i

        If _Datas.HasErrors Then _Result = False
        _Datas = Nothing
        Return _Result
    End Function

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Grid()
        Me.FindBarLoad()
        MyBase.iStatus = 0
    End Sub

    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' One or more rows gives status 1 and an empty table gives 0; both keep the grid
        ' read-only.
        MyBase.iStatus = IIf(Me.List.ListData.Rows.Count > 0, 1, 0)
    End Sub

    Private Sub dgvList_CellValueChanged(ByVal sender As System.Object, ByVal e As CellValueChangedEventArgs) Handles dgvList.CellValueChanged
        ' Changes made while status is 0 or 1 are ignored; copying happens only after Edit has set
        ' status 3.
        If MyBase.iStatus <= 1 Then Exit Sub

        Dim _Row As DataRow = Me.dgvList.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            Case "SeriesID"
                Dim _cbo As JS_ComboX = TryCast(Me.dgvList.Columns(e.Column.Name).ColumnEdit, JS_ComboX)
                If _cbo Is Nothing Then Exit Sub

                Dim _SeriesID = CStr(Me.dgvList.GetRowCellValue(e.RowHandle, e.Column.Name))
                ' The lookup returns Nothing when the ID is not in the combo's list, and the row
                ' is then left unchanged.
                Dim _dtv = _cbo.GetDataSourceRowByKeyValue(_SeriesID)
                If _dtv Is Nothing Then Exit Sub
                With _Row
                    .Item("SeriesName1") = _dtv.Item("SeriesName1")
                    ' ItemGrpIDS is the value that IsCheckDetail compares with ItemGrpID.
                    .Item("ItemGrpIDS") = _dtv.Item("ItemGrpID")
                End With
        End Select
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        Me.DataFind()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        MyBase.iStatus = 3
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not Me.IsCheckDetail Then Exit Sub

        With Me.List
            ' Reloads from the list only when SeriesSave returns True; on False the edited rows
            ' stay in the grid.
            If .SeriesSave Then Me.DataFind()
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Reruns the find bar's search.
        Me.JS_FindBar1.Find()
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_Common.JS_ErrorPro.Clear()

        ' The find bar and sorting are enabled only while the base form reports CanClose.
        Me.JS_FindBar1.Enabled = MyBase.CanClose

        With Me.dgvList
            ' The grid is editable only when status is above 1.
            .OptionsBehavior.ReadOnly = IIf(MyBase.iStatus <= 1, True, False)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = MyBase.CanClose
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .ActiveFilter.Clear()
        End With
    End Sub

End Class
