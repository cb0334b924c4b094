''' <summary>
''' A multi-select picker dialog. The find bar's filter goes through DataFind, which loads List and
''' binds it to the upper grid. Add copies the checked rows into a second grid backed by Saved and
''' records each PrintID in SelectedList. Edit removes the checked rows from that grid and from
''' SelectedList. Save also takes any rows still checked in the list grid and closes with OK, so the
''' caller reads SelectedList; Close returns Cancel.
''' </summary>
Public Class AP_frmItemMulti
    Inherits Libs.JS_Form
    Public Property List As New CZ_clsPrintList
    Public Property SelectedList As New List(Of String)
    ''' <summary>
    ''' Created on the first Add or Save as an empty copy of List.DataList's columns, so it is
    ''' Nothing before that.
    ''' </summary>
    Private Property Saved As DataTable
    Private Sub GridList()
        Me.dgcList.Dock = DockStyle.Fill
        Dim CZLayout As New Libs.JS_GridLayout
        With CZLayout
            .GridID = "CZL"
            .GridView = dgvList
            .Layout()
        End With
        With Me.dgvList
            ' Checkbox row selection is what GetSelectedRows returns in Selected and Delete.
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With
    End Sub
    Private Sub GridSave()
        Dim CZLayout As New Libs.JS_GridLayout
        With CZLayout
            .GridID = "CZL"
            .GridView = dgvSave
            .Layout()
        End With
        With Me.dgvSave
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With
        ' Stays hidden until an Add leaves at least one PrintID in SelectedList.
        Me.dgcSave.Visible = False
    End Sub
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)

        dgcList.DataSource = List.DataList
        JS_ActionBar1.DataSource = List.DataList
    End Sub
    Private Sub ShowModal()
        ' Repositions only when the form is narrower than the working area minus 220, centring it
        ' and then shifting it 110 right; for a 1920 width and a 1000 form, Left becomes 460 + 110
        ' = 570.
        If Me.Width < ((Screen.PrimaryScreen.WorkingArea.Width - 220)) Then

            Me.WindowState = FormWindowState.Normal
            Me.Top = (((Screen.PrimaryScreen.WorkingArea.Height - Me.Height)) / 2) - 15
            Me.Left = (((Screen.PrimaryScreen.WorkingArea.Width - Me.Width)) / 2) + 110

            If Libs.JS_Common.JS_MainForm IsNot Nothing Then Me.Owner = Libs.JS_Common.JS_MainForm
        End If
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        MyBase.iStatus = 1
        ShowModal()
        Me.BackColor = Libs.JS_Common.JS_BackColor
        Me.ForeColor = Libs.JS_Common.JS_ForeColor

        GridList()
        GridSave()
        With JS_ActionBar1
            .AddEnable = True
            .EditEnable = False
            .SaveEnable = True
            .CloseEnable = True
        End With
        ' The find layout key is "CZ" plus ListID; with IsFullLoad the search runs at once on
        ' load.
        Call JS_FindBar1.FindLoad("CZ" & List.ListID)
        JS_FindBar1.Except = List.Except
        If AP_Shared.SetupCL.IsFullLoad = True Then JS_FindBar1.Find()
    End Sub
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_ActionBar1_ClickClose(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickClose
        Me.DialogResult = DialogResult.Cancel
    End Sub
    Private Function BefSave() As Boolean
        ' A negative FocusedRowHandle means no data row has focus, so saving is refused.
        If List.DataList Is Nothing OrElse Not List.DataList.Rows.Count > 0 Then
            With Libs.JS_Common.JS_Msg
                .Msg1 = "Không có dữ liệu để chọn."
                .Msg2 = "Nothing to select"
            End With
            JS_ActionBar1.Msg = Libs.JS_Common.JS_Msg
            Return False
        ElseIf Me.dgvList.FocusedRowHandle < 0 Then
            With Libs.JS_Common.JS_Msg
                .Msg1 = "Anh/Chị phải chọn 1 mã danh mục."
                .Msg2 = "Please select as least one row"
            End With
            JS_ActionBar1.Msg = Libs.JS_Common.JS_Msg
            Return False
        End If
        Return True
    End Function
    Private Sub Selected()


        If Saved Is Nothing Then
            ' Clone copies the schema only, so JS_CopyRow can fill new rows with matching columns.
            Saved = List.DataList.Clone()
        End If
        For i As Integer = 0 To Me.dgvList.GetSelectedRows.Count - 1
            Dim r As DataRow
            r = Me.dgvList.GetDataRow(Me.dgvList.GetSelectedRows(i))
            ' Skips a PrintID that is already chosen, so adding the same row twice keeps one copy
            ' in Saved.
            If Not SelectedList.Contains(r("PrintID")) Then
                SelectedList.Add(r("PrintID"))
                Dim rn As DataRow = Saved.NewRow
                Libs.JS_Data.JS_CopyRow(r, rn)
                Saved.Rows.Add(rn)
            End If
        Next

        ' Clearing both selections keeps a later Add or Save from seeing stale checks.
        Me.dgvList.ClearSelection()
        Me.dgvSave.ClearSelection()
    End Sub
    Private Sub Delete()
        For i As Integer = 0 To Me.dgvSave.GetSelectedRows.Count - 1
            Dim r As DataRow
            r = Me.dgvSave.GetDataRow(Me.dgvSave.GetSelectedRows(i))
            ' IDs are removed before DeleteSelectedRows, while the selected handles still point at
            ' these rows.
            If SelectedList.Contains(r("PrintID")) Then
                SelectedList.Remove(r("PrintID"))
            End If
        Next
        Me.dgvSave.DeleteSelectedRows()
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        Selected()
        dgcSave.DataSource = Saved
        dgcSave.Visible = SelectedList.Count > 0
        JS_ActionBar1.EditEnable = dgcSave.Visible
        If dgcSave.Visible = True Then
            ' Auto-hides the dock panel once chosen rows exist, leaving room for the save grid.
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        Else
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
        End If
    End Sub


    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        Delete()
        dgcSave.Visible = SelectedList.Count > 0
        JS_ActionBar1.EditEnable = dgcSave.Visible
        If dgcSave.Visible = True Then
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        Else
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
        End If
    End Sub


    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        JS_ActionBar1.SaveEnable = True
        If BefSave() = False Then Exit Sub
        ' Rows that are still checked but not yet added are copied in before the dialog returns
        ' OK.
        Selected()
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
