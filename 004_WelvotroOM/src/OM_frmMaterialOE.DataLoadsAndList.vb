' Prepares the lookups and list screen of a material entry form. Vendor objects, local and Abc
' lookups are loaded into search editors, and the list grid gets a saved layout and checkbox
' multi-selection. The find bar runs a default date or period filter, and when an entry ID is
' passed in, that document is searched for. The branch, mode, stage, truck and system combos are
' filled with filtered lists.
Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid, DevExpress.XtraGrid.Views.Grid
Imports Welvotro.CL, Welvotro.AP, Welvotro.Libs, Welvotro.MM

Partial Public Class OM_frmMaterialOE
    Inherits Libs.JS_Form

    ''' <summary>
    ''' Each instance is created with the form; Frw is given the menu's TransID and loaded in
    ''' ComboLoad.
    ''' </summary>
    Private Property Dev As New GA_clsEntryDev
    Private Property IV As New IM_clsItemInstant
    Private Property Frw As New AP_clsFramework

    Private Sub Object_DataLoad()
        Dim combo As New CL_slkObjectList
        With combo
            .Search = Me.slkObjectID
            ' Keeps only rows of the shared object table whose IsVendor is true and turns them
            ' back into a table with that table's schema.
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtObject
                                           Where row.Field(Of Boolean)("IsVendor")
                                           Select row), JS_Common.JS_dtObject))
        End With
        ' The handler is attached only while IsShowed is false; once it is true, later runs
        ' triggered by AftRefresh return here, so the same handler isn't added again.
        If Me.IsShowed Then Return
        AddHandler Me.slkObjectID.AftRefresh, AddressOf Object_DataLoad
    End Sub
    Private Sub Local_DataLoad()
        ' The column's editor must be a JS_SearchX; otherwise SearchX is Nothing and AddHandler
        ' below cannot attach.
        Dim SearchX As JS_SearchX = TryCast(dgvItem.Columns("LocalID1").ColumnEdit, JS_SearchX)
        Dim combo As New CL_slkLocalList
        With combo
            .SearchX = SearchX
            ' The lookup gets a Copy of the shared local table, so its rows are separate from
            ' JS_Common.JS_dtLocal.
            .DataSet(JS_Common.JS_dtLocal.Copy)
        End With
        If Me.IsShowed Then Return
        AddHandler SearchX.AftRefresh, AddressOf Local_DataLoad
    End Sub
    Private Sub Abc_DataLoad()
        Dim searchX As JS_SearchX = TryCast(dgvItem.Columns("AbcID").ColumnEdit, JS_SearchX)
        Dim combo As New CL_slkItemAbc
        With combo
            .searchX = searchX
            .DataSet(JS_Common.JS_dtAbc.Copy)
        End With
        If Me.IsShowed Then Return
        AddHandler searchX.AftRefresh, AddressOf Abc_DataLoad
    End Sub

    Private Sub GridList()
        With Me.dgcList
            .Dock = DockStyle.Fill
            Dim ctGridList As New JS_GridLayout
            With ctGridList
                .GridID = MenuAllow.MenuID
                .GridView = Me.dgvList
                .Layout()
            End With
            ' Checkbox row selection plus a header checkbox lets users tick several list rows, or
            ' all of them, at once.
            Me.dgvList.OptionsSelection.MultiSelect = True
            Me.dgvList.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            Me.dgvList.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
        End With
    End Sub

    Private Sub FindBarLoad()
        Dim Finds As New JS_Find
        ' An iLoad of 1 filters on DocumentDate equal to the current date; any other value filters
        ' on the current PeriodID with Like.
        Select Case List.Trans.iLoad
            Case 1
                With Finds
                    .DataField = "DocumentDate"
                    .DataFunc = "="
                    .DataValue = JS_Common.JS_CurrentDate
                End With
            Case Else
                With Finds
                    .DataField = "PeriodID"
                    .DataFunc = "Like"
                    .DataValue = JS_Common.JS_PeriodID
                End With
        End Select

        With Me.JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(Finds)
            ' The list is limited to rows whose G.TransID matches this menu's ID.
            .Except = "(G.TransID='" & MenuAllow.MenuID & "')"
            .IsLockNoneFind = True
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    Private Sub Thrilldown()
        ' Runs only when an entry ID was passed in and iStatus is 0 or 1.
        If MenuAllow.EntryID.Equals("") Then Return
        If iStatus > 1 Then Return
        Dim Finds As New JS_Find
        With Finds
            .DataField = "DocumentID"
            .DataFunc = "Like"
            .DataValue = MenuAllow.EntryID
        End With
        With Me.JS_FindBar1
            ' Drops the default date or period filter so the search matches only the requested
            ' document.
            .FindDefaultClear()
            .FindDefaultAdd(Finds)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        ' Clearing the ID stops a later call from repeating the same search.
        MenuAllow.EntryID = ""
    End Sub
    Private Sub ComboLoad()
        With Frw
            .TransID = MenuAllow.MenuID
            .DataLoad()
        End With

        With New AD_cmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = Me.cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = ""
            .DataLoad()
        End With

        With New CL_cmbItemIEMode
            .Combo = Me.cmbIEModeID
            ' Only unlocked modes with iIEMode 2 that belong to this transaction are listed.
            .Where = " WHERE ((I.IsLocked=0) AND (I.iIEMode=2) AND (I.TransID='" & MenuAllow.MenuID & "'))"
            .DataLoad()
        End With

        With New CL_cmbPMStage
            .Combo = Me.cmbStageID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        With New CL_slkTruckList
            .Search = Me.slkDevTruckID
            .Where = " WHERE (T.IsLocked=0)"
            .DataLoad()
        End With

        With New AP_cmbSystemList
            .Combo = Me.cmbiData
            .FilterID = "iData"
            .DataLoad()
            ' Must follow DataLoad, because it removes the row with value "2" from the loaded
            ' iData list.
            .RowRemove(CStr(2))
        End With
        With New AP_cmbSystemList
            .Combo = Me.cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With
        With New AP_cmbSystemList
            .Combo = Me.cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With
    End Sub
End Class
