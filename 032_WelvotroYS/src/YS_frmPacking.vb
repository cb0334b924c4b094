' Lists packing documents and edits one document with its item lines. Load sets up the grid
' layouts, the branch and object pickers, a find bar whose default search is the current user's
' documents created today, and text boxes bound to List.ListBind, so moving the list position
' refreshes every editor. A shared status value iStatus (0 no rows, 1 browsing, 2 adding, 3
' editing) decides which tab opens, whether items reload on navigation and what can be edited.
' Saving writes the items first under a fresh SessionID, reloads them with isTemp True, and only
' then saves the header. Items can also be filled from a packing dialog or an Excel import.
Imports Welvotro.Libs

Public Class YS_frmPacking

    ''' <summary>
    ''' Holds both the header rows (ListData/ListBind) and the item rows (ItemData/ItemBind); every
    ''' grid and bound control points at this one instance, so it must not be replaced after Load.
    ''' </summary>
    Private Property List As New YS_clsPacking
#Region "Function Spec"
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill

        Dim MyLayout = New JS_GridLayout()
        With MyLayout
            ' The list grid layout is stored per menu, so each menu using this form keeps its own
            ' column setup.
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With

    End Sub

    Private Sub FindBarLoad()
        ' The default search keeps CreatorID equal to the login and CreatedDate on or after today,
        ' and Find runs it at once so the form opens with data.
        Dim MyFindFirst, MyFindSecond As JS_Find
        Dim MyFindDate As Date

        MyFindDate = Today
        MyFindFirst = New JS_Find
        MyFindSecond = New JS_Find

        With MyFindFirst
            .DataField = "CreatorID"
            .DataFunc = "="
            .DataValue = JS_LoginID
        End With

        With MyFindSecond
            .DataField = "CreatedDate"
            .DataFunc = ">="
            .DataValue = MyFindDate
        End With

        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(MyFindFirst)
            .FindDefaultAdd(MyFindSecond)
            .IsLockNoneFind = True

            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub

    Private Sub Thrilldown()
        Dim FindDefault As JS_Find
        ' Narrows the search to one document by EntryID, only while not adding or editing, then
        ' clears EntryID so it applies once.
        If MenuAllow.EntryID.Equals("") Then Exit Sub
        If iStatus > 1 Then Exit Sub
        FindDefault = New JS_Find
        With FindDefault
            .DataField = "MRowID"
            .DataFunc = "Like"
            .DataValue = MenuAllow.EntryID
        End With
        With JS_FindBar1
            .FindDefaultClear()
            .FindDefaultAdd(FindDefault)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        MenuAllow.EntryID = ""
    End Sub

    Private Sub ComboLoad()
        Dim MyBranch As CL.AD_cmbBranchList
        MyBranch = New CL.AD_cmbBranchList()
        With MyBranch
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            ' Only unlocked branches and objects are offered in the pickers.
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim MyObject As YS_slkObject
        MyObject = New YS_slkObject()
        With MyObject
            .Search = slkObjectID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub

    Private Sub DataBind()

        ' Every binding shares List.ListBind, so changing its Position moves all editors together;
        ' adding these a second time would throw, so DataBind runs once, from Load.
        txtBarcode.DataBindings.Add(New Binding("Text", List.ListBind, "Barcode", True))
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        slkObjectID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID", True))
        txtPort1Name.DataBindings.Add(New Binding("Text", List.ListBind, "Port1Name", True))
        txtPort2Name.DataBindings.Add(New Binding("Text", List.ListBind, "Port2Name", True))
        txtInvoiceNo.DataBindings.Add(New Binding("Text", List.ListBind, "InvoiceNo", True))


    End Sub

    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        ' Rebinding the list grid fires the dgvList DataSourceChanged handler, which resets
        ' iStatus from the new row count.
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    ''' <summary>
    ''' With _Step 1 only the header is checked (used before an Excel import); with 0 the item lines
    ''' must also pass IsCheckItem. Or, not OrElse, runs both validations so both empty fields get
    ''' flagged together.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()

        ' The save mode is copied into List before validation so ListSave knows whether the row is
        ' new (2) or edited (3).
        List.iSave = iStatus

        If JS_ErrorValidate(slkObjectID, "") Or _
            JS_ErrorValidate(cmbBranchID, "") Then Return False

        If _Step = 1 Then
            Return True
        End If

        txtPort2Name.Focus()

        If Not IsCheckItem() Then Return False

        Return True

    End Function

    Private Sub GridItem()
        Dim MyLayout = New JS_BandLayout()
        With MyLayout
            ' The "I" suffix gives the item grid a layout key separate from the list grid's.
            .GridID = MenuAllow.MenuID & "I"
            .BandGrid = dgbItem
            .Layout()
        End With

        With dgbItem
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            ' Sorting starts off here; StatusChanged turns it on or off with CanClose.
            .OptionsCustomization.AllowSort = False
        End With
    End Sub

    Private Sub ItemLoad(ByVal isTemp As Boolean)
        ' Skipped until the form has been shown, since navigation events fire while Load is still
        ' binding.
        If Not IsShowed Then Exit Sub
        List.ItemLoad(isTemp)
        dgcItem.DataSource = List.ItemBind
    End Sub

    Private Function IsCheckItem() As Boolean
        Dim MyOK As Boolean = True

        dgbItem.ErrorReset()
        ' AcceptChanges commits pending row states first; row errors stay, so HasErrors still
        ' catches lines flagged elsewhere.
        List.ItemData.AcceptChanges()

        ' An empty item grid blocks saving with a message shown through the action bar.
        If dgbItem.RowCount <= 0 Then
            With JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = JS_Msg
            Return False
        End If

        If List.ItemData.HasErrors Then
            MyOK = False
        End If

        Return MyOK
    End Function

