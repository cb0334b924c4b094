''' <summary>
''' A dialog that searches orders, loads the item rows for a chosen order, and hands one item row
''' back to the form that opened it. On load, both grids are laid out and the find bar is set up
''' with an ObjectID filter. A find click calls DataFind, which runs the list procedure through the
''' nested MO_FindList and binds the result to the upper grid. Add or a double-click on an order
''' loads its item rows, filtered by the caller's MItemID, MColorID and MSizeID. Select or Edit
''' checks both grids, stores the focused item row in SelectedRow and closes with OK. The caller
''' must set TransID1 and the filter properties before showing the form, because Load reads them.
''' </summary>
Public Class MM_frmMoveM_Get
    Inherits Libs.JS_Form

#Region "Declare"
    ''' <summary>
    ''' Shared by DataFind and LoadItem, so it keeps the order list and the procedure names between
    ''' a search and a later item load.
    ''' </summary>
    Private List As New MO_FindList
    Public Property SessionID As String
    Public Property TransID1 As String
    Public Property TransID2 As String
    Public Property ObjectID As String
    Public Property MItemID As String
    Public Property MColorID As String
    Public Property MSizeID As String
    ''' <summary>
    ''' Read by the caller after an OK result; LoadItem clears it on each reload so an earlier pick
    ''' cannot be returned.
    ''' </summary>
    Public Property SelectedRow As DataRow
#End Region

#Region "Load Form"
    Private Sub GridList()
        With New Libs.JS_GridLayout
            ' The layout is keyed by TransID1, so that property must be set before the form loads.
            .GridID = TransID1
            .GridView = dgvList
            .GridLayout()
        End With

        With dgvList
            .OptionsSelection.MultiSelect = False
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With
    End Sub
    Private Sub GridItem()
        With New Libs.JS_GridLayout
            ' The item grid uses a fixed layout ID instead of the transaction ID, so its columns
            ' are the same for every transaction.
            .GridID = "MMG"
            .GridView = dgvItem
            .GridLayout()
        End With

        With dgvItem
            .OptionsSelection.MultiSelect = False
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With
    End Sub
#End Region

#Region "FindBarLoad"
    Private Sub FindBarLoad()
        Dim Bar As Libs.JS_Find
        ' Prefills the search with a Like match on the caller's ObjectID.
        Bar = New Libs.JS_Find With {.DataField = "ObjectID", .DataFunc = "Like", .DataValue = ObjectID}
        With JS_FindBar1
            .FindDefaultAdd(Bar)
            ' These fixed conditions always apply to the search: iApp at least 3, iClosed equal to
            ' 0, and only rows of the TransID1 transaction.
            .Except = " (M.iApp>=3) AND (M.iClosed=0) AND (M.TransID = '" & TransID1 & "')"
            .FindLoad(TransID1)
            .Find()
        End With
    End Sub
#End Region

#Region "Data Fill"
    ''' <summary>
    ''' Sets both procedure names; StoredItem is only used later by ItemLoad, so a search must run
    ''' before items can be loaded.
    ''' </summary>
    Private Sub DataFind(_Where As String)
        With List
            .TransID1 = TransID1
            .TransID2 = TransID2
            .StoredList = "MM_spOrder_Find"
            .StoredItem = "MM_spMoveM_Get"
            .Where = _Where
            .DataLoad()
        End With
        dgcList.DataSource = List.DataBind
    End Sub
#End Region

#Region "Control"
    ''' <summary>
    ''' With step 1, only the order grid needs a checked row, which is enough to load items; any
    ''' other step also requires a checked item row, so GetItem passes 0 to check both.
    ''' </summary>
    Private Function BefGet(_Step As Byte) As Boolean
        If dgvList.GetSelectedRows.Count <= 0 Then
            Libs.JS_Funs.JS_MsgBox("Anh/Chị chưa chọn Lệnh sản xuất nào cả.", MsgBoxStyle.Information, Libs.JS_MsgImage.Information, Libs.JS_MsgButton.Ok)
            Return False
        End If

        If _Step = 1 Then
            Return True
        End If

        If dgvItem.GetSelectedRows.Count <= 0 Then
            Libs.JS_Funs.JS_MsgBox("Anh/Chị chưa chọn Dòng nguyên liệu nào cả.", MsgBoxStyle.Information, Libs.JS_MsgImage.Information, Libs.JS_MsgButton.Ok)
            Return False
        End If
        Return True
    End Function
#End Region

#Region "Handle Form"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ShowFull()
        CanClose = True
        ' The grids are laid out before FindBarLoad so that results land in configured views.
        GridList()
        GridItem()
        FindBarLoad()
        With JS_ActionBar1
            .AddEnable = True
            .EditEnable = True
            .CloseEnable = True
            .IsAllow = False
        End With
    End Sub
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
#End Region

#Region "Handle Control"
    Private Sub JS_FindBar1_SelectedClick(sender As Object, e As EventArgs) Handles JS_FindBar1.SelectedClick
        If GetItem() Then
            DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If GetItem() Then
            DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickAdd(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        LoadItem()
    End Sub
    Private Sub dgvViewList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        LoadItem()
    End Sub

    ''' <summary>
    ''' Returns the focused item row, not the checked ones; the check in BefGet only ensures that at
    ''' least one row is checked.
    ''' </summary>
    Private Function GetItem() As Boolean
        If BefGet(0) = False Then
            Return False
        Else
            SelectedRow = dgvItem.GetFocusedDataRow
            Return True
        End If
    End Function
    Private Sub LoadItem()
        If BefGet(1) = False Then
            Exit Sub
        End If
        ' The focused order row is used, which may differ from the row that is checked.
        Dim Row = dgvList.GetFocusedDataRow
        With List
            .MOID2 = Row.Item("OrderID")
            .MItemID = MItemID
            .MColorID = MColorID
            .MSizeID = MSizeID
            .ItemLoad()
        End With
        dgcItem.DataSource = List.DataItem
        SelectedRow = Nothing
    End Sub
#End Region

    Private Class MO_FindList
        Public Property TransID1 As String
        Public Property TransID2 As String
        Public Property MOID2 As String
        Public Property MItemID As String
        Public Property MColorID As String
        Public Property MSizeID As String
        Public Property StoredList As String
        Public Property StoredItem As String
        Public Property Where As String
        Public Property DataList As New DataTable
        Public Property DataItem As DataTable
        Public Property DataBind As New BindingSource
        ''' <summary>
        ''' Sends the login ID, TransID1 and the find bar's Where text; the new table is given to
        ''' DataBind so the bound list grid refreshes.
        ''' </summary>
        Public Sub DataLoad()
            'For Searching Order
            With Libs.JS_Common.JS_SVR
                .SqlCmdType = Data.CommandType.StoredProcedure
                .SqlText = StoredList
                .SqlParaClear()
                .SqlParaAdd("@UserID", Libs.JS_Common.JS_LoginID)
                .SqlParaAdd("@TransID", TransID1)
                .SqlParaAdd("@Where", Where)
                DataList = .ReturnDataTable()
                DataBind.DataSource = DataList
            End With
        End Sub
        Public Sub ItemLoad()
            With Libs.JS_Common.JS_SVR
                .SqlCmdType = Data.CommandType.StoredProcedure
                .SqlText = StoredItem
                .SqlParaClear()
                .SqlParaAdd("@MOID2", MOID2)
                .SqlParaAdd("@MItemID", MItemID)
                .SqlParaAdd("@MColorID", MColorID)
                .SqlParaAdd("@MSizeID", MSizeID)
                ' DataItem is replaced rather than bound through a BindingSource, so dgcItem must
                ' be rebound after each ItemLoad, as LoadItem does.
                DataItem = .ReturnDataTable()
            End With
        End Sub
    End Class
End Class
