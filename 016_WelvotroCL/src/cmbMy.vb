' Wraps a combo control so it lists records from a find procedure and can refresh, search for and,
' for signals, add an entry. Each class works with either a JS_Combo or a JS_ComboX, and uses
' ComboX whenever it is set. DataLoad must run first: it fills the list, copies the combo's menu
' ID into the private MenuID used by the search and add dialogs, and attaches the combo's events
' once. The Where filter narrows the list and is also passed to the search dialog with its WHERE
' keyword removed. Option Compare Text makes the menu-name matching and that removal ignore case.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.FR
Imports Welvotro.AD
Imports Welvotro.SVR
Imports Welvotro.AP
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
''' <summary>
''' Serves signal records from CL_spSignal_Find under menu ID CLG. Unlike the machine and spot
''' classes below, it also lets the user add a new signal.
''' </summary>
Public Class CL_cmbSignal
    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX
    Public Property Where As String
    Private Property MenuID As String

    ''' <summary>
    ''' Guards the AddHandler calls so a later DataLoad, including one raised by the combo's own
    ''' DataRefresh, does not attach the handlers again and run each action twice per event.
    ''' </summary>
    Private Property IsCreated As Boolean
    Public Sub New()
        IsCreated = False
    End Sub
    Public Overridable Sub DataLoad()
        '1-ประกาศ
        Dim dat As New DataTable
        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spSignal_Find"
            ' Where goes through JS_IsNull with an empty string given as the fallback.
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))

            dat = .ReturnDataTable
        End With
        '2-กำหนดค่า
        If ComboX Is Nothing Then
            With Combo
                .ComboID = "SignalID"
                .MenuID = "CLG"
                .DataSource = dat
                ' MenuID is set here and nowhere else, so ShowAdd and ShowFind depend on DataLoad
                ' having run.
                MenuID = .MenuID
            End With
            If Not IsCreated Then
                IsCreated = True
                AddHandler Combo.DataRefresh, AddressOf DataLoad
                AddHandler Combo.DataAdd, AddressOf ShowAdd
                AddHandler Combo.DataFind, AddressOf ShowFind
                AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With ComboX
                .ComboID = "SignalID"
                .MenuID = "CLG"
                .DataSource = dat
                MenuID = .MenuID
            End With
            If Not IsCreated Then
                IsCreated = True
                AddHandler ComboX.DataRefresh, AddressOf DataLoad
                AddHandler ComboX.DataAdd, AddressOf ShowAdd
                AddHandler ComboX.DataFind, AddressOf ShowFind
                AddHandler ComboX.MenuItemClick, AddressOf MenuItemClick
            End If
        End If
    End Sub

    Private Sub MenuItemClick(sender As Object, e As EventArgs)
        ' Dispatches on the menu item's Name, compared without regard to case under Option Compare
        ' Text, and any other name does nothing.
        Select Case sender.Name
            Case "mnuData" : DataLoad()
            Case "mnuAdd" : ShowAdd()
            Case "mnuFind" : ShowFind()
        End Select
    End Sub
    Private Sub ShowAdd()
        Dim MenuAllow As New JS_MenuAllow
        With MenuAllow
            .MenuID = MenuID
            .UserID = JS_LoginID
            ' Permissions are loaded for the current user and MenuID with % as the branch, and the
            ' add form opens only when IsRun is set.
            .BranchID = "%"
            .AllowLoad()
            If Not .IsRun Then Exit Sub
        End With

        Dim frm As New CL_frmSignal
        With frm
            .MenuAllow = MenuAllow
            If .ShowDialog = DialogResult.OK Then
                ' The list is reloaded before the new EntryID is selected, so a newly added entry
                ' is already in the list when it is chosen.
                If .IsHasNew Then DataLoad()
                If ComboX Is Nothing Then
                    Combo.Text = .MenuAllow.EntryID
                Else
                    ComboX.EditValue = .MenuAllow.EntryID
                End If
            End If
        End With
    End Sub
    Private Sub ShowFind()
        ' Opens a single-choice search list keyed by MenuID and, on OK, selects the chosen EntryID
        ' in the combo.
        Dim frm As New AP_frmPrintListed
        With frm
            .Listed.IsMultiSelect = False
            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID
            ' Except gets the filter without its WHERE keyword, e.g. " WHERE (x=1)" becomes "
            ' (x=1)".
            .Listed.Except = Replace(Where, "WHERE", "")
            If .ShowDialog = DialogResult.OK Then
                If ComboX Is Nothing Then
                    Combo.Text = .EntryID
                Else
                    ComboX.EditValue = .EntryID
                End If
            End If
        End With
        ' The search form is disposed whether or not a choice was made.
        frm.Dispose()
    End Sub
