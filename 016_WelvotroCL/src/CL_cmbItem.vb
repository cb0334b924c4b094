' Four nearly identical classes each fill a combo control with rows from a stored procedure and
' give it refresh, add and find actions. DataLoad fetches the rows with the optional Where filter
' and fills whichever of ComboX or Combo is set. It also copies the combo's MenuID and, on its
' first call, hooks the combo's events to DataLoad, ShowAdd, ShowFind and MenuItemClick. ShowAdd
' checks the user's rights before it opens an edit form, and both dialogs write the chosen entry
' back into the combo. DataLoad must run first, because it sets MenuID and wires the only paths
' into the private methods.
Option Compare Text
Imports Welvotro.AP
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports System.Windows.Forms
''' <summary>
''' Binds a combo to the rows of CL_spItemSeries_Find, keyed on SeriesID. Set Combo or ComboX, and
''' Where if needed, then call DataLoad once; later reloads come from the combo's own events.
''' </summary>
Public Class CL_cmbItemSeries
    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX
    Public Property Where As String
    ''' <summary>
    ''' Read back from the combo in DataLoad, so it stays Nothing until the first load; ShowAdd and
    ''' ShowFind use it for the permission check and the list keys.
    ''' </summary>
    Private Property MenuID As String
    ''' <summary>
    ''' Makes handler wiring happen once per instance. DataLoad is itself a DataRefresh handler, so
    ''' without this flag each refresh would add another set of handlers, and one event would then
    ''' run each action several times.
    ''' </summary>
    Private Property IsCreated As Boolean = False
    Public Overridable Sub DataLoad()
        Dim dt As New DataTable
        With JS_SVR
            ' Clearing first keeps parameters from an earlier command on the same JS_SVR object
            ' off this call.
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemSeries_Find"
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            dt = .ReturnDataTable
        End With
        ' ComboX takes precedence. When it is set, Combo is never touched and may be Nothing; when
        ' ComboX is Nothing, Combo must be set or the With block fails.
        If ComboX Is Nothing Then
            With Combo
                .ComboID = "SeriesID"
                .MenuID = "CLID"
                .DataSource = dt
                ' Taken from the combo after the assignment, so MenuID holds whatever value the
                ' combo kept.
                MenuID = .MenuID
            End With
            If IsCreated = False Then
                IsCreated = True
                ' DataLoad has no parameters but can still handle these events, because VB relaxed
                ' delegates let a handler drop the event arguments.
                AddHandler Combo.DataRefresh, AddressOf DataLoad
                AddHandler Combo.DataAdd, AddressOf ShowAdd
                AddHandler Combo.DataFind, AddressOf ShowFind
                AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            ' Same setup as the Combo branch, but the dialogs below set this control through
            ' EditValue instead of Text.
            With ComboX
                .ComboID = "SeriesID"
                .MenuID = "CLID"
                .DataSource = dt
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
    ''' <summary>
    ''' Routes menu item clicks by the sender's Name, which is read late-bound, so sender must
    ''' expose Name at run time. Option Compare Text makes the match case-insensitive, and a name
    ''' not listed does nothing.
    ''' </summary>
    Private Sub MenuItemClick(sender As Object, e As EventArgs)
        Select Case sender.Name
            Case "mnuData" : DataLoad()
            Case "mnuAdd" : ShowAdd()
            Case "mnuFind" : ShowFind()
        End Select
    End Sub

    ''' <summary>
    ''' Opens the edit form only when AllowLoad grants run rights on MenuID. On OK, it reloads the
    ''' list if IsHasNew is set, then selects the entry ID that the form left in MenuAllow.
    ''' </summary>
    Private Sub ShowAdd()
        Dim ma As New JS_MenuAllow
        With ma
            .MenuID = MenuID
            .UserID = JS_Common.JS_LoginID
            .BranchID = "%"
            .AllowLoad()
            ' A denied check exits before the form is created, so the user sees nothing from this
            ' method.
            If .IsRun = False Then Exit Sub
            
            Dim frm As New CL_frmItemSeries
            With frm
                ' The form gets this same MenuAllow object, and the new selection is read back
                ' from its EntryID after the dialog closes.
                .MenuAllow = ma
                If .ShowDialog = DialogResult.OK Then
                    ' The reload comes before the selection, so a newly added entry's row is in
                    ' the data source when its ID is put into the combo.
                    If .IsHasNew Then DataLoad()
                    If ComboX Is Nothing Then
                        Combo.Text = .MenuAllow.EntryID
                    Else
                        ComboX.EditValue = .MenuAllow.EntryID
                    End If
                End If
            End With
            ' Disposed explicitly, because a WinForms form shown with ShowDialog is not disposed
            ' when it closes.
            frm.Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Opens a single-select list that uses MenuID as its list, filter and menu key and is
    ''' restricted by Where. OK puts the picked EntryID into the combo; Cancel leaves the combo
    ''' unchanged.
    ''' </summary>
    Private Sub ShowFind()
        Dim frm As New AP_frmPrintListed
        With frm
            .Listed.IsMultiSelect = False
            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID
            ' Removes each occurrence of "WHERE" and leaves the rest of the text as it is, so
            ' "WHERE Active = 1" becomes " Active = 1", with its leading space.
            .Listed.Except = Replace(Where, "WHERE", "")
            If .ShowDialog = DialogResult.OK Then
                If ComboX Is Nothing Then
                    Combo.Text = .EntryID
                Else
                    ComboX.EditValue = .EntryID
                End If
            End If
        End With
        frm.Dispose()
    End Sub
End Class

''' <summary>
''' Item plan version of the same binder: rows from CL_spItemPlan_Find keyed on ItemPlanID, with
''' CL_frmItemPlan as the add form.
''' </summary>
Public Class CL_cmbItemPlan
    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX
    Public Property Where As String
    Private Property MenuID As String
    ''' <summary>
    ''' The flag belongs to this instance and not to the combo, so a second instance bound to the
    ''' same combo would attach a second set of handlers.
    ''' </summary>
    Private Property IsCreated As Boolean = False
    Public Overridable Sub DataLoad()
        Dim dt As New DataTable
        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemPlan_Find"
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            dt = .ReturnDataTable
        End With
        ' The CLIP key set on the chosen combo is what ShowAdd and ShowFind later use through
        ' MenuID.
        If ComboX Is Nothing Then
            With Combo
                .ComboID = "ItemPlanID"
                .MenuID = "CLIP"
                .DataSource = dt
                MenuID = .MenuID
            End With
            If IsCreated = False Then
                IsCreated = True
                AddHandler Combo.DataRefresh, AddressOf DataLoad
                AddHandler Combo.DataAdd, AddressOf ShowAdd
                AddHandler Combo.DataFind, AddressOf ShowFind
                AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With ComboX
                .ComboID = "ItemPlanID"
                .MenuID = "CLIP"
                .DataSource = dt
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
        ' Only three item names trigger anything; other menu items fall through silently.
        Select Case sender.Name
            Case "mnuData" : DataLoad()
            Case "mnuAdd" : ShowAdd()
            Case "mnuFind" : ShowFind()
        End Select
    End Sub

    ''' <summary>
    ''' Unlike CL_cmbItemList, this does not pass the current combo value to the form before opening
    ''' it.
    ''' </summary>
    Private Sub ShowAdd()
        Dim ma As New JS_MenuAllow
        With ma
            .MenuID = MenuID
            .UserID = JS_Common.JS_LoginID
            .BranchID = "%"
            .AllowLoad()
            If .IsRun = False Then Exit Sub

            Dim frm As New CL_frmItemPlan
            With frm
                .MenuAllow = ma
                If .ShowDialog = DialogResult.OK Then
                    ' Without the new row loaded first, the ID written to the combo below would
                    ' refer to an entry missing from the current data source.
                    If .IsHasNew Then DataLoad()
                    If ComboX Is Nothing Then
                        Combo.Text = .MenuAllow.EntryID
                    Else
                        ComboX.EditValue = .MenuAllow.EntryID
                    End If
                End If
            End With
            frm.Dispose()
        End With
    End Sub
    Private Sub ShowFind()
        Dim frm As New AP_frmPrintListed
        With frm
            .Listed.IsMultiSelect = False
            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID
            ' Same WHERE stripping as in the series binder; the list form gets only the condition
            ' text.
            .Listed.Except = Replace(Where, "WHERE", "")
            If .ShowDialog = DialogResult.OK Then
                If ComboX Is Nothing Then
                    Combo.Text = .EntryID
                Else
                    ComboX.EditValue = .EntryID
                End If
            End If
        End With
        frm.Dispose()
    End Sub
End Class

''' <summary>
''' Import/export mode version: rows from CL_spItemIEMode_Find keyed on IEModeID, with additions
''' through CL_frmItemIEMode.
''' </summary>
Public Class CL_cmbItemIEMode
    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX
    Public Property Where As String
    Private Property MenuID As String
    Private Property IsCreated As Boolean = False
    Public Overridable Sub DataLoad()
        Dim dt As New DataTable
        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemIEMode_Find"
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            dt = .ReturnDataTable
        End With
        ' When both controls are assigned, ComboX wins here as well, and Combo gets neither data
        ' nor handlers.
        If ComboX Is Nothing Then
            With Combo
                .ComboID = "IEModeID"
                .MenuID = "CLIE"
                .DataSource = dt
                MenuID = .MenuID
            End With
            If IsCreated = False Then
                IsCreated = True
                AddHandler Combo.DataRefresh, AddressOf DataLoad
                AddHandler Combo.DataAdd, AddressOf ShowAdd
                AddHandler Combo.DataFind, AddressOf ShowFind
                AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With ComboX
                .ComboID = "IEModeID"
                .MenuID = "CLIE"
                .DataSource = dt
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
        Select Case sender.Name
            Case "mnuData" : DataLoad()
            Case "mnuAdd" : ShowAdd()
            Case "mnuFind" : ShowFind()
        End Select
    End Sub
    Private Sub ShowAdd()
        Dim ma As New JS_MenuAllow
        With ma
            .MenuID = MenuID
            .UserID = JS_Common.JS_LoginID
            .BranchID = "%"
            .AllowLoad()
            ' As in the other binders, a failed rights check ends the method before any form is
            ' created.
            If .IsRun = False Then Exit Sub

            Dim frm As New CL_frmItemIEMode
            With frm
                .MenuAllow = ma
                If .ShowDialog = DialogResult.OK Then
                    If .IsHasNew Then DataLoad()
                    If ComboX Is Nothing Then
                        Combo.Text = .MenuAllow.EntryID
                    Else
                        ComboX.EditValue = .MenuAllow.EntryID
                    End If
                End If
            End With
            frm.Dispose()
        End With
    End Sub
    Private Sub ShowFind()
        Dim frm As New AP_frmPrintListed
        With frm
            .Listed.IsMultiSelect = False
            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID
            .Listed.Except = Replace(Where, "WHERE", "")
            ' Only an OK result changes the combo, so closing the list any other way keeps the
            ' previous selection.
            If .ShowDialog = DialogResult.OK Then
                If ComboX Is Nothing Then
                    Combo.Text = .EntryID
                Else
                    ComboX.EditValue = .EntryID
                End If
            End If
        End With
        frm.Dispose()
    End Sub
End Class

''' <summary>
''' Item version: rows from CL_spItemList_Find keyed on ItemID, edited through CL_frmItemList. Its
''' ShowAdd also hands the current selection to the form.
''' </summary>
Public Class CL_cmbItemList
    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX
    Public Property Where As String
    Private Property MenuID As String
    Private Property IsCreated As Boolean = False
    Public Overridable Sub DataLoad()
        Dim dt As New DataTable
        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemList_Find"
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            dt = .ReturnDataTable
        End With
        If ComboX Is Nothing Then
            With Combo
                .ComboID = "ItemID"
                .MenuID = "CLI"
                .DataSource = dt
                MenuID = .MenuID
            End With
            If IsCreated = False Then
                IsCreated = True
                AddHandler Combo.DataRefresh, AddressOf DataLoad
                AddHandler Combo.DataAdd, AddressOf ShowAdd
                AddHandler Combo.DataFind, AddressOf ShowFind
                AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With ComboX
                .ComboID = "ItemID"
                .MenuID = "CLI"
                .DataSource = dt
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
        Select Case sender.Name
            Case "mnuData" : DataLoad()
            Case "mnuAdd" : ShowAdd()
            Case "mnuFind" : ShowFind()
        End Select
    End Sub
    Private Sub ShowAdd()
        Dim ma As New JS_MenuAllow
        With ma
            .MenuID = MenuID
            .UserID = JS_Common.JS_LoginID
            .BranchID = "%"
            .AllowLoad()
            If .IsRun = False Then Exit Sub
            ' Seeds EntryID with the combo's current value so the form receives the selected item.
            ' If the user cancels, the combo keeps that value, because it is rewritten only on OK.
            If ComboX Is Nothing Then
                .EntryID = Combo.Text
            Else
                .EntryID = ComboX.EditValue
            End If

            Dim frm As New CL_frmItemList
            With frm
                .MenuAllow = ma
                If .ShowDialog = DialogResult.OK Then
                    ' After an edit that adds nothing new, IsHasNew is false and no reload runs,
                    ' but the returned EntryID is still written into the combo.
                    If .IsHasNew Then DataLoad()
                    If ComboX Is Nothing Then
                        Combo.Text = .MenuAllow.EntryID
                    Else
                        ComboX.EditValue = .MenuAllow.EntryID
                    End If
                End If
            End With
            frm.Dispose()
        End With
    End Sub
    Private Sub ShowFind()
        Dim frm As New AP_frmPrintListed
        With frm
            .Listed.IsMultiSelect = False
            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID
            ' The list form receives the caller's filter without its WHERE keyword, so the finder
            ' offers the same subset of items as the combo.
            .Listed.Except = Replace(Where, "WHERE", "")
            If .ShowDialog = DialogResult.OK Then
                If ComboX Is Nothing Then
                    Combo.Text = .EntryID
                Else
                    ComboX.EditValue = .EntryID
                End If
            End If
        End With
        frm.Dispose()
    End Sub
End Class
