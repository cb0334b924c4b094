' Lets the user choose a period and a job, then view and edit the list of items attached to that
' job in a second grid. One shared List object carries the dates and JobID; each handler copies
' them from the period control and txtJobID before calling a load, auto, import, delete or save
' method on it. The job grid is read-only, and its current row drives txtJobID, so moving through
' jobs reloads the items. iStatus, set here and read in StatusChanged, controls whether the item
' grid and the other controls can be used.
Option Compare Text
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs
Imports Welvotro.AP.AP_frmFilter
Imports Welvotro.AP.AP_frmFilter_Code

Public Class MZ_frmJobAllo

#Region "Declare variables"
    ''' <summary>
    ''' Read only in JobGrid, which runs on Load, so PeriodID, Date1 and Date2 must be set before
    ''' the form is shown.
    ''' </summary>
    Public Property PeriodID As String
    Public Property Date1 As DateTime
    Public Property Date2 As DateTime
    ''' <summary>
    ''' Shared by every handler; Date1, Date2 and JobID on it must be current before any of its
    ''' methods run, which is why each handler copies them first.
    ''' </summary>
    Private Property List() As New MZ_clsJobAllo
#End Region

#Region "Loadfrm"
    Private Sub JobGrid()
#Region "1. Set Grid Design"
        Dim JS_GLayout As New JS_GridLayout
#Region "   1.1. Main Information"
        With JS_GLayout
            ' The "J" suffix here and "I" in ItemGrid keep the two grid layouts apart under the
            ' same MenuID.
            .GridID = MenuAllow.MenuID & "J"
            .GridView = dgvJob
            .Layout()
        End With
#End Region

#Region "   1.2. Set Properties"
        With Me.dgvJob
            .OptionsBehavior.ReadOnly = True
            .OptionsCustomization.AllowSort = False
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
        End With
#End Region

#End Region

#Region "2. Binding Layout/Filters"
#Region "  2.1. PeriodDate control"
        With AP_PeriodDate1
            ' The period dates can be edited only when JS_IsWelvotro is set or iSPC is 10.
            .Date1Enable = Welvotro.Libs.JS_Common.JS_IsWelvotro OrElse MenuAllow.iSPC = 10
            .Date2Enable = Welvotro.Libs.JS_Common.JS_IsWelvotro OrElse MenuAllow.iSPC = 10
            .iRange = 0
            .DataLoad()
            ' With an empty PeriodID, the period and dates that DataLoad set stay in place.
            If JS_Funs.JS_IsNull(PeriodID, "").Equals("") = False Then
                .PeriodID = PeriodID
                .Date1 = Date1
                .Date2 = Date2
            End If
        End With
#End Region

#End Region

    End Sub
    ''' <summary>
    ''' Loads the jobs for the period and the JobID filter, then points the job grid and the action
    ''' bar at the same JobBind.
    ''' </summary>
    Private Sub JobData()
        With List
            .Date1 = AP_PeriodDate1.Date1 : .Date2 = AP_PeriodDate1.Date2 : .JobID = txtJobID.Text
            .JobLoad()
        End With
        Me.dgcJob.DataSource = List.JobBind
        Me.JS_ActionBar1.DataSource = List.JobBind
        ' Bindings are added only on the first call; adding a second binding to the same Text
        ' property would make WinForms throw.
        If Me.txtJobID.DataBindings.Count > 0 Then Exit Sub
        ' With this binding, txtJobID follows the current job row, so txtJobID_TextChanged reloads
        ' the items when the user moves through the job grid.
        Me.txtJobID.DataBindings.Add(New Binding("Text", List.JobBind, "JobID", True))
        Me.txtJobName1.DataBindings.Add(New Binding("Text", List.JobBind, "JobName1", True))

    End Sub
    ''' <summary>
    ''' Returns False if txtJobID fails validation or the period is invalid. On success it copies
    ''' the dates and JobID into List, so callers can use List directly.
    ''' </summary>
    Private Function BefSave() As Boolean
        If Welvotro.Libs.JS_Funs.JS_ErrorValidate(Me.txtJobID) Then Return False
        If AP_PeriodDate1.IsErrorPeriod() Then Return False
        With List
            .Date1 = AP_PeriodDate1.Date1 : .Date2 = AP_PeriodDate1.Date2
            .JobID = txtJobID.Text
        End With
        Return True
    End Function

    Private Sub ItemGrid()
#Region "1. Set Grid Design"
        Dim JS_GLayout As New JS_GridLayout
