' Sets up the liquidation list grid and its find bar. GridList applies the saved layout keyed by
' the menu ID and enables checkbox multi-row selection. FindBarLoad seeds a default filter, limits
' rows to this menu's transactions and runs the search; Thrilldown swaps that filter for one
' document ID.
Imports Welvotro.Libs

Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class FA_frmLiquidation

    Private Sub GridList()
        Dim Layout As New JS_GridLayout
        With Layout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
        dgvList.OptionsSelection.MultiSelect = True
        dgvList.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
        dgvList.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
    End Sub

    Private Sub FindBarLoad()
        Dim Find As New JS_Find
        ' An iLoad of 1 filters on the exact current date; any other value matches on the period
        ' ID.
        Select Case List.Trans.iLoad
            Case 1
                With Find
                    .DataField = "DocumentDate"
                    .DataFunc = "="
                    .DataValue = JS_CurrentDate
                End With
            Case Else
                With Find
                    .DataField = "PeriodID"
                    .DataFunc = "Like"
                    .DataValue = JS_PeriodID
                End With
        End Select

        With JS_FindBar1
            .FindDefaultAdd(Find)
            .Except = " (G.TransID='" + MenuAllow.MenuID + "')"
            ' Non-admins don't see rows with iSPC above 1 that another user created; single quotes
            ' in the login ID are doubled so it stays a SQL string literal.
            If Not JS_IsAdmin Then .Except = .Except + " AND (NOT ((A.iSPC>1) AND (G.CreatorID<>'" + Replace(JS_LoginID, "'", "''") + "')))"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub
    Private Sub Thrilldown()
        If MenuAllow.EntryID.Equals("") Then
            Return
        End If
        If iStatus > 1 Then Return
        Dim Find As New JS_Find
        With Find
            .DataField = "DocumentID"
            .DataFunc = "Like"
            .DataValue = MenuAllow.EntryID
        End With

        With JS_FindBar1
            ' Clearing the defaults first leaves the document ID as the only default filter.
            .FindDefaultClear()
            .FindDefaultAdd(Find)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

        ' Resetting EntryID makes a later call return at the first check, so the drill-down runs
        ' once per entry.
        MenuAllow.EntryID = ""
    End Sub
End Class
