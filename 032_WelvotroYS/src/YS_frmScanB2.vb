' A form that records barcode scans against a chosen store, using one YS_clsScanB object both to
' save scans and to hold the loaded rows that the grid and action bar share. On load, IniGrid sets
' up the grid layout and a store lookup limited to unlocked stores. FindBar then sets a default
' search on today's ScanDate. A find-bar search reloads the list through DataFind. Pressing Enter
' in the scan box calls Scan, which saves through ListSave, and the delete button removes the
' current row from both the list and its binding.
Imports Welvotro.SVR
Imports DevExpress.XtraGrid.Views


Public Class YS_frmScanB2
    ''' <summary>
    ''' Shared state: Scan sets its barcode and store fields before ListSave, and its ListBind feeds
    ''' both dgcList and JS_ActionBar1, so their positions move together.
    ''' </summary>
    Private Property List As New YS_clsScanB
    ''' <summary>
    ''' Created on the first footer draw and reused; Me_Disposed releases it.
    ''' </summary>
    Private footerFont As Font
    ''' <summary>
    ''' Me_Load calls this before FindBar, so List has its MenuID before the first find runs.
    ''' </summary>
    Private Sub IniGrid()
        dgcList.Dock = DockStyle.Fill

        Dim GridLayout As New Libs.JS_GridLayout
        With GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With

        Dim slkStore As New YS_slkStore
        With slkStore
            .Search = slkStoreID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        List.MenuID = MenuAllow.MenuID
    End Sub
    ''' <summary>
    ''' Binds the grid and the action bar to the same ListBind, which the delete handler relies on
    ''' for position.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        dgvList.ExpandAllGroups()
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    Private Sub FindBar()
        Dim Find1 As New Libs.JS_Find
        With Find1
            .DataField = "ScanDate"
            .DataFunc = "="
            .DataValue = Libs.JS_Common.JS_CurrentDate
        End With

        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(Find1)
            .Except = "((S.iTrans=2) AND (S.PackID=''))"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    ''' <summary>
    ''' Checks the store, then the scan box; the first failing control takes focus and the save is
    ''' refused.
    ''' </summary>
    Private Function BefSave() As Boolean
        If Libs.JS_Funs.JS_ErrorValidate(slkStoreID, "") Then slkStoreID.Focus() : Return False
        If Libs.JS_Funs.JS_ErrorValidate(txtScan, "") Then txtScan.Focus() : Return False
        Return True
    End Function

    ''' <summary>
    ''' Scans pair up through txtBarcode: when it is empty, the scan is sent alone as Barcode1; when
    ''' it holds an earlier scan, that becomes Barcode1 and the new scan Barcode2.
    ''' </summary>
    Private Sub Scan()
        If BefSave() = False Then Exit Sub
        With List
            If txtBarcode.Text.Equals("") Then
                .Barcode1 = txtScan.Text
                .Barcode2 = ""
            Else
                .Barcode1 = txtBarcode.Text
                .Barcode2 = txtScan.Text
            End If

            .StoreID1 = ""
            .StoreID2 = slkStoreID.Text
            .Remark = txtRemark.Text
            .iTrans = 2
            Dim rowData = .ListSave()
            If Not rowData Is Nothing Then
                ' Clears the grid filter so an added row is not hidden by it.
                dgvList.ActiveFilter.Clear()
                With rowData
                    ' Empty RowID and ItemID resets both boxes. Empty RowID with an ItemID keeps
                    ' the first scan in txtBarcode to wait for a second scan. Otherwise the saved
                    ' row is added by RowID.
                    If .Item("RowID").Equals("") AndAlso .Item("ItemID").Equals("") Then
                        txtBarcode.Text = ""
                        txtScan.Text = ""
                    ElseIf .Item("RowID").Equals("") AndAlso (Not .Item("ItemID").Equals("")) Then
                        If txtBarcode.Text.Equals("") Then txtBarcode.Text = txtScan.Text
                        txtScan.Text = ""
                    Else
                        List.ListAdd(.Item("RowID"))
                        txtBarcode.Text = ""
                        txtScan.Text = ""
                        dgvList.ExpandAllGroups()
                    End If
                End With
            End If

        End With
        txtScan.Focus()
    End Sub
#Region "DataGrid"
    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' iStatus is 1 when the list has rows, else 0.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvList_CustomDrawFooterCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.FooterCellCustomDrawEventArgs) Handles dgvList.CustomDrawFooterCell
        ' Built once with size 22 bold, not on every footer paint.
        If footerFont Is Nothing Then footerFont = New Font(e.Appearance.GetFont().FontFamily, 22.0F, FontStyle.Bold)
        e.Appearance.Font = footerFont
        dgvList.FooterPanelHeight = 45
        e.Appearance.ForeColor = Color.Red
    End Sub
#End Region
#Region "EventData"
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        IniGrid()
        FindBar()
        slkStoreID.Focus()
    End Sub
    Private Sub Me_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If footerFont IsNot Nothing Then footerFont.Dispose() : footerFont = Nothing
    End Sub
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyData
            Case Keys.F6
                txtScan.Focus()
        End Select
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub txtScan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtScan.KeyDown
        If e.KeyCode = Keys.Enter Then
            Scan()
            ' Stops the Enter key from being processed further after the scan.
            e.Handled = True
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        If List.ListDel() Then
            ' Removes the row at the position held before the delete. AcceptChanges then commits
            ' the removal in the table. With 3 rows and row 2 deleted, the count becomes 2, 2 is
            ' not below 2, so MoveLast selects position 1.
            List.ListBind.RemoveAt((JS_ActionBar1.PositionOld))
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
        End If
    End Sub
#End Region

End Class