#End Region

#Region "Event Form"

    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated


    End Sub

    Private Sub Me_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim i As Integer

        ' Selects every tab page from last to first, and every common and detail page under each,
        ' so each page is visited once; the loops end on index 0, leaving the first page of every
        ' tab selected.
        For i = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = i
            For j As Integer = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = j
            Next
            For j As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = j
            Next
        Next
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' MenuID goes into List first because the layouts, pickers and find bar below all key on
        ' it.
        List.MenuID = MenuAllow.MenuID

        GridList()
        GridItem()

        ComboLoad()
        FindBarLoad()

        DataBind()

        ' Width 0 hides the record id box but keeps it bound, so its TextChanged still fires on
        ' every row change.
        txtMRowID.Width = 0
    End Sub

    ''' <summary>
    ''' Acts as the row-changed signal: while browsing with the document tab shown, the items of the
    ''' newly current record are loaded.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Exit Sub
        If Not tabList.SelectedTabPage Is pageDoc Then Exit Sub
        ItemLoad(False)
    End Sub

    Private Sub tabList_SelectedPageChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                ' The list filter applies only while browsing, so a row being added or edited is
                ' never hidden by it.
                dgvList.ActiveFilterEnabled = (iStatus <= 1)

            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                ItemLoad(False)

        End Select
    End Sub

    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' For example, a search returning 3 rows sets browsing (1); an empty result sets 0.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)

    End Sub

    Private Sub CustomButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        Select Case e.Button.Properties.Tag
            Case "Task"
                ' A task can be opened only for a saved current record, passing its MRowID and
                ' invoice number.
                If iStatus <> 1 Then Exit Sub
                Dim MyTask As AP.AP_clsTasks
                MyTask = New AP.AP_clsTasks
                With MyTask
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtInvoiceNo.Text
                End With
                AP.Func.AP_ShowTaskPanel(MyTask)
        End Select
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        ' Status becomes 2 before ListAdd so the id change from the new row skips TextChanged's
        ' reload; the items are then loaded explicitly.
        iStatus = 2
        List.ListAdd()

        ItemLoad(False)
    End Sub

    ''' <summary>
    ''' Before delete or edit, the doc page reloads the items so they match the current record.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        If tabList.SelectedTabPage Is pageDoc Then
            ItemLoad(False)
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' An action bar sender tagged "Deny" means the action was refused, so nothing happens.
        If sender.Tag.Equals("Deny") Then Exit Sub
        If List.ListDel() Then
            ' The row at PositionOld is removed and the position kept if possible: with 5 rows,
            ' deleting index 1 stays at 1, while deleting index 4 leaves 4 rows, 4 is not below 4,
            ' and MoveLast goes to index 3.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
            ' With no rows left, no row change fires, so the item grid is reloaded directly.
            If iStatus = 0 Then
                ItemLoad(False)
            End If
        End If

    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        If tabList.SelectedTabPage Is pageDoc Then
            ItemLoad(False)
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        List.ListEdit()
        iStatus = 3

    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSaveBef
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' Items are saved before the header; a failed ItemSave or item errors stop before
        ' ListSave, leaving status unchanged so the user can correct and retry.
        If Not BefSave(0) Then Exit Sub
        With List
            .SessionID = JS_NewID()
            If Not .ItemSave() Then
                Exit Sub
            End If

            ItemLoad(True)

            If .HasErrors Then
                Exit Sub
            End If

            If .ListSave() Then
                ' After a successful header save the form returns to browsing and ListEdit runs on
                ' the saved row.
                iStatus = 1
                .ListEdit()
            End If

        End With

    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            ' Undoing an add removes the unsaved row at Position; ListCount still counts it, so 1
            ' means it was the only row (status 0), while 2 means one saved row remains (status
            ' 1).
            Case 2
                If List.ListCount <= 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                iStatus = 1

                ' Undoing an edit restores the original values with RejectChanges before ListEdit
                ' and returns to browsing.
                List.ListData.RejectChanges()
                List.ListEdit()
        End Select
        ' If the position is already PositionOld, no row change fires, so items are reloaded here;
        ' otherwise setting Position triggers the reload.
        If List.ListBind.Position = JS_ActionBar1.PositionOld Then
            ItemLoad(False)
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged

        JS_ErrorPro.Clear()

        flpTools.HidePopup()

        ' The list grid and find bar follow CanClose, so navigation is blocked while a document is
        ' open for change.
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose

        With dgbItem
            ' Items are editable only in add or edit mode, and filters and sorting are cleared on
            ' each status change.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        Select Case iStatus
            Case 1

            Case 2
                tabList.SelectedTabPage = pageDoc
                txtInvoiceNo.Focus()
            Case 3
                tabList.SelectedTabPage = pageDoc
                txtInvoiceNo.Focus()
        End Select
    End Sub

    Private Sub CustomHeaderButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick


        ' The tools popup opens over the current detail page; Excel and Pack are enabled only
        ' while adding or editing.
        flpTools.OwnerControl = tabDetail.SelectedTabPage
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True
        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
            btnExcel.Enabled = iStatus > 1
            btnPack.Enabled = iStatus > 1
        End If


    End Sub

    Private Sub btnPack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPack.Click
        Dim MyForm As YS_frmPackingItem
        ' Outer clicks must not close the popup while the dialog is open; the same new SessionID
        ' is given to List and the dialog.
        flpTools.Options.CloseOnOuterClick = False
        List.SessionID = JS_NewID()
        MyForm = New YS_frmPackingItem
        With MyForm
            .MenuAllow = MenuAllow.Clone()
            .ObjectID = slkObjectID.Text.Trim
            .SessionID = List.SessionID
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                On Error GoTo Err_

                Call JS_WaitFormShow()

                List.ItemPack()
                dgcItem.DataSource = List.ItemBind

                flpTools.HidePopup()

' Success falls through to this label too, so the wait form always closes and a message shows only
' when an error was raised.
Err_:
                Call JS_WaitFormClose()
                If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation)
            End If
        End With

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        Dim MyForm As AP_ImportExcel

        ' An Excel import needs the object and branch first, but not item lines.
        If Not BefSave(1) Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False

        MyForm = New AP_ImportExcel
        With MyForm
            ' The import template name is the menu id plus "I.xlsx", matching the item grid's
            ' layout key.
            .Excel = MenuAllow.MenuID & "I.xlsx"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                On Error GoTo Err_

                Call JS_WaitFormShow()

                List.ItemExcel()
                dgcItem.DataSource = List.ItemBind

                flpTools.HidePopup()

Err_:
                Call JS_WaitFormClose()
                If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation)
            End If
        End With

        flpTools.Options.CloseOnOuterClick = True

    End Sub

#End Region

End Class
