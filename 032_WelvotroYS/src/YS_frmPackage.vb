' Runs a carton packing screen. One tab lists the cartons that match the find bar. The document
' tab shows the current carton's header fields, bound to the selected list row, and a grid of its
' item lines. Me_Load sets up the layouts, lookups, find bar and bindings in that order, and
' DataFind points the list grid and action bar at one shared binding source. The form-level
' iStatus drives most handlers: 0 with no rows, 1 while browsing, 2 while adding and 3 while
' editing. Saving validates through BefSave, saves the items before the header, and any item edit
' recomputes line and header weights through ListTotal.
#Region "Imports"
Imports System.Windows.Forms
Imports System.ComponentModel
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils
Imports DevExpress.XtraTab
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking
#End Region

Public Class YS_frmPackage
    Inherits JS_Form
#Region "Contructor"
    ''' <summary>
    ''' The single data object behind the form. Its ListBind is shared by the list grid, the action
    ''' bar and every header control bound in DataBind, so moving its Position moves all of them
    ''' together.
    ''' </summary>
    Private Property List As New YS_clsPackage

#End Region

#Region "Methods"


    ''' <summary>
    ''' Fills the list grid to the form and applies the saved column layout keyed by the menu ID.
    ''' </summary>
    Private Sub GridList()


        dgcList.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With


        ' ClickPrint later reads the checked rows of this grid through
        ' CheckSelection.SelectedRows.
        dgvList.IsCustomSelection = True


    End Sub



    ''' <summary>
    ''' Adds two default filters before loading the saved find layout: rows created by the logged-in
    ''' user, and rows created today or later. It then runs the first search. Find is called again
    ''' after a copy or an Excel import to refresh the list.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim fdLock As New JS_Find
        Dim fdAdd As New JS_Find

        With fdLock
            .DataField = "CreatorID"
            .DataFunc = "="
            .DataValue = JS_LoginID
        End With

        With fdAdd
            .DataField = "CreatedDate"
            .DataFunc = ">="
            .DataValue = Today
        End With

        With JS_FindBar1
            .IsExcelUpdate = False
            .Excel = MenuAllow.MenuID + "L.xlsx"
            .DockPanel = DockPanel1
            .FindDefaultAdd(fdLock)
            .FindDefaultAdd(fdAdd)
            .IsLockNoneFind = True
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

        DockPanel1.Visibility = Docking.DockVisibility.AutoHide
    End Sub

    ''' <summary>
    ''' Handles a drill-down when an EntryID was passed in and the form is not adding or editing. It
    ''' replaces the default filters with a single PackID Like filter and searches again.
    ''' </summary>
    Private Sub Thrilldown()
        If MenuAllow.EntryID.Equals("") Then Exit Sub
        If iStatus > 1 Then Exit Sub

        Dim fdAdd As New JS_Find
        With fdAdd
            .DataField = "PackID"
            .DataFunc = "Like"
            .DataValue = MenuAllow.EntryID
        End With

        With JS_FindBar1
            .FindDefaultClear()
            .FindDefaultAdd(fdAdd)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

        ' Clearing EntryID means the drill-down filter is applied only once; a later call exits at
        ' the first check.
        MenuAllow.EntryID = ""
    End Sub

    ''' <summary>
    ''' Loads the unlocked objects into slkObjectID; slkObjectID_EditValueChanged reads its
    ''' ObjectName1 column.
    ''' </summary>
    Private Sub ComboLoad()
        With New YS_slkObject
            .Search = slkObjectID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

    End Sub

    ''' <summary>
    ''' Binds every header control to a column of List.ListBind with formatting enabled, so each
    ''' control shows the row at the current position. Numeric editors bind Value and text editors
    ''' bind Text. For example, moving ListBind.Position to another carton changes txtPackID.Text,
    ''' which raises txtPackID_TextChanged and reloads that carton's items.
    ''' </summary>
    Private Sub DataBind()
        txtPackID.DataBindings.Add( _
           New System.Windows.Forms.Binding("Text", List.ListBind, "PackID", True))

        slkObjectID.DataBindings.Add( _
          New System.Windows.Forms.Binding("Text", List.ListBind, "ObjectID", True))

        txtSOno.DataBindings.Add( _
          New System.Windows.Forms.Binding("Text", List.ListBind, "SOno", True))

        txtPOno.DataBindings.Add( _
         New System.Windows.Forms.Binding("Text", List.ListBind, "POno", True))

        nudPackNo.DataBindings.Add( _
          New System.Windows.Forms.Binding("Value", List.ListBind, "PackNo", True))

        nudKgNet.DataBindings.Add( _
         New System.Windows.Forms.Binding("Value", List.ListBind, "KgNet", True))

        nudKgBag.DataBindings.Add( _
       New System.Windows.Forms.Binding("Value", List.ListBind, "KgBag", True))

        nudKgGross.DataBindings.Add( _
       New System.Windows.Forms.Binding("Value", List.ListBind, "KgGross", True))

        nudDimL.DataBindings.Add( _
       New System.Windows.Forms.Binding("Value", List.ListBind, "DimL", True))

        nudDimW.DataBindings.Add( _
       New System.Windows.Forms.Binding("Value", List.ListBind, "DimW", True))
        nudDimH.DataBindings.Add( _
      New System.Windows.Forms.Binding("Value", List.ListBind, "DimH", True))

    End Sub
