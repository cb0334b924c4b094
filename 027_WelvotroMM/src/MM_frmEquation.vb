''' <summary>
''' Lets the user choose an item, colour, size, version and quantity, runs the MM_spEquation stored
''' procedure with them and shows the returned rows in the grid. Grid runs on load to restore the
''' saved layout and fill the version combo. The three lookup buttons fill the ID boxes from a
''' picker dialog, and leaving the item box fetches that item's name and unit. A print bar click
''' calls BefRun and only on success calls ItemLoad, which keeps the result in ItemData and binds
''' it. Every query goes through the same Libs.JS_Common.JS_SVR object, which is reconfigured before
''' each use.
''' </summary>
Public Class MM_frmEquation
    Private Property ItemData As DataTable
    '***********************************************************************
    ' Chuẩn bị lưới
    '***********************************************************************
    Private Sub Grid()
        Me.dgcDetail.Dock = DockStyle.Fill
        Dim GridLayout As New Libs.JS_GridLayout
        With GridLayout
            ' The saved layout is keyed by the menu ID, so each menu that opens this form can keep
            ' its own column arrangement.
            .GridID = Me.MenuAllow.MenuID
            .GridView = Me.dgvDetail
            .GridLayout() ' Get Grid Layout  
        End With
        Me.dgvDetail.OptionsSelection.MultiSelect = True
        Me.dgvDetail.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.False
        ' In cell-select mode, multi-select lets the user mark a block of cells rather than whole
        ' rows, and the header checkbox is hidden because no row-selector column is used.
        Me.dgvDetail.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect

        Dim clsVerID As New CL.CL_cmbPMVer
        With clsVerID
            .Combo = Me.cmbVerID
            ' An empty filter fills the version combo without restricting which versions are
            ' loaded.
            .Where = ""
            .DataLoad()
        End With

    End Sub

    Private Sub InfoItem()
        Dim zTbl As New DataTable
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT ItemID, ItemName1, UMID1 FROM CL_tblItemList WHERE (ItemID=@ItemID)"
            ' Parameters are cleared first because JS_SVR is reused by every query, and a
            ' parameter left from an earlier call would otherwise be sent again.
            .SqlParaClear()
            .SqlParaAdd("@ItemID", Me.txtItemID.Text)
            zTbl = .ReturnDataTable
        End With

        ' When the ID matches no item, both boxes are blanked so the name and unit of a previously
        ' chosen item are not left showing.
        If zTbl.Rows.Count > 0 Then
            Me.txtItemName.Text = zTbl.Rows(0)("ItemName1")
            Me.txtUMID1.Text = zTbl.Rows(0)("UMID1")
        Else
            Me.txtItemName.Text = ""
            Me.txtUMID1.Text = ""
        End If
    End Sub

    '***********************************************************************
    ' Kiểm tra trước khi tạo mới
    '***********************************************************************
    Private Function BefRun() As Boolean

        Libs.JS_Common.JS_ErrorPro.Clear()
        ' JS_ErrorValidate returns True when a control fails, and the previous error marks are
        ' cleared first so only this run's failures show.
        Dim ErrN As Boolean = Libs.JS_Funs.JS_ErrorValidate(txtItemID, "")

        ' Combo ID
        ErrN = ErrN Or Libs.JS_Funs.JS_ErrorValidate(Me.cmbVerID, "")
        ' Or, not OrElse, is used so every control is checked and marked, even after an earlier
        ' one has already failed.
        ErrN = ErrN Or Libs.JS_Funs.JS_ErrorValidate(Me.nudQtyUM1, "")

        If ErrN Then Return False

        Return True

    End Function

    Private Sub ItemLoad()
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spEquation"
            .SqlParaClear()
            .SqlParaAdd("@FItemID", Me.txtItemID.Text)
            .SqlParaAdd("@FColorID", Me.txtColorID.Text)
            .SqlParaAdd("@FSizeID", Me.txtSizeID.Text)
            .SqlParaAdd("@VerID", Me.cmbVerID.Text)
            ' Colour and size are sent as typed and are not checked by BefRun, so either may be
            ' empty here.
            .SqlParaAdd("@QtyUM1", Me.nudQtyUM1.Value)

            Me.ItemData = .ReturnDataTable
        End With

        ' The table is kept in ItemData as well as bound to the grid, and each run replaces the
        ' previous result.
        Me.dgcDetail.DataSource = Me.ItemData
    End Sub

    ' ********************************************************************************
    ' Form Event
    ' ********************************************************************************
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call Grid()
    End Sub

    Private Sub txtItemID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtItemID.ButtonClick
        Dim zPrintListed As New AP.CZ_clsPrintListed
        With zPrintListed
            .SessionID = Libs.JS_Funs.JS_NewID()
            .MenuID = Me.MenuAllow.MenuID
            .ListID = "CLI"
            .FilterID = "CLI"
            ' The filter string is handed to the picker as a condition, so the list offers only
            ' rows that satisfy it.
            .Except = "((IsLocked=0) AND (iItem IN (7,8)))"
        End With

        ' Form nhập liệu
        Dim frmHello As New AP.AP_frmPrintListed
        With frmHello
            .Listed = zPrintListed
            .Listed.IsMultiSelect = False
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The box changes only on OK with a non-empty EntryID, so cancelling or confirming
                ' with no selection keeps the current value.
                If Not .EntryID.Equals("") Then
                    Me.txtItemID.Text = .EntryID
                End If
            End If
        End With
    End Sub

    Private Sub txtColorID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtColorID.ButtonClick
        Dim zPrintListed As New AP.CZ_clsPrintListed
        With zPrintListed
            .SessionID = Libs.JS_Funs.JS_NewID()
            .MenuID = Me.MenuAllow.MenuID
            .ListID = "CLIC"
            .FilterID = "CLIC"
            .Except = "(IsLocked=0)"
        End With

        ' Form nhập liệu
        Dim frmHello As New AP.AP_frmPrintListed
        With frmHello
            .Listed = zPrintListed
            .Listed.IsMultiSelect = False
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                If Not .EntryID.Equals("") Then
                    Me.txtColorID.Text = .EntryID
                End If
            End If
        End With
    End Sub

    Private Sub txtSizeID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSizeID.ButtonClick
        Dim zPrintListed As New AP.CZ_clsPrintListed
        With zPrintListed
            .SessionID = Libs.JS_Funs.JS_NewID()
            .MenuID = Me.MenuAllow.MenuID
            .ListID = "CLIZ"
            .FilterID = "CLIZ"
            .Except = "(IsLocked=0)"
        End With

        ' Form nhập liệu
        Dim frmHello As New AP.AP_frmPrintListed
        With frmHello
            .Listed = zPrintListed
            .Listed.IsMultiSelect = False
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                If Not .EntryID.Equals("") Then
                    Me.txtSizeID.Text = .EntryID
                End If
            End If
        End With
    End Sub

    Private Sub txtItemID_Validated(sender As Object, e As EventArgs) Handles txtItemID.Validated
        ' Setting the text from the picker does not by itself raise Validated, so the name and
        ' unit refresh only once focus leaves the box.
        Call InfoItem()
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        ' Kiểm tra điều kiện bắt đầu
        If Not BefRun() Then Exit Sub

        Call ItemLoad()
    End Sub

End Class
