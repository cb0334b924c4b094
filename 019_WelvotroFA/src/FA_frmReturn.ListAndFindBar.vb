' Sets up the return list grid for checkbox multi-selection and drives the find bar that fills it.
' FindBarLoad applies a default date or period filter and then searches, while Thrilldown replaces
' that filter with one document ID taken from MenuAllow.EntryID.
Imports Welvotro.AD
Imports Welvotro.SVR
Imports Welvotro.FR
Imports Welvotro.EV


Partial Public Class FA_frmReturn
    Inherits Welvotro.Libs.JS_Form


    Private Sub GriList()
        Dim GL As New Libs.JS_GridLayout
        With GL
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
        dgvList.OptionsSelection.MultiSelect = True
        dgvList.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
        dgvList.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
    End Sub

    Private Sub FindBarLoad()
        Dim DF As New Libs.JS_Find
        ' An iLoad of 1 filters on today's date, and any other value matches the current period.
        Select Case List.Trans.iLoad
            Case 1
                With DF
                    .DataField = "DocumentDate"
                    .DataFunc = "="
                    .DataValue = Libs.JS_Common.JS_CurrentDate
                End With
            Case Else
                With DF
                    .DataField = "PeriodID"
                    .DataFunc = "Like"
                    .DataValue = Libs.JS_Common.JS_PeriodID
                End With
        End Select

        With JS_FindBar1
            .FindDefaultAdd(DF)
            ' Quotes are doubled so the IDs stay valid inside the SQL literals.
            .Except = " (G.TransID='" & Replace(MenuAllow.MenuID, "'", "''") & "')"
            ' Non-admins see a row with iSPC above 1 only if they created it, so a row with iSPC 2
            ' made by another user is hidden.
            If Not Libs.JS_Common.JS_IsAdmin Then .Except = .Except & " AND (NOT ((A.iSPC>1) AND (G.CreatorID<>'" & Replace(Libs.JS_Common.JS_LoginID, "'", "''") & "')))"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub

#Region "Thrill form các form khác"
    Private Sub Thrilldown()
        ' Skipped when no entry ID was passed or when iStatus is above 1.
        If MenuAllow.EntryID.Equals("") Then Exit Sub
        If iStatus > 1 Then Exit Sub
        Dim DF As New Libs.JS_Find
        With DF
            .DataField = "DocumentID"
            .DataFunc = "="
            .DataValue = MenuAllow.EntryID
        End With

        With JS_FindBar1
            .FindDefaultClear()
            .FindDefaultAdd(DF)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        ' Cleared so that a later call does not search the same document again.
        MenuAllow.EntryID = ""
    End Sub
#End Region
End Class