#End Region

#Region "Functions"

    ''' <summary>
    ''' Loads the rows that match the find bar's where clause, then gives the grid and the action
    ''' bar the same ListBind. dgvList_DataSourceChanged then resets iStatus from the row count.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    ''' <summary>
    ''' With iStep 1 this is a light header check, used before the first item row is added and
    ''' before an Excel item import: only the object and the SO number are validated. With iStep 0,
    ''' used on save, it also totals the items, checks every item row, requires a total quantity
    ''' above zero and rejects a duplicate PackID.
    ''' </summary>
    Private Function BefSave(ByVal iStep As Byte) As Boolean
        JS_ErrorPro.Clear()
        JS_ActionBar1.MsgClear()
        List.ListWrite()
        List.iSave = iStatus
        ' Or, not OrElse, evaluates both calls, so both controls get their error marks in one
        ' pass.
        If JS_ErrorValidate(slkObjectID) Or _
           JS_ErrorValidate(txtSOno) Then Return False
        If iStep = 1 Then Return True

        ' Moves focus out of the item grid before totalling, so a cell still being edited is not
        ' left open while ListTotal reads the summaries.
        nudKgGross.Focus()
        ListTotal()


        If Not IsCheckItem() Then Return False

        Dim drPosition As DataRow
        drPosition = List.ListPosition()
        ' ListTotal has just written the sum of the item quantities into this field. For example,
        ' item rows of 12 and 0 give 12 and pass, while rows that are all 0 give 0 and fail.
        If drPosition("QtyPair") <= 0 Then
            JS_ActionBar1.MsgSet = "Số lượng hàng đóng thùng phải >0"
            Return False
        End If

        ' ListExists reports a clash on the carton key, so the error is placed on txtPackID with
        ' its icon to the left.
        If List.ListExists() Then
            JS_ErrorPro.SetIconAlignment(txtPackID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtPackID, "Mã số thùng bị trùng.")
            Return False
        End If


        Return True
    End Function

#Region "dgbItem"
    ''' <summary>
    ''' Applies the item layout keyed by menu ID plus "I" and makes the grid editable in place, with
    ''' row add, row delete and cell multi-select. It then attaches the unlocked item, colour and
    ''' size lookups to the JS_SearchX editors of those columns. dgbItem_CellValueChanged uses the
    ''' same editors to copy the names into each row.
    ''' </summary>
    Private Sub GridItem()
        With New JS_BandLayout
            .GridID = MenuAllow.MenuID + "I"
            .BandGrid = dgbItem
            .Layout()
        End With

        With dgbItem
            .OptionsBehavior.AllowAddRows = DefaultBoolean.[True]
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.[True]
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With

        Dim dimItem As Welvotro.Libs.JS_SearchX
        Dim dsItem As YS_slkItem
        ' TryCast gives Nothing when the column's editor is not a JS_SearchX, and that Nothing is
        ' what gets assigned to SearchX.
        dimItem = TryCast(dgbItem.Columns("ItemID").ColumnEdit, Welvotro.Libs.JS_SearchX)
        dsItem = New YS_slkItem()
        With dsItem
            .SearchX = dimItem
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim dimColor As Welvotro.Libs.JS_SearchX
        Dim dsColor As YS_slkColor
        dimColor = TryCast(dgbItem.Columns("ColorID").ColumnEdit, Welvotro.Libs.JS_SearchX)
        dsColor = New YS_slkColor()
        With dsColor
            .SearchX = dimColor
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim dimSize As Welvotro.Libs.JS_SearchX
        Dim dsSize As YS_slkSize
        dimSize = TryCast(dgbItem.Columns("SizeID").ColumnEdit, Welvotro.Libs.JS_SearchX)
        dsSize = New YS_slkSize()
        With dsSize
            .SearchX = dimSize
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub

    ''' <summary>
    ''' Does nothing until the form has been shown, so binding changes raised during Me_Load do not
    ''' load any items. Only ClickSave passes True, right after ItemSave.
    ''' </summary>
    Private Sub ItemLoad(ByVal isTemp As Boolean)
        If IsShowed = False Then Exit Sub

        List.ItemLoad(isTemp)
        ' The grid is pointed at ItemBind after every load so it always shows the set that was
        ' just loaded.
        dgcItem.DataSource = List.ItemBind
    End Sub


    ''' <summary>
    ''' Appends a blank item row, but only while adding or editing and only once an item set exists.
    ''' With _Step 1 the row is always appended. Any other step appends only when the grid is empty,
    ''' or when the focused row is the last one and its ItemID is filled. Every caller here passes
    ''' 0. Example: with 3 rows and the focus on handle 2 holding "A1", a fourth row is added; with
    ''' the focus on handle 1, nothing is added.
    ''' </summary>
    Private Sub ItemNew(ByVal _Step As Byte)
        If iStatus <= 1 Then Exit Sub
        If List.ItemData Is Nothing Then Exit Sub

        ' Marks every existing item row as unchanged before the new row is added.
        List.ItemData.AcceptChanges()
        If _Step <> 1 Then
            If dgbItem.RowCount > 0 Then
                If dgbItem.FocusedRowHandle < dgbItem.RowCount - 1 Then Exit Sub
                ' A DBNull ItemID does not equal "", so a row with a null ItemID counts as filled
                ' here.
                If dgbItem.GetRowCellValue(dgbItem.FocusedRowHandle, "ItemID").Equals("") Then Exit Sub
            End If
        End If

        ItemAdd()


    End Sub

    ''' <summary>
    ''' Callers here ignore the returned row; List.ItemNew creates it.
    ''' </summary>
    Private Function ItemAdd() As DataRow
        Dim drNew As DataRow
        drNew = List.ItemNew()

        Return drNew
    End Function


    ''' <summary>
    ''' Refreshes the grid summaries, then sets KgNet to the NW total and KgGross to KgBag plus the
    ''' GW total. Example: NW 10 and 5, GW 11 and 6, and KgBag 0.5 give KgNet 15 and KgGross 17.5.
    ''' </summary>
    Private Sub ListTotal()
        dgbItem.UpdateSummary()
        nudKgNet.Value = dgbItem.Columns("NW").SummaryItem.SummaryValue
        nudKgGross.Value = nudKgBag.Value + dgbItem.Columns("GW").SummaryItem.SummaryValue

        Dim drPosition As DataRow
        drPosition = List.ListPosition()
        ' No control is bound to QtyPair, so the summed quantity is written straight into the
        ' current header row, where BefSave checks it.
        drPosition("QtyPair") = dgbItem.Columns("QtyPair").SummaryItem.SummaryValue
    End Sub

    ''' <summary>
    ''' Fails at once with a bilingual message when the grid has no rows. Otherwise it clears and
    ''' rechecks each row, then reports failure if any row has a column error.
    ''' </summary>
    Private Function IsCheckItem() As Boolean
        Dim isPass As Boolean = True
        dgbItem.ErrorReset()
        List.ItemData.AcceptChanges()
        If dgbItem.RowCount <= 0 Then
            With JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = JS_Msg
            Return False
        End If
        Dim drItem As DataRow

        For Each drItem In List.ItemData.Rows
            drItem.ClearErrors()

            ' Skips the blank trailing row that ItemNew leaves (empty ItemID and QtyPair 0). A row
            ' with an empty ItemID but a quantity of 5 falls through and gets the ItemID error.
            If drItem("ItemID").Equals("") Then
                If drItem("QtyPair") = 0 Then
                    Continue For
                End If
            End If
            '2. Mã mặt hàng
            If drItem("ItemID").Equals("") Then
                drItem.SetColumnError("ItemID", "Ô (Cell) này bắt buộc nhập.")
            End If

            '3. Số lượng qui cách (Pcs/Pair)
            If drItem("QtyPair") < 0 Then
                drItem.SetColumnError("QtyPair", "Ô (Cell) này bắt buộc nhập.")
            End If
            '4. Trọng lượng Tịnh qui cách (KgNet/Pair)
            If drItem("KgNet") < 0 Then
                drItem.SetColumnError("KgNet", "Ô (Cell) này bắt buộc nhập.")
            End If

            '5. Trọng lượng Xấp xỉ qui cách (KgGross/Pair)
            If drItem("KgGross") < drItem("KgNet") Then
                drItem.SetColumnError("KgGross", "Trọng lượng Gross phải >= Trọng lượng Net.")
            End If
            ' The row-level error marks the whole row in the grid on top of the per-cell marks.
            If drItem.HasErrors Then drItem.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next

        ' The table's HasErrors is true as soon as any row was given a column error above.
        If List.ItemData.HasErrors Then isPass = False
        Return isPass
    End Function

    ''' <summary>
    ''' Acts only while adding or editing, and only when the new value is not null. A lookup column
    ''' copies names from the matching lookup row; choosing an ItemID also tries to add the next
    ''' blank row. A quantity or weight column sets NW = QtyPair × KgNet and GW = QtyPair × KgGross,
    ''' then refreshes the header totals. Example: 20 pairs at 0.3 and 0.35 give NW 6 and GW 7.
    ''' </summary>
    Private Sub dgbItem_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgbItem.CellValueChanged
        If iStatus <= 1 Then Exit Sub

        Dim drCurrent As DataRow = dgbItem.GetDataRow(e.RowHandle)
        If drCurrent(e.Column.Name) Is DBNull.Value Then Exit Sub

        Select Case e.Column.Name
            Case "ItemID", "ColorID", "SizeID"
                Dim glkColumnX As JS_SearchX = TryCast(dgbItem.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
                If glkColumnX Is Nothing Then Exit Sub
                Dim key As String = CStr(dgbItem.GetRowCellValue(e.RowHandle, e.Column.Name))
                Dim myDataRow As Object
                myDataRow = glkColumnX.GetRowByKeyValue(key)
                ' When the key is not in the lookup, the row keeps its previous names.
                If myDataRow Is Nothing Then Exit Sub

                Select Case e.Column.Name
                    Case "ItemID"
                        With drCurrent
                            .Item("ItemName1") = myDataRow.Item("ItemName1")
                            .Item("UMname") = myDataRow.Item("UMname")
                        End With
                        ItemNew(0)
                    Case "ColorID"
                        drCurrent.Item("ColorName1") = myDataRow.Item("ColorName1")
                    Case "SizeID"
                        drCurrent.Item("SizeName1") = myDataRow.Item("SizeName1")
                End Select

            Case "QtyPair", "KgNet", "KgGross"
                drCurrent.Item("NW") = drCurrent.Item("QtyPair") * drCurrent.Item("KgNet")
                drCurrent.Item("GW") = drCurrent.Item("QtyPair") * drCurrent.Item("KgGross")
                ListTotal()
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Blanks RowID on the copied row so it does not carry the source row's identifier.
    ''' </summary>
    Private Sub dgbItem_RowCopied(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgbItem.RowCopied
        Dim drCurrent As DataRow = TryCast(sender, DataRow)
        With drCurrent
            .Item("RowID") = ""
            .EndEdit()
        End With
    End Sub

    ''' <summary>
    ''' When the grid is still empty, the header must pass the light BefSave(1) check before the
    ''' first item row is added.
    ''' </summary>
    Private Sub dgbItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgbItem.Click
        If iStatus <= 1 Then Exit Sub
        If dgbItem.RowCount = 0 Then
            If BefSave(1) = False Then Exit Sub
        End If

        ItemNew(0)
    End Sub

    ''' <summary>
    ''' Applies the same trailing-blank-row rule when the grid asks for a new row.
    ''' </summary>
    Private Sub dgcItem_SetAddRow() Handles dgcItem.SetAddRow
        ItemNew(0)
    End Sub

    ''' <summary>
    ''' Tab or Enter from the gross weight moves focus straight into the item grid; IsEnterFocus is
    ''' set before SetFocus.
    ''' </summary>
    Private Sub nudKgGross_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudKgGross.KeyDown
        Select Case e.KeyCode
            Case Keys.Tab, Keys.Enter
                dgbItem.IsEnterFocus = True
                dgcItem.SetFocus()
        End Select
    End Sub
#End Region

#End Region

#Region "Events"
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub

    ''' <summary>
    ''' Selects every page of tabList from last to first and, for each one, walks every page of
    ''' tabCommon and tabDetail the same way. Each page is shown once, and every tab control ends on
    ''' index 0.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        For ipageList As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = ipageList

            For ipageCommon As Integer = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = ipageCommon
            Next

            For ipageDetail As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = ipageDetail
            Next

        Next
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' F8 jumps to the item grid from anywhere on the form.
    ''' </summary>
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F8 Then
            dgcItem.SetFocus()
        End If
    End Sub

    ''' <summary>
    ''' Sets List.MenuID first, then builds the grids, lookups and find bar, and binds the header
    ''' controls last.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        List.MenuID = MenuAllow.MenuID
        GridList()
        GridItem()

        ComboLoad()

        FindBarLoad()

        DataBind()


        ' Adds a Copy entry under the Add button. Its "Copy" tag is routed to Copy by
        ' JS_ActionBar1_MenuClick, and Ctrl+N reaches Copy through ControlShortcut.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)


    End Sub


    ''' <summary>
    ''' Runs only while browsing on the document tab. PackID changes whenever ListBind moves, so the
    ''' item grid follows the selected carton; a PackID typed while adding or editing does not
    ''' reload items.
    ''' </summary>
    Private Sub txtPackID_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtPackID.TextChanged
        If iStatus > 1 Then Exit Sub
        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub
        ItemLoad(False)
    End Sub

    Private Sub tabList_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name

                ' The list filter stays active only while browsing; the document tab and the add
                ' and edit modes switch it off.
                dgvList.ActiveFilterEnabled = iStatus <= 1

            Case pageDoc.Name

                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                ItemLoad(False)
        End Select
    End Sub

    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvList.DataSourceChanged
        ' Sets 1 when rows were loaded and 0 otherwise. With 0, Copy, the Task button and the
        ' tabCommon buttons all exit.
        iStatus = IIf(List.ListCount() > 0, 1, 0)
    End Sub

    Private Sub dgvList_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    Private Sub slkObjectID_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles slkObjectID.EditValueChanged
        txtObjectName1.Text = slkObjectID.GetColumnValue("ObjectName1", "")
    End Sub

    Private Sub btnCalc_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCalc.Click
        ListTotal()
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub


    Private Sub JS_FindBar1_MenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.MenuItemClick
        ' The find bar's Excel menu imports the list rows through ListImp.
        Select Case sender.Tag

            Case "Excel"
                List.ListImp()
        End Select
    End Sub


    ''' <summary>
    ''' Opens the task panel for the current carton, only while browsing; the PackID is passed as
    ''' both MRowID and EntryID.
    ''' </summary>
    Private Sub CustomButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        Select Case e.Button.Properties.Tag
            Case "Task"
                If iStatus <> 1 Then Exit Sub
                Dim t As New AP.AP_clsTasks
                With t
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtPackID.Text
                    .EntryID = txtPackID.Text
                End With
                AP.Func.AP_ShowTaskPanel(t)

        End Select
    End Sub
    ''' <summary>
    ''' Works only while browsing. Copy needs at least one item row and passes the current PackID
    ''' and PackNo to the copy dialog. Both actions refresh the search on success and return to the
    ''' list tab.
    ''' </summary>
    Private Sub tabCommon_CustomHeaderButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabCommon.CustomHeaderButtonClick
        If iStatus <> 1 Then Exit Sub
        Select Case CType(e.Button, DevExpress.XtraEditors.Controls.EditorButton).Tag
            Case "Copy"
                If dgbItem.RowCount <= 0 Then Exit Sub

                With New YS_frmPackageCopy
                    .MenuID = MenuAllow.MenuID
                    .PackID1 = txtPackID.Text
                    .PackNo1 = nudPackNo.Value
                    If .ShowDialog() = DialogResult.OK Then
                        JS_FindBar1.Find()
                        tabList.SelectedTabPage = pageList

                    End If
                End With


            Case "Excel"
                With New AP_ImportExcel
                    .Excel = MenuAllow.MenuID + "K.xlsx"
                    If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                        If List.ListExcel() Then
                            JS_FindBar1.Find()
                            tabList.SelectedTabPage = pageList

                        End If
                    End If
                End With

        End Select

    End Sub

#Region "JS_ActionBar1"
    ''' <summary>
    ''' iStatus is set to 2 before ListAdd, so when the new row becomes current,
    ''' txtPackID_TextChanged exits instead of reloading items. ItemLoad then loads the item set for
    ''' the new carton explicitly.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        iStatus = 2
        List.ListAdd()
        ItemLoad(False)
    End Sub


    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub
        ItemLoad(False)

    End Sub

    ''' <summary>
    ''' A "Deny" tag skips the delete. After ListDel succeeds, the row at the old position is
    ''' removed and the position is kept in range. Example: with 5 rows, deleting index 4 leaves 4
    ''' rows, and since PositionOld 4 is at least 4, MoveLast selects index 3; deleting index 1
    ''' lands on the next row at index 1.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDel(ByVal sender As Object, ByVal e As System.EventArgs) _
   Handles JS_ActionBar1.ClickDel
        If Not sender.Tag.Equals("Deny") Then
            If List.ListDel() Then

                List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
                List.ListData.AcceptChanges()

                iStatus = IIf(List.ListCount() > 0, 1, 0)

                If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                    List.ListBind.MoveLast()
                Else
                    List.ListBind.Position = JS_ActionBar1.PositionOld
                End If

                ' With no rows left, no position change reloads the items, so the grid is reloaded
                ' here explicitly.
                If iStatus = 0 Then ItemLoad(False)

            End If
        End If

    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub
        ItemLoad(False)
    End Sub

    ''' <summary>
    ''' The ListEdit call comes before iStatus 3; in edit mode StatusChanged locks txtPackID.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles JS_ActionBar1.ClickEdit
        If Not sender.Tag.Equals("Deny") Then
            List.ListEdit()
            iStatus = 3
        End If
    End Sub

    ''' <summary>
    ''' Clears the selection rows for a new session and menu. It then adds the checked cartons, or
    ''' only the current one when none are checked, and prints only if DataSave succeeds, using the
    ''' SessionID kept in List.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint

        List.SessionID = JS_NewID()
        Dim ds As New AP.CZ_clsSelectedList
        With ds
            .SessionID = List.SessionID
            .MenuID = MenuAllow.MenuID
            .DataDel()

            If dgvList.CheckSelection.SelectedRows.Count <= 0 Then
                .MRowID = txtPackID.Text
                .EntryID = txtPackID.Text
                .DataAdd()
            Else
                Dim dr As DataRow
                For Each dr In dgvList.CheckSelection.SelectedRows
                    .MRowID = dr("PackID")
                    .EntryID = dr("PackID")
                    .DataAdd()
                Next
            End If


            If .DataSave() Then List.ListPrint()
        End With

    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSaveBef

    End Sub

    ''' <summary>
    ''' Runs the full BefSave(0) check and stamps a fresh SessionID. The items are saved first, and
    ''' their reload with ItemLoad(True) happens before the header save; List.HasErrors stops the
    ''' header from being saved. After ListSave the form returns to browsing.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave(0) Then Exit Sub

        With List
            .SessionID = JS_NewID()
            If Not .ItemSave() Then Exit Sub
            ItemLoad(True)
            If .HasErrors Then Exit Sub

            If .ListSave() Then
                iStatus = 1
                .ListEdit()
            End If
        End With
    End Sub


    ''' <summary>
    ''' Undoing an add removes the new row at the current Position. iStatus becomes 0 when that row
    ''' was the only one, because the count still includes it. Undoing an edit rejects the changes.
    ''' The list then returns to the previous position. When it is already there, no PackID change
    ''' reloads the items, so ItemLoad runs directly.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2

                If List.ListCount() <= 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                iStatus = 1

                List.ListData.RejectChanges()
                List.ListEdit()
        End Select

        If List.ListBind.Position = JS_ActionBar1.PositionOld Then
            ItemLoad(False)
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub


    ''' <summary>
    ''' The list and find bar are enabled only when CanClose, and the item grid is editable only
    ''' while adding or editing. Filters and sorting are cleared on every change. Add and edit
    ''' switch to the document tab; edit disables the PackID key and focuses PackNo.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        flpTools.HidePopup()

        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        With dgbItem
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

                txtPackID.Focus()

            Case 3
                tabList.SelectedTabPage = pageDoc

                txtPackID.Enabled = False
                nudPackNo.Focus()
        End Select
    End Sub

#End Region

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub

    ''' <summary>
    ''' Needs Add enabled and a loaded row. iStatus becomes 2 before ListCopy, so the binding change
    ''' does not reload items. The copied item rows keep their values, and their RowID is blanked so
    ''' they are treated as new rows.
    ''' </summary>
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        If iStatus <= 0 Then Exit Sub

        tabList.SelectedTabPage = pageDoc
        iStatus = 2


        List.ListCopy()
        Dim item As Object
        For Each item In List.ItemData.Rows
            With item
                .Item("RowID") = ""
                .EndEdit()
            End With
        Next
    End Sub
    ''' <summary>
    ''' Toggles the tools popup over the current detail page; the Excel button is enabled only while
    ''' adding or editing.
    ''' </summary>
    Private Sub CustomHeaderButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        flpTools.OwnerControl = tabDetail.SelectedTabPage
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True

        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()

            btnExcel.Enabled = iStatus > 1
        End If

    End Sub

    ''' <summary>
    ''' Requires the light header check. Outer clicks are ignored while the dialog is open so the
    ''' popup stays put, and they are restored at the end.
    ''' </summary>
    Private Sub btnExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        If Not BefSave(1) Then
            Exit Sub
        End If

        flpTools.Options.CloseOnOuterClick = False
        With New AP_ImportExcel
            .Excel = MenuAllow.MenuID + "I.xlsx"
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' The On Error statement resets Err. A failure inside ItemExcel jumps to L0, while
                ' a success also falls through L0 with Err.Number 0, so the wait form is always
                ' closed.
                On Error GoTo L0
                JS_WaitFormShow()

                List.ItemExcel()
                dgcItem.DataSource = List.ItemBind

                flpTools.HidePopup()
L0:
                JS_WaitFormClose()
                If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation)
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Example: a GW total of 17 with KgBag changed to 1.5 gives KgGross 18.5.
    ''' </summary>
    Private Sub nudKgBag_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudKgBag.ValueChanged
        If iStatus <= 1 Then Exit Sub
        ListTotal()
    End Sub
#End Region

End Class
