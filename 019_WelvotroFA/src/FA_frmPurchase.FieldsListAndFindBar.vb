' Sets up the purchase list screen: a grid with a stored layout and checkbox row selection, plus a
' find bar with a default filter. FindBarLoad filters on today's document date when the load mode
' is 1 and on the current period otherwise, and limits rows to this menu's transaction. Thrilldown
' swaps that default for a match on a requested document ID, then clears the request.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports Welvotro.AP
Imports Welvotro.Libs

Partial Public Class FA_frmPurchase
    Inherits Welvotro.Libs.JS_Form

    Private Property List() As New FA_clsPurchase
    Private Property Dev() As New GA_clsEntryDev
    Private Property Calc() As New FN_Calc
    '----------------------------------------------------------
    '   Local sub
    '===========================================================
    Private Sub GridList()
        Dim lay As New Welvotro.Libs.JS_GridLayout
        With lay
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
        'Checkbox
        dgvList.OptionsSelection.MultiSelect = True
        dgvList.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
        dgvList.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect

    End Sub
    Private Sub FindBarLoad()
        Dim find As New Welvotro.Libs.JS_Find
        ' Load mode 1 shows only today's documents; any other value shows the current period.
        Select Case List.Trans.iLoad
            Case 1
                With find
                    .DataField = "DocumentDate"
                    .DataFunc = "="
                    .DataValue = JS_Common.JS_CurrentDate
                End With
            Case Else
                With find
                    .DataField = "PeriodID"
                    .DataFunc = "Like"
                    .DataValue = JS_Common.JS_PeriodID
                End With
        End Select
        With JS_FindBar1
            .FindDefaultAdd(find)
            .Except = " (G.TransID='" & MenuAllow.MenuID & "')"
            If JS_Common.JS_IsAdmin = False Then
                ' For non-admins, rows with iSPC above 1 that another user created are excluded;
                ' apostrophes in the login ID are doubled so the SQL literal stays intact.
                .Except &= " AND (NOT ((A.iSPC>1) AND (G.CreatorID<>'" & Replace(JS_Common.JS_LoginID, "'", "''") & "')))"
            End If
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub
    '
    Private Sub Thrilldown()
        If MenuAllow.EntryID.Equals("") Then Exit Sub
        ' Nothing is drilled into when no entry ID was passed or the status is above 1.
        If iStatus > 1 Then Exit Sub
        If iStatus > 1 Then Exit Sub

        Dim find As New Welvotro.Libs.JS_Find
        With find
            .DataField = "DocumentID"
            .DataFunc = "Like"
            .DataValue = MenuAllow.EntryID
        End With
        With JS_FindBar1
            ' Earlier defaults are cleared so the date or period filter is replaced by the
            ' document filter.
            .FindDefaultClear()
            .FindDefaultAdd(find)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        ' Clearing the ID makes any later call stop at the first check.
        MenuAllow.EntryID = ""
    End Sub
End Class