#Region "   1.1. Main Information"
        With JS_GLayout
            .GridID = MenuAllow.MenuID & "I"
            .GridView = dgvItem
            .Layout()
        End With
#End Region

#Region "   1.2. Set Properties"
        With Me.dgvItem
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsSelection.MultiSelect = True
        End With
#End Region

#End Region

    End Sub
    Private Sub ItemData()
        With List
            .Date1 = AP_PeriodDate1.Date1 : .Date2 = AP_PeriodDate1.Date2
            .JobID = txtJobID.Text
            .ItemLoad()
        End With
        Me.dgcItem.DataSource = List.ItemList
    End Sub
    ''' <summary>
    ''' No data is loaded here; the grids stay empty until btnData is clicked.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        JobGrid()
        ItemGrid()

        ' The third argument becomes the menu item's Tag, which btnAuto_MenuItemClick matches.
        btnAuto.MenuItemAdd("btnAuto1", "Lấy theo phiếu nhập SX: Tất cả TTCP", "Auto1", My.Resources.Notes2, False)
        btnAuto.MenuItemAdd("btnAuto2", "Lấy theo phiếu nhập SX: TTCP đang chọn", "Auto2", My.Resources.Notes2, False)
        btnAuto.MenuItemAdd("btnAuto3", "Khai báo hệ số phân bổ mặc định.", "Auto3", My.Resources.Notes2, True)

    End Sub
    Private Sub dgvJob_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvJob.DataSourceChanged
        ' 1 when the period has jobs and 0 when it has none.
        iStatus = IIf(List.JobBind.Count > 0, 1, 0)
    End Sub
    Private Sub btnData_Click(sender As Object, e As EventArgs) Handles btnData.Click
        With List
            .Date1 = AP_PeriodDate1.Date1 : .Date2 = AP_PeriodDate1.Date2
            .JobID = txtJobID.Text
        End With
        JobData()
        ItemData()
    End Sub
    ''' <summary>
    ''' Reloads only the items, not the jobs, for the newly selected job.
    ''' </summary>
    Private Sub txtJobID_TextChanged(sender As Object, e As EventArgs) Handles txtJobID.TextChanged
        With List
            .Date1 = AP_PeriodDate1.Date1 : .Date2 = AP_PeriodDate1.Date2
            .JobID = txtJobID.Text
        End With
        ItemData()
    End Sub
    Private Sub btnItem_Click(sender As Object, e As EventArgs) Handles btnItem.Click
        Dim fList As New Welvotro.AP.AP_frmPrintList
        With fList
            .Listed.ListID = "MZJ"
            .Listed.FilterID = "MZJ"
            .Listed.MenuID = "MZJ"
            ' Builds the Except condition from PeriodID2 and IsManu=1. Quotes are doubled so a
            ' period ID such as A'B becomes A''B and stays inside the SQL literal.
            .Listed.Except = "((F.PeriodID='" & Replace(AP_PeriodDate1.PeriodID2, "'", "''") & "') AND (F.IsManu=1))"
            ' On cancel nothing is added.
            If .ShowDialog = DialogResult.OK Then
                Dim tblSrc As DataTable = .Listed.DataSaved
                ' Each picked row becomes a new item for the current job: PrintID maps to ItemID
                ' and PrintName to ItemName1, and Ratio1, Ratio2 and Ratio7 start at 1. The rows
                ' stay in ItemList until ClickSave calls ItemSave.
                For Each tblRow As DataRow In tblSrc.Rows
                    Dim rowNew As DataRow = List.ItemList.NewRow
                    With rowNew
                        .Item("JobID") = txtJobID.Text
                        .Item("ItemID") = tblRow("PrintID")
                        .Item("ItemName1") = tblRow("PrintName")
                        .Item("UMID1") = tblRow("UMID1")
                        .Item("Ratio1") = 1
                        .Item("Ratio2") = 1
                        .Item("Ratio7") = 1
                    End With
                    List.ItemList.Rows.Add(rowNew)
                Next
            End If
        End With
    End Sub
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        Dim frm As New AP_ImportExcel
        With frm
            .Excel = MenuAllow.MenuID & ".xlsx"
        End With
        If frm.ShowDialog = DialogResult.OK Then
            JS_Funs.JS_WaitFormShow()
            ' The item grid is reloaded only when the import reports success.
            If List.ItemImp() Then ItemData()
            JS_Funs.JS_WaitFormClose()
        End If
        frm.Dispose()
    End Sub

    Private Sub btnAuto_MenuItemClick(sender As Object, e As EventArgs) Handles btnAuto.MenuItemClick
        ' A validation failure stops all three options, including Auto3.
        If BefSave() = False Then Exit Sub
        ' Tag is read late-bound from sender and compared with the tags given in Me_Load.
        Select Case sender.Tag
            Case "Auto1"
                With List
                    .Date1 = AP_PeriodDate1.Date1 : .Date2 = AP_PeriodDate1.Date2
                    ' Auto1 clears JobID before ItemAuto, while Auto2 passes the current job.
                    .JobID = ""
                End With
                If List.ItemAuto() Then
                    ItemData()
                    JS_Funs.JS_MsgBox("Đã tạo cấu trúc phân bổ TTCP - Sản phẩm" & vbCrLf &
                                      "cho tất cả Sản phẩm có nhập kho SX," & vbCrLf &
                                      "nhưng chưa có khai báo cấu trúc phân bổ.",
                                      MsgBoxStyle.OkOnly, Libs.JS_MsgImage.Information, Libs.JS_MsgButton.Close)
                End If
            Case "Auto2"
                With List
                    .Date1 = AP_PeriodDate1.Date1 : .Date2 = AP_PeriodDate1.Date2
                    .JobID = txtJobID.Text
                End With
                If List.ItemAuto() Then
                    ItemData()
                    JS_Funs.JS_MsgBox("Đã tạo cấu trúc phân bổ TTCP - Sản phẩm" & vbCrLf &
                                      "cho Sản phẩm có nhập kho SX của TTCP: " & List.JobID & "," & vbCrLf &
                                      "nhưng chưa có khai báo cấu trúc phân bổ.",
                                      MsgBoxStyle.OkOnly, Libs.JS_MsgImage.Information, Libs.JS_MsgButton.Close)
                End If
            Case "Auto3"
                ' Auto3 opens a dialog for the current job and changes nothing in List.
                Dim fDefault As New MZ_frmJobDefault
                With fDefault
                    .JobID = txtJobID.Text
                    .JobName = txtJobName1.Text
                    .MenuAllow = MenuAllow.Clone
                    .ShowDialog()
                End With
        End Select
    End Sub
    Private Sub btnAuto_Click(sender As Object, e As EventArgs) Handles btnAuto.Click
        btnAuto.MenuItemShow()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If BefSave() = False Then Exit Sub
        ' Called with no ID list; the items are reloaded only when it returns True.
        If List.ItemDel() = False Then Exit Sub
        ItemData()
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If BefSave() = False Then Exit Sub
        With List
            .Date1 = AP_PeriodDate1.Date1 : .Date2 = AP_PeriodDate1.Date2 : .JobID = txtJobID.Text
        End With
        JobData()
        ItemData()
        ' Set after JobData and ItemData, so the status changes made by the reload come first and
        ' 3 is what remains.
        iStatus = 3
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Re-runs ItemLoad, so rows edited, added or deleted in the grid since the last save are
        ' replaced by the stored list.
        ItemData()
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' While CanClose is False, the period, the job grid, Excel import, the auto menu and
        ' reload are all disabled, so List's dates and JobID cannot change in the middle of an
        ' edit.
        AP_PeriodDate1.Enabled = CanClose : dgcJob.Enabled = CanClose : btnExcel.Enabled = CanClose : btnAuto.Enabled = CanClose
        btnData.Enabled = CanClose
        With dgvItem
            ' The 0 or 1 from IIf converts to Boolean: after Edit (iStatus 3) ReadOnly is False,
            ' and at iStatus 1 or 0 it is True.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, 0, 1)
            .OptionsView.ShowAutoFilterRow = True : .OptionsCustomization.AllowSort = True
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' ItemSave runs before ItemDel, which then deletes the stored rows that the grid no longer
        ' holds, so a failed write leaves them. If either returns False, iStatus stays as it is and
        ' the grid is not reloaded.
        If List.ItemSave() = False Then Exit Sub
        ' Passes the remaining ItemIDs joined by commas; for grid rows A and B the argument is
        ' "A,B".
        If List.ItemDel(String.Join(",", List.ItemList.Rows.Cast(Of DataRow).Select(Function(r) r("ItemID")))) = False Then Exit Sub
        ' Setting iStatus back to 1 before the reload leaves the item grid read-only again.
        iStatus = 1
        ItemData()
    End Sub
    Private Sub btnData_ControlRemoved(sender As Object, e As Windows.Forms.ControlEventArgs) Handles btnData.ControlRemoved

    End Sub
#End Region

End Class
