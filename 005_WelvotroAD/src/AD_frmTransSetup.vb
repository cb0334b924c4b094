' A form that shows the transaction setup rows from Trans in a grid and lets the user edit them.
' On load the grid layout is set up first, then the data is bound and iStatus is set to 1. The
' action bar's Edit, Save and Undo act only while the transaction tab is selected, and a
' successful save or an undo reloads the rows and sets status 1 again. The IsAuto and IsApp
' headers draw a checkbox from form-level flags. Clicking one of those headers outside status 1
' flips its flag and writes it into every row. Some cells are shaded as disabled when their row's
' IsTrans is false.
Option Compare Text

Imports Welvotro.SVR
Imports Welvotro.AP
Imports Welvotro.Libs
Imports Welvotro.FR
Imports Welvotro.CL
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraEditors.Drawing
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.Utils.Menu

Public Class AD_frmTransSetup
    Private Property Trans As New JS_clsTrans
#Region "--- Khơỉ tạo controls ---"
    Private ReadOnly RepCheckEdit As New RepositoryItemCheckEdit()
#End Region

#Region "--- Khai báo biến hệ thống ---"
    ''' <summary>
    ''' Check-all state of the IsAuto header. A header click flips it and header drawing reads it.
    ''' Reloading the data does not reset it.
    ''' </summary>
    Private IsAuto As Boolean = False
    Private IsApp As Boolean = False
#End Region
#Region "--- Thiết lập form ---"
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ''--- Tạm thời fix để load dữ liệu trên tất cả Tabpage
        For lRow As Integer = tabConfig.TabPages.Count - 1 To 0 Step -1
            tabConfig.SelectedTabPageIndex = lRow
        Next
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GridTrans()
        LoadTrans()
        iStatus = 1
    End Sub

    Private Sub GridTrans()
        dgcTrans.Dock = DockStyle.Fill
        Dim defGrid As New JS_GridLayout With {
            .GridID = MenuAllow.MenuID,
            .GridView = dgvTrans
        }
        defGrid.Layout()
        ''--- Cấu hình loại tiền.
        dgvTrans.Columns("iData").Visible = JS_Common.JS_SetupAP.IsDual
        dgvTrans.OptionsSelection.MultiSelect = True
        dgvTrans.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
        ' Sorting is turned off on these headers, so a click on IsAuto or IsApp only toggles
        ' check-all and does not also re-sort the rows.
        dgvTrans.Columns("IsAuto").OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        dgvTrans.Columns("IsApp").OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        dgvTrans.Columns("iMsg").OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        ''--- Check data header
        AddHandler dgvTrans.CustomDrawColumnHeader, AddressOf dgvTrans_CustomDrawColumnHeader
        ''--- MouseUp header checkbox
        AddHandler dgvTrans.MouseUp, AddressOf dgvTrans_MouseDown
    End Sub
    ''' <summary>
    ''' Nạp dữ liệu nghiệp vụ
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadTrans()
        Trans.DataLoad()
        dgcTrans.DataSource = Trans.ListData
    End Sub

#End Region

