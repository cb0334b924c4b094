' Shows margin figures from MM_clsMargin in a banded grid that can be edited but never grown or
' shrunk. On Load the band layout is built first, then the data is loaded and bound to both the
' grid and the action bar. iStatus links the parts: binding sets it to 0 or 1 and Edit sets it to
' 3. Whenever the action bar reports a status change, the grid becomes editable only when iStatus
' is above 1. Undo, and Save when it succeeds, reload the data from List.
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.BandedGrid
Public Class MM_frmMargin
    Private Property List As MM_clsMargin
    Public Sub New()
        MyBase.New()
        ' List is created before InitializeComponent, so it already exists when Load calls
        ' DataLoad and any handler reads ListData.
        List = New MM_clsMargin
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Restores the saved layout for this menu ID, then nests bands by column field name, so the
    ''' named columns must exist in dgbList.
    ''' </summary>
    Private Sub Grid()
        Dgclist.Dock = DockStyle.Fill

        Dim LayoutBaned As New JS_BandedLayout
        With LayoutBaned
            .GridID = Me.MenuAllow.MenuID
            .BandedGrid = Me.dgbList
            .Layout()
        End With

        ' With As New, VB creates a separate band for each listed variable.
        Dim N0, N1 As New JS_HeaderBand
        With dgbList.BandScroll  ' Band dọc
            .Caption = "Sản xuất"
            .VisibleIndex = 1
            .Children.Add(N0)
            .Children.Add(N1)
        End With
        With N0
            .Caption = "Nguyên liệu sử dụng"
            .VisibleIndex = 0
            .Columns.Add(Me.dgbList.Columns("OverME1"))
            .Columns.Add(Me.dgbList.Columns("OverME2"))
        End With
        With N1
            .Caption = "Sản phẩm"
            .VisibleIndex = 1
            .Columns.Add(Me.dgbList.Columns("OverMF"))
        End With

        Dim N2, N3, N4 As New JS_HeaderBand
        With N2
            .Caption = "Gửi gia công"
            .VisibleIndex = 2
            .Children.Add(N3)
            .Children.Add(N4)
        End With
        With N3
            .Caption = "Nguyên liệu sử dụng"
            .VisibleIndex = 0
            .Columns.Add(Me.dgbList.Columns("OverOE1"))
            .Columns.Add(Me.dgbList.Columns("OverOE2"))
        End With
        With N4
            .Caption = "Sản phẩm"
            .VisibleIndex = 1
            .Columns.Add(Me.dgbList.Columns("OverOF"))
        End With

        With Me.dgbList
            .BandFixed.Caption = "Nhóm hàng"
            .BandScroll.Caption = "Sản xuất"
            .Bands.Add(N2)
        End With

    End Sub

    Private Sub DataLoad()
        List.ListLoad()
        DgcList.DataSource = List.ListData
        JS_ActionBar1.DataSource = List.ListData
        ' The grid and the action bar are bound to the same ListData table.
        dgbList.BestFitColumns()
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Grid()
        Call DataLoad()
    End Sub

    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgbList.DataSourceChanged
        ' A table with rows gives 1 and an empty one gives 0, and both keep the grid read-only.
        iStatus = IIf(List.ListData.Rows.Count > 0, 1, 0)
    End Sub


    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3 'Sua
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        With List
            ' Reloads only when ListSave returns True, so after a failed save the user's edits
            ' stay in the grid.
            If .ListSave Then
                Call DataLoad()
            End If
        End With

    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Call DataLoad()
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        With dgbList
            ' For example, iStatus 3 makes the grid editable and 0 or 1 makes it read-only, while
            ' adding and deleting rows stay off at every status.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .ActiveFilter.Clear()
        End With
    End Sub

End Class
