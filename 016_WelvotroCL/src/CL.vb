' Each of the four classes here binds one lookup list (zones, VAT rates, trucks, stores) to a
' combo and lets the combo's own refresh, add and find actions act on that list. A caller sets
' either Combo or ComboX and, if needed, Where, then fills the list with DataLoad, DataGet or
' DataSet. Each fill runs a stored procedure on the shared JS_SVR object, binds the rows and, on
' the first fill only, attaches the combo's events. The add action opens the list's entry form
' only after a JS_MenuAllow rights check, and on OK it puts the chosen or new entry's ID into the
' combo. The VAT and store classes also fill a shared table once, in their constructors, for
' callers to filter.
Option Compare Text
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraBars.Navigation
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraRichEdit
Imports System
Imports Welvotro
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Funs
''' <summary>
''' The handlers are wired by whichever load runs first, so a caller must set Combo or ComboX before
''' calling DataLoad.
''' </summary>
Public Class CL_cmbZoneList
    Property Combo As JS_Combo
    Property ComboX As JS_ComboX
    Property Where As String
    Private Property MenuID As String
    ''' <summary>
    ''' This guard keeps the four event handlers from being attached more than once. DataLoad runs
    ''' again on every refresh, and without the guard each refresh would add another set, so a
    ''' single menu click would reload or open the dialog several times.
    ''' </summary>
    Private Property IsCreated As Boolean = False
    Overridable Sub DataLoad()
        Dim tblData As New DataTable
        With JS_SVR
            ' The parameter list is cleared first because JS_SVR is shared, and parameters left
            ' over from an earlier command would otherwise be sent again.
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spZoneList_Find"
            ' A Where that is Nothing goes through JS_IsNull with an empty-string default before
            ' it is sent as @Where.
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            tblData = .ReturnDataTable

        End With
        ' ComboX wins when both are set; Combo is used only when ComboX is Nothing.
        If ComboX Is Nothing Then
            With Combo
                .ComboID = "ZoneID"
                .MenuID = "CLZ"
                .DataSource = tblData
                ' The menu ID is copied here because ShowFind and ShowAdd read it, so in this
                ' class they depend on DataLoad having run at least once.
                MenuID = .MenuID

                If Not IsCreated Then
                    IsCreated = True
                    ' A refresh from the combo calls DataLoad again, which rebinds fresh rows; the
                    ' IsCreated guard stops it from rewiring.
                    AddHandler Combo.DataRefresh, AddressOf DataLoad
                    AddHandler Combo.DataAdd, AddressOf ShowAdd
                    AddHandler Combo.DataFind, AddressOf ShowFind
                    AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
                End If
            End With
        Else
            With ComboX
                .ComboID = "ZoneID"
                .MenuID = "CLZ"
                .DataSource = tblData
                MenuID = .MenuID
                If Not IsCreated Then
                    IsCreated = True
                    AddHandler ComboX.DataRefresh, AddressOf DataLoad
                    AddHandler ComboX.DataAdd, AddressOf ShowAdd
                    AddHandler ComboX.DataFind, AddressOf ShowFind
                    AddHandler ComboX.MenuItemClick, AddressOf MenuItemClick
                End If
            End With
        End If

    End Sub
    Private Sub MenuItemClick(ByVal sender As Object, ByVal e As EventArgs)
        ' sender is typed Object, so .Name is resolved at run time. Under Option Compare Text the
        ' match ignores case, and any other item name does nothing.
        Select Case sender.Name
            Case "mnuData" : DataLoad()
            Case "mnuAdd" : ShowAdd()
            Case "mnuFind" : ShowFind()
        End Select
    End Sub
    Private Sub ShowFind()
        ' The search dialog is limited to the same rows as the combo by passing Where without its
        ' keyword.
        With New AP.AP_frmPrintListed
            With .Listed
                .IsMultiSelect = False
                .ListID = MenuID
                .FilterID = MenuID
                .MenuID = MenuID
                ' For a Where of " WHERE (IsLocked=0)", Except receives "  (IsLocked=0)", with
                ' only the filter condition left.
                .Except = Replace(Where, "WHERE", "")
            End With

            If .ShowDialog = DialogResult.OK Then
                If ComboX Is Nothing Then
                    Combo.Text = .EntryID
                Else
                    ComboX.EditValue = .EntryID
                End If
            End If
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
            ' explicitly.
            .Dispose()
        End With
    End Sub
    Private Sub ShowAdd()
        ' The rights are checked for the current login across all branches ("%"); if IsRun is
        ' false the method returns before any form opens.
        Dim menAdd As New JS_MenuAllow
        With menAdd
            .MenuID = MenuID
            .UserID = JS_LoginID
            .BranchID = "%"
            .AllowLoad()

            If Not .IsRun Then Exit Sub
        End With
        With New CL_frmZoneList
            .MenuAllow = menAdd
            If .ShowDialog() = DialogResult.OK Then
                ' The list is reloaded only when the form reports a new entry, so that the new ID
                ' exists in the data source before it is selected below.
                If .IsHasNew Then DataLoad()
                If ComboX Is Nothing Then
                    Combo.Text = .MenuAllow.EntryID
                Else
                    ComboX.EditValue = .MenuAllow.EntryID
                End If

            End If
            .Dispose()
        End With
        menAdd = Nothing
    End Sub
End Class
''' <summary>
''' Unlike the zone class, binding is split out into DataSet so that a caller can bind a table it
''' already holds.
''' </summary>
Public Class CL_cmbVatList
    Property Combo As JS_Combo
    Property ComboX As JS_ComboX
    Property Where As String
    Private Property MenuID As String
    Private Property IsCreated As Boolean = False
    ''' <summary>Fills the shared JS_dtVat that callers filter right after New.</summary>
    Public Sub New()
        ' JS_dtVat is filled only while it is Nothing, so the query runs once for all instances,
        ' always with the fixed unlocked-only filter and not with this instance's Where.
        If JS_dtVat Is Nothing Then
            With JS_SVR
                .SqlParaClear()
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "CL_spVatList_Find"
                .SqlParaAdd("@Where", " WHERE (IsLocked=0)")
                JS_dtVat = .ReturnDataTable
            End With
        End If
    End Sub
    Overridable Sub DataLoad()
        Dim tblData As New DataTable
        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spVatList_Find"
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            tblData = .ReturnDataTable

        End With
        ' Binding and one-time handler wiring are shared with DataSet, so both entry points leave
        ' the combo in the same state.
        DataSet(tblData)
    End Sub

    ''' <summary>Binds a table the caller already holds (e.g. a filtered copy of the shared list); refresh reloads through the procedure.</summary>
    Public Sub DataSet(tblData As DataTable)
        If ComboX Is Nothing Then
            With Combo
                .ComboID = "VatID"
                .MenuID = "CLV"
                .DataSource = tblData
                MenuID = .MenuID

                If Not IsCreated Then
                    IsCreated = True
                    ' Refresh is wired to DataLoad, not DataSet, so a refresh replaces a
                    ' caller-supplied table with the procedure's rows filtered by Where.
                    AddHandler Combo.DataRefresh, AddressOf DataLoad
                    AddHandler Combo.DataAdd, AddressOf ShowAdd
                    AddHandler Combo.DataFind, AddressOf ShowFind
                    AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
                End If
            End With
        Else
            With ComboX
                .ComboID = "VatID"
                .MenuID = "CLV"
                .DataSource = tblData
                MenuID = .MenuID
                If Not IsCreated Then
                    IsCreated = True
                    AddHandler ComboX.DataRefresh, AddressOf DataLoad
                    AddHandler ComboX.DataAdd, AddressOf ShowAdd
                    AddHandler ComboX.DataFind, AddressOf ShowFind
                    AddHandler ComboX.MenuItemClick, AddressOf MenuItemClick
                End If
            End With
        End If

    End Sub
    Private Sub MenuItemClick(ByVal sender As Object, ByVal e As EventArgs)
        Select Case sender.Name
            Case "mnuData" : DataLoad()
            Case "mnuAdd" : ShowAdd()
            Case "mnuFind" : ShowFind()
        End Select
    End Sub
    Private Sub ShowFind()
        With New AP.AP_frmPrintListed
            With .Listed
                .IsMultiSelect = False
                .ListID = MenuID
                .FilterID = MenuID
                .MenuID = MenuID
                ' When Where is empty the dialog gets no extra condition beyond the list's own
                ' filter ID.
                .Except = Replace(Where, "WHERE", "")
            End With

            If .ShowDialog = DialogResult.OK Then
                If ComboX Is Nothing Then
                    Combo.Text = .EntryID
                Else
                    ComboX.EditValue = .EntryID
                End If
            End If
            .Dispose()
        End With
    End Sub
    Private Sub ShowAdd()
        Dim menAdd As New JS_MenuAllow
        With menAdd
            .MenuID = MenuID
            .UserID = JS_LoginID
            .BranchID = "%"
            .AllowLoad()

            ' Leaving here skips the form entirely; the combo keeps its current value.
            If Not .IsRun Then Exit Sub
        End With
        With New CL_frmVatList
            .MenuAllow = menAdd
            If .ShowDialog() = DialogResult.OK Then
                ' DataLoad reruns the procedure with the current Where, so a new entry that fails
                ' that filter will not appear in the list.
                If .IsHasNew Then DataLoad()
                If ComboX Is Nothing Then
                    Combo.Text = .MenuAllow.EntryID
                Else
                    ComboX.EditValue = .MenuAllow.EntryID
                End If

            End If
            .Dispose()
        End With
        menAdd = Nothing
    End Sub
End Class
''' <summary>
''' It follows the same pattern as the zone class: DataLoad both queries and binds, with no separate
''' binding entry point.
''' </summary>
Public Class CL_cmbTruckList
    Property Combo As JS_Combo
    Property ComboX As JS_ComboX

    Property Where As String
    Private Property MenuID As String
    Private Property IsCreated As Boolean = False
    Overridable Sub DataLoad()
        Dim tblData As New DataTable
        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spTruckList_Find"
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            tblData = .ReturnDataTable

        End With
        If ComboX Is Nothing Then

            With Combo
                .ComboID = "TruckID"
                .MenuID = "CLT"
                .DataSource = tblData
                ' This assignment makes the truck menu ID available to the find and add actions,
                ' which are unusable until the first load has run.
                MenuID = .MenuID
                If Not IsCreated Then
                    IsCreated = True
                    AddHandler Combo.DataRefresh, AddressOf DataLoad
                    AddHandler Combo.DataAdd, AddressOf ShowAdd
                    AddHandler Combo.DataFind, AddressOf ShowFind
                    AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
                End If
            End With
        Else
            With ComboX
                .ComboID = "TruckID"
                .MenuID = "CLT"
                .DataSource = tblData
                MenuID = .MenuID
                If Not IsCreated Then
                    IsCreated = True
                    AddHandler ComboX.DataRefresh, AddressOf DataLoad
                    AddHandler ComboX.DataAdd, AddressOf ShowAdd
                    AddHandler ComboX.DataFind, AddressOf ShowFind
                    AddHandler ComboX.MenuItemClick, AddressOf MenuItemClick
                End If
            End With
        End If

    End Sub
    Private Sub MenuItemClick(ByVal sender As Object, ByVal e As EventArgs)
        Select Case sender.Name
            Case "mnuData" : DataLoad()
            Case "mnuAdd" : ShowAdd()
            Case "mnuFind" : ShowFind()
        End Select
    End Sub
    Private Sub ShowFind()
        With New AP.AP_frmPrintListed
            With .Listed
                .IsMultiSelect = False
                .ListID = MenuID
                .FilterID = MenuID
                .MenuID = MenuID
                ' The same Where both filters the combo's rows and, with its keyword removed,
                ' restricts the search dialog.
                .Except = Replace(Where, "WHERE", "")
            End With

            If .ShowDialog = DialogResult.OK Then
                If ComboX Is Nothing Then
                    Combo.Text = .EntryID
                Else
                    ComboX.EditValue = .EntryID
                End If
            End If
            .Dispose()
        End With
    End Sub
    Private Sub ShowAdd()
        Dim menAdd As New JS_MenuAllow
        With menAdd
            .MenuID = MenuID
            .UserID = JS_LoginID
            .BranchID = "%"
            .AllowLoad()

            If Not .IsRun Then Exit Sub
        End With
        With New CL_frmTruckList
            .MenuAllow = menAdd
            If .ShowDialog() = DialogResult.OK Then
                ' After a new truck is saved, the reload must come before the ID is assigned, so
                ' that the combo has a matching row.
                If .IsHasNew Then DataLoad()
                If ComboX Is Nothing Then
                    Combo.Text = .MenuAllow.EntryID
                Else
                    ComboX.EditValue = .MenuAllow.EntryID
                End If

            End If
            .Dispose()
        End With
        menAdd = Nothing
    End Sub
End Class
''' <summary>
''' The store list adds a per-user rights filter, controlled by IsAllow, on top of Where.
''' </summary>
Public Class CL_cmbStoreList
    Property Combo As JS_Combo
    Property ComboX As JS_ComboX

    Property IsAllow As Boolean = True
    Property Where As String
    ''' <summary>
    ''' Unlike the other classes, the menu ID is set at declaration and DataSet never assigns it, so
    ''' find and add work even before the first DataGet.
    ''' </summary>
    Private Property MenuID As String = "CLS"
    Private Property IsCreated As Boolean = False
    ''' <summary>Fills the shared JS_dtStore (every store, rights not applied) that callers filter right after New.</summary>
    Public Sub New()
        ' JS_dtStore is filled once, for the current login, with @IsAllow False and an empty
        ' Where; later instances reuse it even if another user has since logged in.
        If JS_dtStore Is Nothing Then
            With JS_SVR
                .SqlParaClear()
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "CL_spStoreList_Get"
                .SqlParaAdd("@UserID", JS_LoginID)
                .SqlParaAdd("@IsAllow", False)
                .SqlParaAdd("@Where", "")
                JS_dtStore = .ReturnDataTable
            End With
        End If
    End Sub
    Overridable Sub DataGet()
        Dim tblData As New DataTable
        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spStoreList_Get"
            .SqlParaAdd("@UserID", JS_LoginID)
            ' This instance's IsAllow and Where are applied here, so a refresh can return fewer
            ' rows than the shared table.
            .SqlParaAdd("@IsAllow", IsAllow)
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            tblData = .ReturnDataTable
        End With
        DataSet(tblData)
    End Sub

    ''' <summary>Binds a table the caller already holds (e.g. a filtered copy of the shared list); refresh reloads through the procedure.</summary>
    Public Sub DataSet(tblData As DataTable)
        If ComboX Is Nothing Then

            With Combo
                .ComboID = "StoreID"
                .MenuID = "CLS"
                .DataSource = tblData
            End With
            ' Unlike the other classes, the guard sits outside the With block, but the effect is
            ' the same: handlers are attached once, to the combo bound first.
            If Not IsCreated Then
                IsCreated = True
                ' Refresh and the mnuData item both call DataGet, which rebinds the rows through
                ' DataSet.
                AddHandler Combo.DataRefresh, AddressOf DataGet
                AddHandler Combo.DataAdd, AddressOf ShowAdd
                AddHandler Combo.DataFind, AddressOf ShowFind
                AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
            End If

        Else
            With ComboX
                .ComboID = "StoreID"
                .MenuID = "CLS"
                .DataSource = tblData
            End With
            If Not IsCreated Then
                IsCreated = True
                AddHandler ComboX.DataRefresh, AddressOf DataGet
                AddHandler ComboX.DataAdd, AddressOf ShowAdd
                AddHandler ComboX.DataFind, AddressOf ShowFind
                AddHandler ComboX.MenuItemClick, AddressOf MenuItemClick
            End If
        End If


    End Sub
    Private Sub MenuItemClick(ByVal sender As Object, ByVal e As EventArgs)
        Select Case sender.Name
            Case "mnuData" : DataGet()
            Case "mnuAdd" : ShowAdd()
            Case "mnuFind" : ShowFind()
        End Select
    End Sub
    Private Sub ShowFind()
        With New AP.AP_frmPrintListed
            With .Listed
                .IsMultiSelect = False
                .ListID = MenuID
                .FilterID = MenuID
                .MenuID = MenuID
                ' Store IDs picked in the dialog obey the same Where as the combo, but not
                ' IsAllow, because only the filter text is passed.
                .Except = Replace(Where, "WHERE", "")
            End With

            If .ShowDialog = DialogResult.OK Then
                If ComboX Is Nothing Then
                    Combo.Text = .EntryID
                Else
                    ComboX.EditValue = .EntryID
                End If
            End If
            .Dispose()
        End With
    End Sub
    Private Sub ShowAdd()
        Dim menAdd As New JS_MenuAllow
        With menAdd
            .MenuID = MenuID
            .UserID = JS_LoginID
            .BranchID = "%"
            ' The add rights are looked up for the fixed store menu ID, independent of IsAllow.
            .AllowLoad()

            If Not .IsRun Then Exit Sub
        End With
        With New CL_frmStoreList
            .MenuAllow = menAdd
            If .ShowDialog() = DialogResult.OK Then
                ' The reload uses DataGet with the current IsAllow and Where, replacing any table
                ' that was bound earlier through DataSet.
                If .IsHasNew Then DataGet()
                If ComboX Is Nothing Then
                    Combo.Text = .MenuAllow.EntryID
                Else
                    ComboX.EditValue = .MenuAllow.EntryID
                End If

            End If
            ' The form is disposed whether or not the user confirmed, and menAdd is then released.
            .Dispose()
        End With
        menAdd = Nothing
    End Sub

End Class
