' Implements a barcode-scanning form that records item transfers from one store (slkStoreID1) to
' another (slkStoreID2) and lists the scanned rows in a grouped grid. On load, IniGrid sets up the
' grid layout and the two store lookups, and FindBar installs a default filter of today's ScanDate
' and runs a search. Pressing Enter in txtScan runs Scan, which validates through BefSave, fills
' List's barcode, store and remark fields, and calls ListSave. List is shared by every handler:
' DataFind rebinds it, Scan appends rows to it, and the delete handler removes rows from it.
Imports Welvotro.Libs
Imports DevExpress.XtraGrid
Imports Welvotro.AP

Public Class YS_frmScanB0

    ''' <summary>
    ''' Holds the loaded rows and binding source, and carries the scan fields that ListSave reads;
    ''' IniGrid gives it the menu ID.
    ''' </summary>
    Private Property List As New YS_clsScanB
    ''' <summary>
    ''' Created on the first footer draw and reused, so one font is allocated per form; released in
    ''' Me_Disposed.
    ''' </summary>
    Private pFooterFont As Font

#Region " Ini các thành phần trên Form "

    Private Sub IniGrid()
        dgcList.Dock = DockStyle.Fill

        Dim pLayout As New JS_GridLayout With {.GridID = MenuAllow.MenuID, .GridView = dgvList}
        pLayout.Layout()
        pLayout = Nothing

        Dim pStore1 As New YS_slkStore With {.Search = slkStoreID1, .Where = " WHERE (IsLocked=0)"}
        pStore1.DataLoad()
        pStore1 = Nothing
        Dim pStore2 As New YS_slkStore With {.Search = slkStoreID2, .Where = " WHERE (IsLocked=0)"}
        pStore2.DataLoad()
        pStore2 = Nothing

        List.MenuID = MenuAllow.MenuID
    End Sub

    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        dgvList.ExpandAllGroups()
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    Private Sub FindBar()
        Dim pFind As New JS_Find
        pFind.DataField = "ScanDate"
        pFind.DataFunc = "="
        pFind.DataValue = JS_CurrentDate

        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(pFind)
            ' Extra fixed condition handed to the find bar alongside the user's filter.
            .Except = "((S.iTrans=0) AND (S.PackID=''))"

            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub

    Private Function BefSave() As Boolean
        ' Kiểm tra lỗi dữ liệu và đưa ra thông báo lỗi
        If JS_ErrorValidate(slkStoreID1, "") Or JS_ErrorValidate(slkStoreID2, "") Then Return False

        ' Identical text in both lookups means the same store, which is rejected.
        If slkStoreID1.Text.Equals(slkStoreID2.Text) Then
            JS_Common.JS_ErrorPro.SetError(slkStoreID1, "Kho xuất phải khác (<>) Kho nhập")
            JS_Common.JS_ErrorPro.SetError(slkStoreID2, "Kho xuất phải khác (<>) Kho nhập")
            Return False
        End If

        If JS_ErrorValidate(txtScan, "") Then
            txtScan.Focus()
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Supports two-part scans: with txtBarcode empty, scanning "A" sends Barcode1="A",
    ''' Barcode2="". If the returned row has an ItemID but no RowID, "A" is kept in txtBarcode, so
    ''' the next scan "B" sends Barcode1="A", Barcode2="B".
    ''' </summary>
    Private Sub Scan()
        If Not BefSave() Then Return

        With List
            If txtBarcode.Text.Equals("") Then
                .Barcode1 = txtScan.Text
                .Barcode2 = ""
            Else
                .Barcode1 = txtBarcode.Text
                .Barcode2 = txtScan.Text
            End If
            .StoreID1 = slkStoreID1.Text
            .StoreID2 = slkStoreID2.Text
            .Remark = txtRemark.Text
            .iTrans = 0

            Dim row As DataRow = .ListSave
            If row IsNot Nothing Then
                ' Clears any grid filter, so a newly added row is not hidden.
                dgvList.ActiveFilter.Clear()

                With row
                    ' Neither an ID nor an item came back, so both boxes are reset and the next
                    ' scan starts over.
                    If .Item("RowID").Equals("") AndAlso .Item("ItemID").Equals("") Then
                        txtBarcode.Text = ""
                        txtScan.Text = ""
                    ElseIf .Item("RowID").Equals("") AndAlso Not .Item("ItemID").Equals("") Then
                        If txtBarcode.Text.Equals("") Then
                            txtBarcode.Text = txtScan.Text
                        End If
                        txtScan.Text = ""
                    Else
                        ' Only a non-empty RowID means a row was saved; it is then added to the
                        ' grid.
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

#End Region

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        IniGrid()
        FindBar()

        slkStoreID1.Focus()
    End Sub

    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyData
            Case Keys.F6
                txtScan.Focus()
        End Select
    End Sub

    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' Sets 1 when rows are loaded and 0 when the list is empty.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub Me_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If pFooterFont IsNot Nothing Then
            pFooterFont.Dispose()
            pFooterFont = Nothing
        End If
    End Sub

    Private Sub dgvList_CustomDrawFooterCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.FooterCellCustomDrawEventArgs) Handles dgvList.CustomDrawFooterCell
        If pFooterFont Is Nothing Then pFooterFont = New Font(e.Appearance.GetFont.FontFamily, 22, FontStyle.Bold)
        e.Appearance.Font = pFooterFont
        ' Taller footer panel so the 22pt bold summary text fits.
        dgvList.FooterPanelHeight = 45
        e.Appearance.ForeColor = Color.Red
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub txtScan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtScan.KeyDown
        If e.KeyCode = Keys.Enter Then
            Scan()
            e.Handled = True
            ' Stops the Enter key from reaching the text box after the scan has handled it.
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        If List.ListDel Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            ' Commits the removal in the underlying table, so the deleted row does not stay as a
            ' pending change.
            List.ListData.AcceptChanges()

            iStatus = IIf(List.ListCount > 0, 1, 0)

            ' Keeps the cursor at the same index when possible. With 3 rows, deleting index 2
            ' leaves a count of 2; since 2 < 2 is false, the cursor moves to the last row (index
            ' 1).
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
        End If
    End Sub
End Class
