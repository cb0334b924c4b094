''' <summary>
''' A barcode scanning screen that records scanned items against a store and lists them in a grouped
''' grid. On load it lays out the grid, fills the store lookup and runs a default find for today's
''' scans. Pressing Enter in txtScan validates the inputs, fills List and saves through ListSave.
''' The returned row decides whether to add it to the list or keep the first barcode for a second
''' scan. The grid and the action bar both bind to List.ListBind, and iStatus follows
''' List.ListCount.
''' </summary>
Public Class YS_frmScanB1
    Inherits Libs.JS_Form
    Private Property List As YS_clsScanB = New YS_clsScanB
    ''' <summary>
    ''' Created on the first footer draw, reused for later draws, and disposed with the form.
    ''' </summary>
    Private footerFont As Font
#Region "Initialize"
    Private Sub IniGrid()
        dgcList.Dock = DockStyle.Fill

        Dim gl As Libs.JS_GridLayout = New Libs.JS_GridLayout
        With gl
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        Dim sl As YS_slkStore
        sl = New YS_slkStore
        With sl
            .Search = slkStoreID
            ' Only unlocked stores can be chosen.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        List.MenuID = MenuAllow.MenuID
    End Sub

#End Region

#Region "Function"
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        dgvList.ExpandAllGroups()
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    Private Sub FindBar()
        Dim ft As Libs.JS_Find = New Libs.JS_Find
        With ft
            .DataField = "ScanDate"
            .DataFunc = "="
            ' The default filter is ScanDate equal to the current date, so the Find call below
            ' first loads today's scans.
            .DataValue = Libs.JS_Common.JS_CurrentDate
        End With
        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(ft)
            .Except = "((S.iTrans=1) AND (S.PackID=''))"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    Private Function BefSave() As Boolean
        If Libs.JS_Funs.JS_ErrorValidate(slkStoreID, "") = True Then
            slkStoreID.Focus()
            Return False
        End If
        If Libs.JS_Funs.JS_ErrorValidate(txtScan, "") = True Then
            txtScan.Focus()
            Return False
        End If
        Return True
    End Function
    Private Sub Scan()
        If (BefSave() = False) Then Exit Sub
        Dim Dr As DataRow
        With List
            ' An empty txtBarcode means this is a first scan. Otherwise the held value becomes
            ' Barcode1 and the new scan Barcode2. Example: "A" matches an item but saves no row,
            ' so txtBarcode keeps "A". Then "B" is sent as Barcode1="A", Barcode2="B".
            If txtBarcode.Text.Equals("") Then
                .Barcode1 = txtScan.Text
                .Barcode2 = ""
            Else
                .Barcode1 = txtBarcode.Text
                .Barcode2 = txtScan.Text
            End If
            .StoreID1 = slkStoreID.Text
            .StoreID2 = ""
            .Remark = txtRemark.Text
            .iTrans = 1
            Dr = .ListSave
        End With
        If Not Dr Is Nothing Then
            ' Clears any grid filter so the whole list is shown after the save.
            dgvList.ActiveFilter.Clear()
            With Dr
                ' No row and no item: both inputs are reset.
                If .Item("RowID").Equals("") AndAlso .Item("ItemID").Equals("") Then
                    txtBarcode.Text = ""
                    txtScan.Text = ""
                ' Item known but no row saved: the first barcode is kept, waiting for a second
                ' scan.
                ElseIf .Item("RowID").Equals("") AndAlso Not .Item("ItemID").Equals("") Then
                    If txtBarcode.Text.Equals("") Then txtBarcode.Text = txtScan.Text
                    txtScan.Text = ""
                Else
                    ' A row was saved: it is added to the list by RowID and the inputs are reset.
                    List.ListAdd(.Item("RowID"))
                    txtBarcode.Text = ""
                    txtScan.Text = ""
                    dgvList.ExpandAllGroups()
                End If
            End With
        End If
        ' Runs whatever ListSave returned, but not when validation stopped the scan earlier.
        txtScan.Focus()
    End Sub

#End Region


    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        IniGrid()
        FindBar()
        slkStoreID.Focus()
    End Sub
    Private Sub Me_Disposed(sender As Object, e As System.EventArgs) Handles MyBase.Disposed
        If footerFont IsNot Nothing Then
            footerFont.Dispose()
            footerFont = Nothing
        End If
    End Sub
    Private Sub Me_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyData
            Case Keys.F6
                txtScan.Focus()
        End Select
    End Sub


    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' 1 when the list has rows, 0 when it is empty.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvList_CustomDrawFooterCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.FooterCellCustomDrawEventArgs) Handles dgvList.CustomDrawFooterCell
        If footerFont Is Nothing Then footerFont = New Font(e.Appearance.GetFont.FontFamily, 22, FontStyle.Bold)
        e.Appearance.Font = footerFont
        dgvList.FooterPanelHeight = 45
        e.Appearance.ForeColor = Color.Red
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub txtScan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtScan.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            Scan()
            ' Marks the Enter as handled so the textbox does not also process the key.
            e.Handled = True
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        If List.ListDel() = True Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            ' Commits the removal in ListData so the row is not kept as a pending deletion.
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            ' Keeps the cursor at the same index when it is still in range. Example: with 5 rows,
            ' deleting index 4 leaves 4 rows, 4 < 4 is false, so it moves to the last row, index
            ' 3.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
        End If
    End Sub
End Class
