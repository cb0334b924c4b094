' Sets up and drives the data side of a form that lists items for an order or entry, holds a pack
' list and shows scanned identities. IniGrid lays out the item, scan and pack grids and fills the
' lookup controls, and IniTags adds one button per tag row. ItemLoad fetches items through List,
' binds and filters them by BranchID, resets Pack and picks a row only when exactly one is bound.
' ItemSelect then copies that row into the entry fields or, with no row, clears them through
' ItemClear(1). The members share state through SelectedRow, List, Pack and Setup.
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Convert
Imports Welvotro.Libs.JS_Data
Imports Welvotro.Libs.JS_Function
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils

Partial Public Class SS_frmIdentityWget
    Inherits Welvotro.Libs.JS_Form

    Public Property ObjectID1 As String
    Public Property ObjectID2 As String
    Public Property StageID As String
    ''' <summary>
    ''' One pack list is created with the form and used by IniTags, PackLoad and ItemLoad, so the
    ''' tags, pack rows and reset all act on the same object.
    ''' </summary>
    Private Property Pack As New SS_clsPackList
    Private Sub IniGrid()
        With Me.dgcItem
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "ItemName1"
        End With

        With New JS_GridLayout
            ' The suffixes "I", "S" and "P" give each of the three views its own layout ID under
            ' the same menu ID.
            .GridID = Me.MenuAllow.MenuID & "I"
            .GridView = Me.dgvItem
            .Layout()
        End With

        With Me.dgvItem
            .ShowFindPanel()
            .OptionsSelection.MultiSelect = False
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.False
        End With

        With New JS_GridLayout
            .GridID = Me.MenuAllow.MenuID & "S"
            .GridView = Me.dgvScan
            .Layout()
        End With

        With Me.dgvScan
            .OptionsSelection.MultiSelect = False
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.False
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        End With

        With Me.dgcPack
            .Dock = DockStyle.Fill
        End With

        With New JS_GridLayout
            .GridID = Me.MenuAllow.MenuID & "P"
            .GridView = Me.dgvPack
            .Layout()
        End With

        With Me.dgvPack
            .OptionsFind.HighlightFindResults = True
            ' Unlike the item and scan grids, the pack grid allows several cells to be selected at
            ' once.
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.False
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .ShowFindPanel()
        End With

        With New CL.CL_cmbStoreList
            .IsAllow = True
            .Combo = Me.cmbStoreID
            ' Stores whose iStore is 2, 3, 4 or 9 are left out of the combo, and Field(Of Byte)
            ' requires the iStore column to hold Byte values.
            .DataSet(JS_Linq2Table((From row In JS_dtStore Where Not {2, 3, 4, 9}.Contains(row.Field(Of Byte)("iStore")) Select row), JS_dtStore))
        End With

        With New CL.SS_slkContList
            .Search = Me.slkContNo
            .Where = " WHERE (IsClosed=0)"
            .DataLoad()
        End With

        With New CL.EM_slkMachine
            .Search = Me.slkMachineID
            .Where = " WHERE ((IsLocked=0) AND (IsCap=1))"
            .DataLoad()
        End With

        With New CL.EM_slkMachine
            .Search = Me.slkMachineID2
            .Where = " WHERE ((IsLocked=0) AND (IsCap=1))"
            .DataLoad()
        End With

        With New CL.CL_slkLocalList
            .Search = Me.slkLocalID
            .DataSet(JS_dtLocal.Copy)
        End With

        With New CL.CL_slkItemAbc
            .Search = Me.slkAbcID
            .DataSet(JS_dtAbc.Copy)
        End With

        ' The four employee lookups take the same filter and the same JS_dtEmp2 table, passed
        ' directly rather than through Copy as the local and ABC tables are.
        With New CL.HR_slkEmp2List
            .Search = Me.slkEmp1ID
            .Where = " WHERE (IsQuited=0)"
            .DataSet(JS_dtEmp2)
        End With

        With New CL.HR_slkEmp2List
            .Search = Me.slkEmp2ID
            .Where = " WHERE (IsQuited=0)"
            .DataSet(JS_dtEmp2)
        End With

        With New CL.HR_slkEmp2List
            .Search = Me.slkEmp3ID
            .Where = " WHERE (IsQuited=0)"
            .DataSet(JS_dtEmp2)
        End With

        With New CL.HR_slkEmp2List
            .Search = Me.slkEmp4ID
            .Where = " WHERE (IsQuited=0)"
            .DataSet(JS_dtEmp2)
        End With

        ScanCount = 0
        cldWorkDate.DateTime = Today
        ' When ObjectID1 is "4.1DE" or "4.2DE", shift options 1 and 3 are disabled, and option 3
        ' always follows the state of option 1.
        optShift.Properties.Items.Item(1).Enabled = Not {"4.1DE", "4.2DE"}.Contains(ObjectID1)
        optShift.Properties.Items.Item(3).Enabled = optShift.Properties.Items.Item(1).Enabled
    End Sub
    Private Sub IniTags()
        Dim Tags As DataTable = Pack.TagsGet

        For Each rdt As DataRow In Tags.Rows
            Dim btn As New Welvotro.Libs.JS_Button
            With btn
                .Name = "btn" & rdt("TagsName")
                .Text = rdt("TagsName")
                .Size = New System.Drawing.Size(50, 23)
                .DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
            End With
            With Me.flpKey
                .Controls.Add(btn)
                ' Every tag button shares Tags_Click, so the handler has to use the sender to tell
                ' which tag was pressed.
                AddHandler btn.Click, AddressOf Tags_Click
            End With
        Next

    End Sub
    Private Sub PackLoad()
        Pack.PackLoad()
        Me.dgcPack.DataSource = Pack.PackData
        ' The find panel text is set to the current tag name, which narrows the pack rows shown to
        ' those matching that tag.
        Me.dgvPack.ApplyFindFilter(Setup.TagsName)
    End Sub
    Private Sub RePrint()
        If Me.dgvScan.RowCount <= 0 Then Return
        ' A negative handle means no row has focus, and GetDataRow below returns Nothing for group
        ' rows, so nothing is printed in either case.
        If Me.dgvScan.FocusedRowHandle < 0 Then Return

        Dim row As DataRow = Me.dgvScan.GetDataRow(Me.dgvScan.FocusedRowHandle)

        If row Is Nothing Then Return

        Me.Print(row("IdentityID"))
    End Sub
    Private Sub ItemLoad()
        ' With both Order and Entry blank and rows already shown, the list data is emptied without
        ' a new fetch, but with an empty grid the fetch still runs with blank IDs.
        If Me.txtEntryID.Text.Equals("") AndAlso Me.txtOrderID.Text.Equals("") AndAlso Me.dgvItem.RowCount > 0 Then Me.List.ListData.Rows.Clear() : Return

        With List
            .BranchID = BranchID
            .ObjectID1 = ObjectID1
            .ObjectID2 = ObjectID2
            .StageID = StageID
            .TransIV = TransIV
            .OrderID = Me.txtOrderID.Text
            .EntryID = Me.txtEntryID.Text
            .IsScrap = Setup.IsScrap
            .Wget()
        End With

        Me.dgcItem.DataSource = List.ListBind
        Me.dgvItem.ActiveFilterCriteria = CriteriaOperator.Parse("[BranchID] = ?", BranchID)

        Pack.PackReset()

        ' A single bound row is picked automatically, while zero or several rows leave SelectedRow
        ' empty so that ItemSelect clears the fields.
        If List.ListBind.Count = 1 Then
            Me.SelectedRow = Me.dgvItem.GetDataRow(0)
        Else
            Me.SelectedRow = Nothing
        End If

        Me.ItemSelect()
    End Sub
    ''' <summary>
    ''' With iStep 1, only the item fields are cleared, and any other value also clears the Order
    ''' and Entry text and the item find filter.
    ''' </summary>
    Private Sub ItemClear(ByVal iStep As Byte)
        Me.SelectedRow = Nothing
        Me.txtRdRowID.Text = ""
        Me.txtItemID.Text = ""
        Me.txtItemName1.Text = ""
        Me.cmbStoreID.Text = ""
        Me.slkLocalID.Text = ""
        Me.slkMachineID.Text = ""
        Me.slkMachineID2.Text = ""
        Me.slkEmp1ID.Text = ""
        Me.slkEmp2ID.Text = ""
        Me.slkEmp3ID.Text = ""
        Me.slkEmp4ID.Text = ""
        Me.slkAbcID.Text = ""
        Me.lblUMID1.Text = ""
        Me.lblUMID2.Text = ""
        Me.lblUMID3.Text = ""
        Me.chkIsAbc.Checked = False
        Me.nudQuantitative.Value = 0
        Me.nudKgGross.Value = 0
        Me.nudKgPack1.Value = 0
        Me.nudKgPack2.Value = 0
        Me.nudKgPack.Value = 0
        Me.nudQtyUM1.Value = 0
        Me.nudQtyUM2.Value = 0
        Me.nudQtyUM3.Value = 0
        Me.nudMistakes.Value = 0
        Me.nudPalletKg.Value = 0
        Me.slkContNo.Text = ""

        If iStep = 1 Then Return

        Me.txtOrderID.Text = ""
        Me.txtEntryID.Text = ""
        Me.dgvItem.ClearFindFilter()

    End Sub
    Private Sub ItemSelect()
        If Me.SelectedRow Is Nothing Then
            ' Passing 1 keeps the search inputs so that the user can pick another row from the
            ' same result.
            Me.ItemClear(1)
        Else
            With Me.SelectedRow
                Me.cmbStoreID.Text = .Item("StoreID")
                Me.txtRdRowID.Text = .Item("RdRowID")
                Me.txtItemID.Text = .Item("ItemID")
                Me.txtItemName1.Text = .Item("ItemName1")
                Me.lblUMID1.Text = .Item("UMID1")
                Me.lblUMID2.Text = .Item("UMID2")
                Me.lblUMID3.Text = .Item("UMID3")
                Me.chkIsAbc.Checked = .Item("IsAbc")
            End With

            Me.Pausing(False)
        End If

        Me.slkAbcID.Enabled = Me.chkIsAbc.Checked
        ' Quantity inputs are disabled when their unit reads KG in any letter case, so "kg"
        ' disables nudQtyUM1, while after a clear the labels are blank and all three stay enabled.
        Me.nudQtyUM1.Enabled = Not Me.lblUMID1.Text.ToUpper.Equals("KG")
        Me.nudQtyUM2.Enabled = Not Me.lblUMID2.Text.ToUpper.Equals("KG")
        Me.nudQtyUM3.Enabled = Not Me.lblUMID3.Text.ToUpper.Equals("KG")
        ' The ABC selection is cleared whenever the item is not ABC, so no stale code is kept.
        If Not Me.chkIsAbc.Checked Then Me.slkAbcID.Text = ""
        Me.SaveEnable()
    End Sub
    Private Sub ScanList()
        ' Scan must run before the scan grid is rebound, because ScanData is read only after it.
        Me.List.Scan()
        Me.dgcScan.DataSource = List.ScanData
    End Sub
End Class
