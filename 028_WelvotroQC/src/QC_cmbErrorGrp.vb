' Fills an error-group combo box from QC_spErrorGrp_Find and wires its refresh, add and find
' actions. It drives ComboX when that is set and otherwise drives Combo. DataLoad does both the
' first fill and every refresh, and IsCreated keeps its handlers from being attached more than
' once. ShowFind and ShowAdd open dialogs and write the chosen ID back into whichever control is
' in use; they rely on MenuID, which DataLoad sets.
Imports Welvotro.Libs
Imports Welvotro.AP
Public Class QC_cmbErrorGrp
    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX
    ''' <summary>
    ''' Passed to the find procedure, with Nothing treated as an empty string; with "WHERE" stripped
    ''' it also becomes the find dialog's Except filter.
    ''' </summary>
    Public Property Where As String
    Private Property MenuID As String
    Private Property IsCreated As Boolean = False

    Public Overridable Sub DataLoad()
        Dim Data As New DataTable
        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "QC_spErrorGrp_Find"
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            Data = .ReturnDataTable()
        End With

        ' ComboX takes priority, so when both are set Combo is ignored; Combo must be set whenever
        ' ComboX is Nothing.
        If ComboX Is Nothing Then
            With Combo
                .ComboID = "ErrorGrpID"
                .MenuID = "QCB"
                .DataSource = Data
                ' Read back from the control after "QCB" is assigned; ShowFind and ShowAdd use it,
                ' so DataLoad must have run first.
                MenuID = .MenuID
            End With

            ' DataLoad is itself the DataRefresh handler, so without this flag every refresh would
            ' attach another set of handlers.
            If IsCreated = False Then
                IsCreated = True

                AddHandler Combo.DataRefresh, AddressOf DataLoad
                AddHandler Combo.DataAdd, AddressOf ShowAdd
                AddHandler Combo.DataFind, AddressOf ShowFind
                AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With ComboX
                .ComboID = "ErrorGrpID"
                .MenuID = "QCB"
                .DataSource = Data
                MenuID = .MenuID
            End With

            If IsCreated = False Then
                IsCreated = True

                AddHandler ComboX.DataRefresh, AddressOf DataLoad
                AddHandler ComboX.DataAdd, AddressOf ShowAdd
                AddHandler ComboX.DataFind, AddressOf ShowFind
                AddHandler ComboX.MenuItemClick, AddressOf MenuItemClick
            End If

        End If

    End Sub

    Private Sub MenuItemClick(sender As Object, e As EventArgs)
        ' Name is resolved late-bound on the sender; names other than the three listed are
        ' ignored.
        Select Case sender.Name
            Case "mnuData"
                DataLoad()
            Case "mnuAdd"
                ShowAdd()
            Case "mnuFind"
                ShowFind()
        End Select
    End Sub

    Private Sub ShowFind()
        Dim Find As New AP_frmPrintListed
        With Find
            .Listed.IsMultiSelect = False
            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID
            ' Replace is case-sensitive and removes every "WHERE": for example, "WHERE IsLocked=0"
            ' becomes " IsLocked=0".
            .Listed.Except = Replace(Where, "WHERE", "")
            If .ShowDialog = DialogResult.OK Then
                If ComboX Is Nothing Then
                    Combo.Text = .EntryID
                Else
                    ComboX.EditValue = .EntryID
                End If
            End If
        End With
    End Sub

    Private Sub ShowAdd()
        Dim MenuAllow As New JS_MenuAllow
        With MenuAllow
            .MenuID = MenuID
            .UserID = JS_LoginID
            ' Permission is loaded for the current user across all branches ("%"); if IsRun is
            ' False, no dialog opens.
            .BranchID = "%"
            .AllowLoad()
            If .IsRun = False Then
                Exit Sub
            End If

            Dim Find As New QC_frmErrorGrp
            With Find
                .MenuAllow = MenuAllow
                If .ShowDialog = DialogResult.OK Then
                    ' The list reloads only when the dialog reports a new entry, and the returned
                    ' EntryID is then selected either way.
                    If .IsHasNew = True Then
                        DataLoad()
                    End If
                    If ComboX Is Nothing Then
                        Combo.Text = .MenuAllow.EntryID
                    Else
                        ComboX.EditValue = .MenuAllow.EntryID
                    End If
                End If
            End With
        End With
    End Sub


End Class
