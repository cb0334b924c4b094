' Builds the search helps, combos, list grid, find bar and field bindings for a document screen,
' then enables its buttons according to the current status. Three loaders feed search editors from
' the shared JS_dtObject, JS_dtLocal and JS_dtAbc tables, and each registers itself on its
' editor's AftRefresh so that a refresh reloads the same data. FindBarLoad and Thrilldown set
' filters on JS_FindBar1 and run them. DataFind loads List and points the grid and the action bar
' at List.ListBind, which is also the source that DataBind attaches every header control to.
' LockControl reads the current List row and the branch combo, so it depends on both being loaded.
Option Compare Text

Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs
Imports Welvotro.MM

Partial Public Class OM_frmMaterialOI
    Inherits JS_Form

#Region " Private Sub Data Methods "
    ''' <summary>
    ''' Only rows of JS_dtObject whose IsVendor is true reach the object search, and JS_Linq2Table
    ''' turns that filtered query back into a table shaped like JS_dtObject. The IsShowed check
    ''' stops calls made after the form is shown, including calls from AftRefresh, from adding the
    ''' handler again.
    ''' </summary>
    Private Sub Object_DataLoad()
        '***** Search Help *****
        Dim CLObject As New CL_slkObjectList()
        With CLObject
            .Search = slkObjectID
            .DataSet(JS_Linq2Table((From row As DataRow In JS_dtObject Where row.Field(Of Boolean)("IsVendor") Select row), JS_dtObject))
        End With

        If IsShowed Then Exit Sub
        AddHandler slkObjectID.AftRefresh, AddressOf Object_DataLoad
    End Sub
    ''' <summary>
    ''' The editor is taken from the LocalID2 column of dgvItem, and TryCast yields Nothing if that
    ''' editor is not a JS_SearchX. The list gets its own Copy of JS_dtLocal rather than the shared
    ''' table.
    ''' </summary>
    Private Sub Local_DataLoad()
        '*****  Search Help *****
        Dim srcLocal As JS_SearchX = TryCast(dgvItem.Columns("LocalID2").ColumnEdit, Libs.JS_SearchX)
        Dim CLList As New CL_slkLocalList()
        With CLList
            .SearchX = srcLocal
            .DataSet(JS_dtLocal.Copy())
        End With

        If IsShowed Then Exit Sub
        AddHandler srcLocal.AftRefresh, AddressOf Local_DataLoad
    End Sub
    ''' <summary>
    ''' This follows the same pattern as Local_DataLoad, using the AbcID column editor and a copy of
    ''' JS_dtAbc.
    ''' </summary>
    Private Sub Abc_DataLoad()
        '***** Search Help *****
        Dim srchData As JS_SearchX = TryCast(dgvItem.Columns("AbcID").ColumnEdit, JS_SearchX)
        Dim CLList As New CL_slkItemAbc()
        With CLList
            .SearchX = srchData
            .DataSet(JS_dtAbc.Copy())
        End With

        If IsShowed Then Exit Sub
        AddHandler srchData.AftRefresh, AddressOf Abc_DataLoad
    End Sub
    ''' <summary>
    ''' The saved layout is keyed by the menu ID. After it is applied, checkbox selection is
    ''' switched on so several rows can be picked at once.
    ''' </summary>
    Private Sub GridViewList()
        dgcList.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With

        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With
    End Sub
    ''' <summary>
    ''' When iLoad is 1, the default filter is today's DocumentDate. Any other value filters with
    ''' PeriodID Like the current period. In both cases the search runs straight away and the panel
    ''' is then set to auto-hide.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim cls As New JS_Find
        With List
            Select Case .Trans.iLoad
                Case 1
                    With cls
                        .DataField = "DocumentDate"
                        .DataFunc = "="
                        .DataValue = JS_CurrentDate
                    End With
                Case Else
                    With cls
                        .DataField = "PeriodID"
                        .DataFunc = "Like"
                        .DataValue = JS_PeriodID
                    End With
            End Select
        End With

        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(cls)
            ' This condition is concatenated with the menu ID and restricts every search to rows
            ' of this transaction type.
            .Except = "(G.TransID='" & MenuAllow.MenuID & "')"
            .IsLockNoneFind = True
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    ''' <summary>
    ''' This jumps to one document named in MenuAllow.EntryID. It does nothing when the ID is empty
    ''' or when iStatus is above 1. Clearing EntryID at the end stops a later call from repeating
    ''' the jump.
    ''' </summary>
    Private Sub Thrilldown()
        If MenuAllow.EntryID.Equals("") Then Exit Sub
        If (iStatus > 1) Then Exit Sub

        Dim cls As New JS_Find
        With cls
            .DataField = "DocumentID"
            .DataFunc = "Like"
            .DataValue = MenuAllow.EntryID
        End With

        With JS_FindBar1
            ' The default filters are cleared first, so the date or period filter from FindBarLoad
            ' does not narrow the DocumentID search.
            .FindDefaultClear()
            .FindDefaultAdd(cls)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        MenuAllow.EntryID = ""
    End Sub
    Private Sub ComboLoad()
        Frw.TransID = MenuAllow.MenuID
        Frw.DataLoad()

        '***** Branch *****
        With New AD_cmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = ""
            .DataLoad()
        End With

        With New CL_cmbItemIEMode
            .Combo = cmbIEModeID
            .Where = " WHERE ((I.IsLocked=0) AND (I.iIEMode=1) AND (I.TransID='" & MenuAllow.MenuID & "'))"
            .DataLoad()
        End With

        '***** Stage *****
        With New CL_cmbPMStage
            .Combo = cmbStageID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        '***** DevTruckID *****
        With New CL_slkTruckList
            .Search = slkDevTruckID
            .Where = " WHERE (T.IsLocked=0)"
            .DataLoad()
        End With

        '*****Combo System *****
        With New AP_cmbSystemList()
            .Combo = cmbiData
            .FilterID = "iData"
            .DataLoad()
            ' RowRemove must follow DataLoad so the list has rows to remove. It is applied only to
            ' the iData combo.
            .RowRemove(2)
        End With

        With New AP_cmbSystemList()
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With

        With New AP_cmbSystemList()
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With

    End Sub
