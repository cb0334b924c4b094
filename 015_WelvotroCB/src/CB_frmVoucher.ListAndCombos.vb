' Sets up the voucher form's list side: the grid, the find bar with its default and access
' filters, a jump to a single document, and the lookup combos. GridList applies the stored layout
' to dgvList and turns on cell multi-selection. FindBarLoad sets a default date or period filter
' and always limits rows to the current menu's transaction. Thrilldown reuses JS_FindBar1 to
' replace that default with one DocumentID filter taken from MenuAllow.EntryID, then clears the
' ID. ComboLoad fills each combo with unlocked rows, narrowing some lists by MenuAllow.MenuID.
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.AD
Imports Welvotro.CL
Imports Welvotro.AP

Partial Public Class CB_frmVoucher
    Inherits Global.Welvotro.Libs.JS_Form

    'Load Grid']
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill

        ' The layout is keyed by FormID, and both GridID and GridView are assigned before
        ' GridLayout runs.
        Dim LayoutID As New JS_GridLayout
        With LayoutID
            .GridID = FormID
            .GridView = dgvList
            .GridLayout()
        End With

        With dgvList
            .OptionsSelection.MultiSelect = True
            ' Selection works on single cells, so users can pick several cells across rows rather
            ' than whole rows.
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .IsCustomSelection = True
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    'End Load Grid]

    'Other
    Private Sub FindBarLoad()
        Dim itemFind As JS_Find = New JS_Find

        ' An iLoad of 1 defaults the search to today's DocumentDate; any other value, 0 included,
        ' matches the current PeriodID.
        Select Case List.Trans.iLoad
            Case 1
                With itemFind
                    .DataField = "DocumentDate"
                    .DataFunc = "="
                    .DataValue = JS_CurrentDate
                End With
            Case Else
                With itemFind
                    .DataField = "PeriodID"
                    .DataFunc = "Like"
                    .DataValue = JS_PeriodID
                End With
        End Select

        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(itemFind)
            ' Quotes are doubled before being joined into the SQL text, so a value such as O'B
            ' becomes O''B and stays inside its literal.
            .Except = "(G.TransID='" & Replace(MenuAllow.MenuID, "'", "''") & "')"

            If Not JS_IsAdmin Then
                ' Non-admin users lose rows whose A.iSPC is above 1 unless they are the creator;
                ' admins see every row of the transaction.
                .Except += " AND (NOT ((A.iSPC>1) AND (G.CreatorID<>'" & Replace(JS_LoginID, "'", "''") & "')))"
            End If

            .Excel = "GJD.xlsx"
            .IsLockNoneFind = True
            ' The default item and Except are set first, so FindLoad and Find run with them in
            ' place.
            .FindLoad(FormID)
            .Find()
        End With
    End Sub

    Private Sub Thrilldown()
        ' Runs only when an entry ID was passed in and iStatus is 1 or lower.
        If MenuAllow.EntryID.Equals("") Then Return

        If iStatus > 1 Then Return

        Dim itemFind As JS_Find = New JS_Find
        With itemFind
            .DataField = "DocumentID"
            .DataFunc = "Like"
            .DataValue = MenuAllow.EntryID
        End With

        With JS_FindBar1
            ' Clearing first drops the date or period default from FindBarLoad, leaving only the
            ' DocumentID filter.
            .FindDefaultClear()
            .FindDefaultAdd(itemFind)
            .FindLoad(FormID)
            .Find()
        End With

        ' The ID is reset so a later call returns at once instead of repeating the jump.
        MenuAllow.EntryID = ""
    End Sub
    '    'End Other


    '    'Combo
    Private Sub ComboLoad()
        Dim itemBr = New AD_cmbBranchList()
        Dim comboBranchList = itemBr
        With comboBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim comboOrglList = New CL_cmbForgList()
        With comboOrglList
            .Combo = cmbOrglID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With


        Dim comboCashTitle = New CL_cmbCashList()
        With comboCashTitle
            .Combo = cmbCashAcctID
            .TransID = MenuAllow.MenuID
            .IsAllow = True
            ' Unlike the other combos, this Where has no WHERE keyword and the list loads through
            ' DataGet. CP and CR limit accounts to IDs starting 111; every other menu uses 112.
            .Where = "(IsLocked=0)"
            If {"CP", "CR"}.Contains(MenuAllow.MenuID) Then
                .Where &= " AND (AccountID LIKE '111%')"
            Else
                .Where &= " AND (AccountID LIKE '112%')"
            End If
            .DataGet()
        End With

        Dim comboBankAcnoTitle = New CL_cmbBankAcno()
        With comboBankAcnoTitle
            .Combo = cmbBankAcnoID
            .Where = "WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim comboObjectList = New CL_cmbObjectList()
        With comboObjectList
            .Combo = cmbObjectID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim comboPRTypeList = New CL_cmbPRTypeList()
        With comboPRTypeList
            .Combo = cmbPRTypeID
            ' For CP and BP only types with iPRType above 1 show; other menus exclude just iPRType
            ' 2, so type 1 appears on CR but not on CP.
            If {"CP", "BP"}.Contains(MenuAllow.MenuID) Then
                .Where = " WHERE (IsLocked=0) AND (iPRType>1)"
            Else
                .Where = " WHERE (IsLocked=0) AND (iPRType<>2)"
            End If

            .DataLoad()
        End With

        Dim comboProjectList = New CL_cmbProjectList()
        With comboProjectList
            .Combo = cmbProjID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        ' These three combos share one list class and differ only in FilterID.
        Dim comboiData = New AP_cmbSystemList()
        With comboiData
            .Combo = cmbiData
            .FilterID = "iData"
            .DataLoad()
        End With

        Dim comboiApp = New AP_cmbSystemList()
        With comboiApp
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With

        Dim comboiClosed = New AP_cmbSystemList()
        With comboiClosed
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With
    End Sub
    'End Combo
End Class