End Class
''' <summary>
''' Follows the same pattern as CL_cmbSignal for machines, using EM_spMachine_Find and menu ID EEL.
''' It has no add action, and only refresh, find and the mnuData and mnuFind items are wired.
''' </summary>
Public Class EM_cmbMachine
    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX
    Public Property Where As String
    Private Property MenuID As String

    Private Property IsCreated As Boolean
    Public Sub New()
        IsCreated = False
    End Sub
    Public Overridable Sub DataLoad()
        '1-ประกาศ
        Dim dat As New DataTable
        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spMachine_Find"
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))

            dat = .ReturnDataTable
        End With
        '2-กำหนดค่า
        If ComboX Is Nothing Then
            With Combo
                .ComboID = "MachineID"
                .MenuID = "EEL"
                .DataSource = dat
                MenuID = .MenuID
            End With
            ' Handlers are attached once, for the same reason as in CL_cmbSignal.
            If Not IsCreated Then
                IsCreated = True
                AddHandler Combo.DataRefresh, AddressOf DataLoad
                AddHandler Combo.DataFind, AddressOf ShowFind
                AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With ComboX
                .ComboID = "MachineID"
                .MenuID = "EEL"
                .DataSource = dat
                MenuID = .MenuID
            End With
            If Not IsCreated Then
                IsCreated = True
                AddHandler ComboX.DataRefresh, AddressOf DataLoad
                AddHandler ComboX.DataFind, AddressOf ShowFind
                AddHandler ComboX.MenuItemClick, AddressOf MenuItemClick
            End If
        End If
    End Sub

    Private Sub MenuItemClick(sender As Object, e As EventArgs)
        ' An mnuAdd item is not matched here, so it does nothing.
        Select Case sender.Name
            Case "mnuData" : DataLoad()
            Case "mnuFind" : ShowFind()
        End Select
    End Sub

    Private Sub ShowFind()
        Dim frm As New AP_frmPrintListed
        With frm
            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID
            .Listed.Except = Replace(Where, "WHERE", "")
            .Listed.IsMultiSelect = False
            ' Only an OK result changes the combo, whose text or edit value becomes the chosen
            ' EntryID.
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
''' Follows the same pattern as EM_cmbMachine for spots, using EM_spSpot_Find and menu ID ESL, again
''' with refresh and find only.
''' </summary>
Public Class EM_cmbSpot
    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX
    Public Property Where As String
    Private Property MenuID As String

    Private Property IsCreated As Boolean
    Public Sub New()
        IsCreated = False
    End Sub
    Public Overridable Sub DataLoad()
        '1-ประกาศ
        Dim dat As New DataTable
        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spSpot_Find"
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))

            dat = .ReturnDataTable
        End With
        '2-กำหนดค่า
        If ComboX Is Nothing Then
            With Combo
                .ComboID = "SpotID"
                .MenuID = "ESL"
                .DataSource = dat
                MenuID = .MenuID
            End With
            If Not IsCreated Then
                IsCreated = True
                AddHandler Combo.DataRefresh, AddressOf DataLoad
                AddHandler Combo.DataFind, AddressOf ShowFind
                AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With ComboX
                .ComboID = "SpotID"
                .MenuID = "ESL"
                .DataSource = dat
                MenuID = .MenuID
            End With
            If Not IsCreated Then
                IsCreated = True
                AddHandler ComboX.DataRefresh, AddressOf DataLoad
                AddHandler ComboX.DataFind, AddressOf ShowFind
                AddHandler ComboX.MenuItemClick, AddressOf MenuItemClick
            End If
        End If
    End Sub

    Private Sub MenuItemClick(sender As Object, e As EventArgs)
        Select Case sender.Name
            Case "mnuData" : DataLoad()
            Case "mnuFind" : ShowFind()
        End Select
    End Sub

    Private Sub ShowFind()
        Dim frm As New AP_frmPrintListed
        With frm
            .Listed.IsMultiSelect = False
            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID
            .Listed.Except = Replace(Where, "WHERE", "")
            ' Cancelling leaves the combo's current value unchanged.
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