#Region "--- Xử lý sự kiện ---"
    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        Dim id As String = tabConfig.SelectedTabPage.Name
        Select Case id
            Case pageTrans.Name : iStatus = 3
        End Select
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        Dim id As String = tabConfig.SelectedTabPage.Name
        Select Case id
            ' The single-line If makes both the status change and the reload depend on DataSave
            ' returning True. On failure the edits stay in the grid.
            Case pageTrans.Name : If Trans.DataSave Then iStatus = 1 : LoadTrans()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Dim id As String = tabConfig.SelectedTabPage.Name
        Select Case id
            Case pageTrans.Name : iStatus = 1 : LoadTrans()
        End Select
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The grid's read-only state follows CanClose each time the action bar status changes.
        dgvTrans.OptionsBehavior.ReadOnly = CanClose
    End Sub

    '--- draw header
    Protected Sub DrawCheckBox(g As Graphics, r As Rectangle, Checked As Boolean)
        ' The shared repository check editor is used to build view info and a painter, so the
        ' header checkbox looks like the grid's own check cells. The GraphicsCache is disposed
        ' once painting is done.
        Dim ViewInfo As CheckEditViewInfo = RepCheckEdit.CreateViewInfo()
        Dim Painter As CheckEditPainter = RepCheckEdit.CreatePainter()
        ViewInfo.EditValue = Checked
        ViewInfo.Bounds = r
        ViewInfo.CalcViewInfo(g)
        Dim args As New ControlGraphicsInfoArgs(ViewInfo, New GraphicsCache(g), r)
        Painter.Draw(args)
        args.Cache.Dispose()
    End Sub
    Private Sub dgvTrans_MouseDown(sender As Object, e As MouseEventArgs)
        ' In status 1, header clicks change neither the flags nor the rows.
        If iStatus = 1 Then Return
        Dim viewInfo As GridView = CType(sender, GridView)
        ' The hit point comes from the current cursor position converted to grid coordinates, not
        ' from the event arguments.
        Dim pt As Point = viewInfo.GridControl.PointToClient(Control.MousePosition)
        Dim info As GridHitInfo = viewInfo.CalcHitInfo(pt)
        If info.InColumn Then
            ' Invalidating the header makes it repaint through CustomDrawColumnHeader with the
            ' toggled flag.
            viewInfo.InvalidateColumnHeader(info.Column)
            Dim IsCheck As Boolean
            Select Case info.Column.Name
                Case "IsAuto"
                    IsAuto = Not IsAuto
                    IsCheck = IsAuto
                Case "IsApp"
                    IsApp = Not IsApp
                    IsCheck = IsApp
                Case Else : Return
            End Select
            ''--- Thực hiện update check all
            For lRow As Integer = 0 To viewInfo.RowCount - 1
                ' Writes the flag into each row handle from 0 to RowCount - 1.
                viewInfo.SetRowCellValue(lRow, info.Column.Name, IsCheck)
            Next
        End If
    End Sub
    '--- draw header
    Private Sub dgvTrans_CustomDrawColumnHeader(sender As Object, e As ColumnHeaderCustomDrawEventArgs)
        ''--- handled fix lỗi null col master
        If e.Column Is Nothing Then Exit Sub

        Dim IsCheck As Boolean

        Select Case e.Column.Name
            Case "IsAuto"
                IsCheck = IsAuto
            Case "IsApp"
                IsCheck = IsApp
            Case Else : Exit Sub
        End Select

        ' Clearing the inner elements drops the default glyphs, so that DrawObject paints only the
        ' background and caption. Setting Handled then stops the default header drawing.
        e.Info.InnerElements.Clear()
        e.Painter.DrawObject(e.Info)
        e.Handled = True

        ' The box is a 20-pixel-wide strip at the header's right edge. For a header at X=100 with
        ' Width=80 it spans x=160 to 180 at full header height.
        Dim r As New Rectangle(e.Bounds.X + e.Bounds.Width - 20, e.Bounds.Y, 20, e.Bounds.Height)
        DrawCheckBox(e.Graphics, r, IsCheck)

    End Sub
    '--- lock data 
    Private Sub dgvTrans_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgvTrans.CustomDrawCell
        ''--- handled fix lỗi null col master
        If e.Column Is Nothing Then Exit Sub
        ''--- chỉ handle body, ko handle header
        If e.RowHandle < 0 Then Exit Sub
        Dim drv As DataRow = dgvTrans.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            Case "CodeID", "IsAuto", "iMsg", "iLoad", "iLoad", "iInherit", "AutoText"
                ' Rows whose IsTrans is false get the disabled colour on both BackColor and
                ' BackColor2 in the listed columns.
                If Not drv("IsTrans") Then
                    e.Appearance.BackColor = AP_GetColorDisable()
                    e.Appearance.BackColor2 = AP_GetColorDisable()
                End If
        End Select
    End Sub
#End Region
End Class