#End Region

#Region " Private Sub Display Methods "
    ''' <summary>
    ''' Each binding passes True to enable formatting. Adding a second binding for the same control
    ''' property raises an error, so this method must run only once.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        txtDocumentID.DataBindings.Add(New Binding("Text", List.ListBind, "DocumentID", True))

        cldDocumentDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DocumentDate", True))
        cldEntryTime.DataBindings.Add(New Binding("Time", List.ListBind, "EntryTime", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        slkObjectID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID", True))
        cmbIEModeID.DataBindings.Add(New Binding("Text", List.ListBind, "IEModeID", True))
        cmbStageID.DataBindings.Add(New Binding("Text", List.ListBind, "StageID", True))

        cmbiData.DataBindings.Add(New Binding("Text", List.ListBind, "iData", True))
        cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))

        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))

        slkDevTruckID.DataBindings.Add(New Binding("Text", List.ListBind, "DevTruckID", True))
        txtDevShipper.DataBindings.Add(New Binding("Text", List.ListBind, "DevShipper", True))
        txtDevReceiver.DataBindings.Add(New Binding("Text", List.ListBind, "DevReceiver", True))
        txtDevDriver.DataBindings.Add(New Binding("Text", List.ListBind, "DevDriver", True))
        txtDevAddr.DataBindings.Add(New Binding("Text", List.ListBind, "DevAddr", True))
        txtDevTel.DataBindings.Add(New Binding("Text", List.ListBind, "DevTel", True))
        txtDevWeigh.DataBindings.Add(New Binding("Text", List.ListBind, "DevWeigh", True))

    End Sub
    ''' <summary>
    ''' The where text goes to List.ListLoad. The grid and the action bar are then rebound to the
    ''' refreshed ListBind.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    ''' <summary>
    ''' Both buttons start disabled, and only statuses 1 and 2 turn one back on. For example, at
    ''' status 1 with iClosed=1, AutoID stays off whatever the branch allows. Weigh still turns on
    ''' if the branch has IsAdd or IsEdit, with 0 as the fallback when the column gives no value.
    ''' </summary>
    Private Sub LockControl()
        btnAutoID.Enabled = False
        btnWeigh.Enabled = False
        Select Case iStatus
            Case 1
                Dim row As DataRow = List.ListPosition()
                ' Because AndAlso short-circuits, the branch IsEdit value is not read when the
                ' current row is closed.
                btnAutoID.Enabled = row("iClosed") = 0 AndAlso CBool(cmbBranchID.GetColumnValue("IsEdit", 0))

                btnWeigh.Enabled = CBool(cmbBranchID.GetColumnValue("IsAdd", 0)) OrElse CBool(cmbBranchID.GetColumnValue("IsEdit", 0))
            Case 2
                btnAutoID.Enabled = True
            Case 3

        End Select

    End Sub
#End Region

End Class
