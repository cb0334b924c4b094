' Maintains lot records for items: a grid of lots that a find bar filters and an edit panel bound
' to the same ListBind, so moving through the grid moves the bound controls. Me_Load fills the
' lookup combos and sets up the find bar, whose default filter is the form's ItemID, and then
' binds the controls. Action bar handlers drive an iStatus value: 0 for no rows, 1 for browsing, 2
' after add or copy, and 3 after edit. Save and undo read that value to decide what to do. When
' shown modally, Enter, a double-click or the find bar's select button returns the current lot
' number through MenuAllow.EntryID. Option Compare Text makes the = tests on menu tags
' case-insensitive, but String.Equals checks such as "ZZZ" still compare case-sensitively.
Option Compare Text

Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs.JS_Const
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs
Imports Welvotro.AP.AP_Shared

Public Class CL_frmItemLot
    Inherits JS_Form
    ''' <summary>
    ''' Holds the loaded rows and ListBind, which feeds the grid, the action bar and every bound
    ''' edit control.
    ''' </summary>
    Private Property List As New CL_clsItemLot
    ''' <summary>
    ''' Set by the caller before Load; it is copied into List and used as the find bar's default
    ''' ItemID filter.
    ''' </summary>
    Public Property ItemID As String = ""
#Region "Functions ==============================================================================="
    Private Sub GridList()
        Dim oLayout As New Libs.JS_GridLayout
        With oLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With

        ' Only items with IsLotSeri=1 are offered, and only unlocked vendors for the manufacturer
        ' combo.
        Dim oItemList As New CL_cmbItemList
        With oItemList
            .Combo = cmbItemID
            .Where = " WHERE (IsLotSeri=1)"
            .DataLoad()
        End With

        Dim oObjMfd As New CL_cmbObjectList
        With oObjMfd
            .Combo = cmbObjMfdID
            .Where = " WHERE ((IsLocked=0) AND (IsVendor=1))"
            .DataLoad()
        End With
    End Sub
    Private Sub FindBarLoad()
        Dim oFind As New Libs.JS_Find
        With oFind
            .DataField = "ItemID"
            .DataFunc = "="
            .DataValue = ItemID
        End With
        ' The default ItemID condition is added before FindLoad and Find, so the first search
        ' already uses the caller's item.
        With JS_FindBar1
            .DockPanel = DockPanel1
            .Excel = "CLIL.xlsx"
            .FindDefaultAdd(oFind)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        ' With rows found, the search panel hides itself; with none, it stays open for a new
        ' search.
        If dgvList.RowCount > 0 Then
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        Else
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
        End If
    End Sub
    Private Sub DataFind(_Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        dgvList.BestFitColumns()
    End Sub
    ''' <summary>
    ''' Bindings are added, not replaced, so this must run only once; a second call would bind the
    ''' same property twice and WinForms would throw. Controls follow ListBind.Position, and BefSave
    ''' calls BindWrite to push edits back.
    ''' </summary>
    Private Sub DataBind()
        Dim Field As String = ""
        '----------------------------------------------------------------------------------------------------
        Field = "LotID"
        txtLotID.DataBindings.Add("Text", List.ListBind, Field, True)

        Field = "LotNo"
        txtLotNo.DataBindings.Add("Text", List.ListBind, Field, True)

        Field = "ItemID"
        cmbItemID.DataBindings.Add("Text", List.ListBind, Field, True)

        Field = "ObjMfdID"
        cmbObjMfdID.DataBindings.Add("Text", List.ListBind, Field, True)

        Field = "MfdDate"
        cldMfdDate.DataBindings.Add("DateTime", List.ListBind, Field, True)

        Field = "ExpDate"
        cldExpDate.DataBindings.Add("DateTime", List.ListBind, Field, True)

        Field = "Width"
        nudWidth.DataBindings.Add("Value", List.ListBind, Field, True)
        Field = "Lenght"
        nudLenght.DataBindings.Add("Value", List.ListBind, Field, True)
        Field = "QtyKg"
        nudQtyKg.DataBindings.Add("Value", List.ListBind, Field, True)
        Field = "GrM1"
        nudGrM1.DataBindings.Add("Value", List.ListBind, Field, True)
        Field = "GrM2"
        nudGrM2.DataBindings.Add("Value", List.ListBind, Field, True)
        Field = "Weave"
        txtWeave.DataBindings.Add("Text", List.ListBind, Field, True)
        Field = "KgfL"
        nudKgfL.DataBindings.Add("Value", List.ListBind, Field, True)
        Field = "KgfW"
        nudKgfW.DataBindings.Add("Value", List.ListBind, Field, True)
        Field = "ElasticityL"
        nudElasticityL.DataBindings.Add("Value", List.ListBind, Field, True)
        Field = "ElasticityW"
        nudElasticityW.DataBindings.Add("Value", List.ListBind, Field, True)
        Field = "FiberW"
        nudFiberW.DataBindings.Add("Value", List.ListBind, Field, True)
        Field = "FiberL"
        nudFiberL.DataBindings.Add("Value", List.ListBind, Field, True)
        Field = "Fiber"
        nudFiber.DataBindings.Add("Value", List.ListBind, Field, True)
        Field = "Error1"
        nudError1.DataBindings.Add("Value", List.ListBind, Field, True)
        Field = "Error2"
        nudError2.DataBindings.Add("Value", List.ListBind, Field, True)

        Field = "Contents"
        txtContents.DataBindings.Add("Text", List.ListBind, Field, True)
        Field = "Pack"
        txtPack.DataBindings.Add("Text", List.ListBind, Field, True)

        Field = "IsLocked"
        chkIsLocked.DataBindings.Add("Checked", List.ListBind, Field, True)
    End Sub
    ''' <summary>
    ''' All five JS_ErrorValidate calls run because VB's Or does not short-circuit, so any field can
    ''' be flagged in the same pass; the method returns False if any call returns True.
    ''' </summary>
    Private Function BefSave() As Boolean
        Call JS_ErrorPro.Clear()
        List.BindWrite()
        List.iSave = iStatus

        If JS_ErrorValidate(txtLotNo, "") _
            Or JS_ErrorValidate(cmbItemID, "") _
            Or JS_ErrorValidate(cmbObjMfdID, "") _
            Or JS_ErrorValidate(cldMfdDate, "") _
            Or JS_ErrorValidate(cldExpDate, "") Then Return False

        ' DateDiff returns expiry minus manufacture in days: a manufacture day of 10 and an expiry
        ' day of 5 gives -5 and is rejected, while the same day gives 0 and passes.
        If (DateDiff(DateInterval.Day, CDate(cldMfdDate.EditValue), CDate(cldExpDate.EditValue)) < 0) Then
            JS_ErrorPro.SetIconAlignment(cldMfdDate, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(cldMfdDate, "Ngày sản xuất phải trước hạn sử dụng.")
            Return False
        End If

        ' The duplicate check runs last, after BindWrite has moved the edited values into List.
        If List.ListExists() Then
            JS_ErrorPro.SetIconAlignment(txtLotNo, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtLotNo, "Mã cuộn bị trùng.")
            Return False
        End If

        txtLotNo.Focus()
        Return True
    End Function
#End Region


    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If Me.Modal Then
            dgcList.Focus()
            dgcList.MainView.Focus()
        End If
    End Sub

    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' For this CZID the captions change and the grbPlastic group is disabled, though its
        ' controls stay bound.
        If SetupAD.CZID.Equals("MEY") Then
            Me.Text = "Số lô"
            grbList.Text = "SỐ LÔ"
            grbPlastic.Enabled = False
        End If

        ' Must be set before FindBarLoad so List already carries the item when the first search
        ' runs.
        List.ItemID = ItemID

        Call GridList()
        Call FindBarLoad()

        Call DataBind()

        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)

        ' The ID box stays bound but is given zero width, so it takes no space.
        txtLotID.Width = 0
    End Sub

#Region "Grid List ====================================================================================="
    Private Sub dgvView_DataSourceChanged(sender As Object, e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' Any change of grid source resets iStatus to browse (1) or empty (0).
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvView_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvList.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Me.Modal Then
                ' txtLotNo follows the current row, so its text is the lot the user picked;
                ' setting DialogResult closes the modal form.
                MenuAllow.EntryID = txtLotNo.Text
                DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub
    Private Sub dgvView_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        If Me.Modal Then
            If e.Clicks > 1 Then
                MenuAllow.EntryID = txtLotNo.Text
                DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub
#End Region


#Region "Find Bar ======================================================================================"
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.SelectedClick
        MenuAllow.EntryID = txtLotNo.Text
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As System.EventArgs) Handles JS_FindBar1.MenuItemClick
        ' sender is late-bound Object; Tag is compared as text, so "excel" also matches.
        Dim sTag As Object = sender.Tag

        If sTag = "Excel" Then
            ' After an import the grid and action bar are pointed back at ListBind.
            List.ListImp()
            dgcList.DataSource = List.ListBind
            JS_ActionBar1.DataSource = List.ListBind
        End If
    End Sub
#End Region


#Region "Action Bar ====================================================================================="
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The filter is turned off first so the new blank row can't be hidden by it.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()

        iStatus = 2

        txtLotNo.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' A row whose lot number is exactly "ZZZ" can be neither deleted nor edited.
        If txtLotNo.Text.Equals("ZZZ") Then Exit Sub

        If List.ListDel() Then
            ' The row at the old position is removed and AcceptChanges clears its pending state.
            ' Focus stays on the same index if a row slid into it: with 5 rows, deleting index 4
            ' leaves 4 rows, so 4 < 4 fails and MoveLast selects index 3.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)

            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        If txtLotNo.Text.Equals("ZZZ") Then Exit Sub

        iStatus = 3
        txtWeave.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' BefSave sets iSave again; if validation fails, iStatus stays at 2 or 3, and it drops
        ' back to 1 only when ListSave succeeds.
        List.iSave = iStatus

        If Not BefSave() Then Exit Sub
        With List
            .ListBind.EndEdit()
            If .ListSave() Then iStatus = 1
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' In add mode the unsaved row at the current position is discarded. In edit mode
        ' RejectChanges reverts every uncommitted change in ListData, and then the position from
        ' before the action is restored.
        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount < 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
            Case 3
                List.ListData.RejectChanges()
                iStatus = 1
        End Select

        If Not List.ListBind.Position = JS_ActionBar1.PositionOld Then List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' Grid filtering is active only while browsing (iStatus 0 or 1), so a row being added or
        ' copied stays in view.
        dgvList.ActiveFilterEnabled = iStatus <= 1
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
    End Sub
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Dim sTag As Object = Sender.Tag

        If sTag = "Copy" Then
            Call Copy()
        End If
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then
            Call Copy()
        End If
    End Sub
    ''' <summary>
    ''' Copy uses add mode (2), so Undo removes the copied row just as it removes a new one; nothing
    ''' happens while adding is disabled.
    ''' </summary>
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable Then Exit Sub

        iStatus = 2

        List.ListCopy()

        txtLotNo.Focus()
    End Sub
#End Region
End Class
