' Four parallel classes each bind a combo control (JS_Combo or JS_ComboX) to a lookup list
' returned by a stored procedure, and give that control reload, search and add actions. The caller
' assigns Combo or ComboX, optionally sets Where, and then calls DataLoad. DataLoad queries
' through the shared JS_Common.JS_SVR object, fills the control, copies back its menu ID and, on
' the first call only, subscribes to the control's events. Those events lead back into DataLoad,
' ShowFind and ShowAdd, which open dialogs and write the chosen or new entry ID into the same
' control. ComboX is used whenever it is set; Combo is used only when ComboX is Nothing.
Imports Welvotro.AP
Imports Welvotro.Libs
Imports Welvotro.SVR

#Region "论坛"

'// HKcmbClass
Public Class HKcmbClass

    ''' <summary>
    ''' Every method tests ComboX first and falls back to Combo, so when ComboX is Nothing, Combo
    ''' must be assigned or the With Combo block throws a NullReferenceException.
    ''' </summary>
    Public Property Combo() As JS_Combo
    Public Property ComboX() As JS_ComboX

    Public Property Where() As String

    ''' <summary>
    ''' Assigned only inside DataLoad, so ShowFind and ShowAdd pass Nothing as the menu ID if they
    ''' run before DataLoad has loaded once.
    ''' </summary>
    Private Property MenuID() As String

    ''' <summary>
    ''' Blocks the AddHandler calls after the first DataLoad; without it each refresh would add
    ''' another subscription and every event would run its handler again per reload.
    ''' </summary>
    Private Property IsCreated() As Boolean

    Public Sub New()
        IsCreated = False
    End Sub

    ''' <summary>
    ''' Overridable, so a subclass can change the query or binding, but then it must still set
    ''' MenuID and attach the handlers itself.
    ''' </summary>
    Public Overridable Sub DataLoad()

        Dim _Data As New DataTable

        With JS_Common.JS_SVR
            ' JS_SVR is a single shared object, so parameters left by an earlier command are
            ' cleared before this one is built; execution happens only when ReturnDataTable is
            ' read, after the type, text and parameter are set.
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spClassList_Find"
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            _Data = .ReturnDataTable
        End With

        If ComboX Is Nothing Then
            With Combo
                .ComboID = "ClassID"
                .MenuID = "HKC"
                .DataSource = _Data
                ' The value is read back from the control after "HKC" is assigned, so MenuID holds
                ' whatever the control stores, which ShowFind and ShowAdd then use.
                MenuID = .MenuID
            End With
            ' Handlers are bound to whichever control exists on the first call; if Combo or ComboX
            ' is replaced later, IsCreated is already True and the new control gets no handlers.
            If Not IsCreated Then
                IsCreated = True
                ' A DataRefresh from the control runs the query again with the current Where, so
                ' changing Where and refreshing changes the list.
                AddHandler Combo.DataRefresh, AddressOf DataLoad
                AddHandler Combo.DataAdd, AddressOf ShowAdd
                AddHandler Combo.DataFind, AddressOf ShowFind
                AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With ComboX
                .ComboID = "ClassID"
                .MenuID = "HKC"
                .DataSource = _Data
                MenuID = .MenuID
            End With

            ' Same one-time subscription as the Combo branch, aimed at ComboX instead.
            If Not IsCreated Then
                IsCreated = True
                AddHandler ComboX.DataRefresh, AddressOf DataLoad
                AddHandler ComboX.DataAdd, AddressOf ShowAdd
                AddHandler ComboX.DataFind, AddressOf ShowFind
                AddHandler ComboX.MenuItemClick, AddressOf MenuItemClick
            End If
        End If
    End Sub

    ''' <summary>
    ''' sender is late-bound through Object to read Name, which compiles only with Option Strict
    ''' Off; names other than the three shown are ignored.
    ''' </summary>
    Private Sub MenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim _Name = sender.Name
        If _Name = "mnuData" Then
            DataLoad()
        ElseIf _Name = "mnuAdd" Then
            ShowAdd()
        ElseIf _Name = "mnuFind" Then
            ShowFind()
        End If
    End Sub

    ''' <summary>
    ''' Opens a single-select list keyed by MenuID for list, filter and menu, and copies the picked
    ''' EntryID into the active control only on OK; Using disposes the dialog on every path.
    ''' </summary>
    Private Sub ShowFind()
        Using frm As New AP_frmPrintList
        With frm
            .Listed.IsMultiSelect = False
            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID
            ' Example: a Where of "WHERE ClassID <> 5" becomes " ClassID <> 5"; Replace matches
            ' case-sensitively here, so "where" in lower case stays in the text.
            .Listed.Except = Replace(Where, "WHERE", "")
            If frm.ShowDialog = DialogResult.OK Then
                If ComboX Is Nothing Then
                    Combo.Text = .EntryID
                Else
                    ComboX.EditValue = .EntryID
                End If
            End If
        End With
        End Using
    End Sub

    ''' <summary>
    ''' Checks the current login's permission for MenuID before opening the entry form, and returns
    ''' without any message when IsRun is False.
    ''' </summary>
    Private Sub ShowAdd()
        Dim Allow As New JS_MenuAllow
        With Allow
            .MenuID = MenuID
            .UserID = JS_Common.JS_LoginID
            .BranchID = "%"
            .AllowLoad()
            If Not .IsRun Then
                Exit Sub
            End If
        End With
        Using frm As New HK_frmClass
        With frm
            ' The same Allow object goes into the form, and after OK the new ID is read back from
            ' .MenuAllow.EntryID.
            .MenuAllow = Allow
            If .ShowDialog = DialogResult.OK Then
                ' Reloading comes before the value is set, so a newly created entry is already in
                ' the DataSource when the control is pointed at it.
                If .IsHasNew Then
                    DataLoad()
                End If

                If ComboX Is Nothing Then
                    Combo.Text = .MenuAllow.EntryID
                Else
                    ComboX.EditValue = .MenuAllow.EntryID
                End If
            End If
        End With
        End Using

    End Sub

End Class

#End Region

#Region "楼层"

'// HKcmbIndex1
Public Class HKcmbIndex1

    ''' <summary>
    ''' Same pattern as HKcmbClass; only the procedure, ComboID, menu ID and entry form differ.
    ''' </summary>
    Public Property Combo() As JS_Combo
    Public Property ComboX() As JS_ComboX

    Public Property Where() As String

    Private Property MenuID() As String

    Private Property IsCreated() As Boolean

    Public Sub New()
        IsCreated = False
    End Sub

    ''' <summary>
    ''' Uses "HK_spIndex1_Find", ComboID "Index1ID" and menu ID "HKI1"; everything else matches
    ''' HKcmbClass.DataLoad.
    ''' </summary>
    Public Overridable Sub DataLoad()

        Dim _Data As New DataTable

        With JS_Common.JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spIndex1_Find"
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            _Data = .ReturnDataTable
        End With

        If ComboX Is Nothing Then
            With Combo
                .ComboID = "Index1ID"
                .MenuID = "HKI1"
                .DataSource = _Data
                MenuID = .MenuID
            End With
            ' Guards against duplicate subscriptions on repeated loads, just as in HKcmbClass.
            If Not IsCreated Then
                IsCreated = True
                AddHandler Combo.DataRefresh, AddressOf DataLoad
                AddHandler Combo.DataAdd, AddressOf ShowAdd
                AddHandler Combo.DataFind, AddressOf ShowFind
                AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With ComboX
                .ComboID = "Index1ID"
                .MenuID = "HKI1"
                .DataSource = _Data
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

    Private Sub MenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim _Name = sender.Name
        If _Name = "mnuData" Then
            DataLoad()
        ElseIf _Name = "mnuAdd" Then
            ShowAdd()
        ElseIf _Name = "mnuFind" Then
            ShowFind()
        End If
    End Sub

    Private Sub ShowFind()
        Using frm As New AP_frmPrintList
        With frm
            .Listed.IsMultiSelect = False
            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID
            ' Where loses its keyword the same way before being passed as Except.
            .Listed.Except = Replace(Where, "WHERE", "")
            If frm.ShowDialog = DialogResult.OK Then
                If ComboX Is Nothing Then
                    Combo.Text = .EntryID
                Else
                    ComboX.EditValue = .EntryID
                End If
            End If
        End With
        End Using
    End Sub

    ''' <summary>
    ''' Uses HK_frmIndex1 as the entry form; the permission check and the reload-then-select order
    ''' match HKcmbClass.ShowAdd.
    ''' </summary>
    Private Sub ShowAdd()
        Dim Allow As New JS_MenuAllow
        With Allow
            .MenuID = MenuID
            .UserID = JS_Common.JS_LoginID
            .BranchID = "%"
            .AllowLoad()
            If Not .IsRun Then
                Exit Sub
            End If
        End With
        Using frm As New HK_frmIndex1
        With frm
            .MenuAllow = Allow
            If .ShowDialog = DialogResult.OK Then
                ' The list is refreshed only when the form reports a new record, so an OK that
                ' adds nothing keeps the current DataSource.
                If .IsHasNew Then
                    DataLoad()
                End If

                If ComboX Is Nothing Then
                    Combo.Text = .MenuAllow.EntryID
                Else
                    ComboX.EditValue = .MenuAllow.EntryID
                End If
            End If
        End With
        End Using

    End Sub

End Class

#End Region

#Region "店铺"

'// HKcmbIndex2
Public Class HKcmbIndex2

    ''' <summary>
    ''' Third copy of the pattern, for the Index2 level.
    ''' </summary>
    Public Property Combo() As JS_Combo
    Public Property ComboX() As JS_ComboX

    Public Property Where() As String

    Private Property MenuID() As String

    Private Property IsCreated() As Boolean

    Public Sub New()
        IsCreated = False
    End Sub

    ''' <summary>
    ''' Queries "HK_spIndex2_Find" and binds it with ComboID "Index2ID" and menu ID "HKI2".
    ''' </summary>
    Public Overridable Sub DataLoad()

        Dim _Data As New DataTable

        With JS_Common.JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spIndex2_Find"
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            _Data = .ReturnDataTable
        End With

        If ComboX Is Nothing Then
            With Combo
                .ComboID = "Index2ID"
                .MenuID = "HKI2"
                .DataSource = _Data
                MenuID = .MenuID
            End With
            ' After the first load, later calls only replace the DataSource and MenuID.
            If Not IsCreated Then
                IsCreated = True
                AddHandler Combo.DataRefresh, AddressOf DataLoad
                AddHandler Combo.DataAdd, AddressOf ShowAdd
                AddHandler Combo.DataFind, AddressOf ShowFind
                AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With ComboX
                .ComboID = "Index2ID"
                .MenuID = "HKI2"
                .DataSource = _Data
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

    Private Sub MenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim _Name = sender.Name
        If _Name = "mnuData" Then
            DataLoad()
        ElseIf _Name = "mnuAdd" Then
            ShowAdd()
        ElseIf _Name = "mnuFind" Then
            ShowFind()
        End If
    End Sub

    ''' <summary>
    ''' The selection is written to Combo.Text or ComboX.EditValue, matching how DataLoad picked the
    ''' control.
    ''' </summary>
    Private Sub ShowFind()
        Using frm As New AP_frmPrintList
        With frm
            .Listed.IsMultiSelect = False
            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID
            .Listed.Except = Replace(Where, "WHERE", "")
            If frm.ShowDialog = DialogResult.OK Then
                If ComboX Is Nothing Then
                    Combo.Text = .EntryID
                Else
                    ComboX.EditValue = .EntryID
                End If
            End If
        End With
        End Using
    End Sub

    ''' <summary>
    ''' Opens HK_frmIndex2 once the "HKI2" permission check passes; MenuID is Nothing if DataLoad
    ''' has not run yet.
    ''' </summary>
    Private Sub ShowAdd()
        Dim Allow As New JS_MenuAllow
        With Allow
            .MenuID = MenuID
            .UserID = JS_Common.JS_LoginID
            .BranchID = "%"
            .AllowLoad()
            If Not .IsRun Then
                Exit Sub
            End If
        End With
        Using frm As New HK_frmIndex2
        With frm
            .MenuAllow = Allow
            If .ShowDialog = DialogResult.OK Then
                If .IsHasNew Then
                    DataLoad()
                End If

                If ComboX Is Nothing Then
                    Combo.Text = .MenuAllow.EntryID
                Else
                    ComboX.EditValue = .MenuAllow.EntryID
                End If
            End If
        End With
        End Using

    End Sub

End Class

#End Region

#Region "房间"

'// HKcmbIndex3
Public Class HKcmbIndex3

    ''' <summary>
    ''' Fourth copy of the pattern, for the Index3 level.
    ''' </summary>
    Public Property Combo() As JS_Combo
    Public Property ComboX() As JS_ComboX

    Public Property Where() As String

    Private Property MenuID() As String

    Private Property IsCreated() As Boolean

    Public Sub New()
        IsCreated = False
    End Sub

    ''' <summary>
    ''' Queries "HK_spIndex3_Find" and binds it with ComboID "Index3ID" and menu ID "HKI3".
    ''' </summary>
    Public Overridable Sub DataLoad()

        Dim _Data As New DataTable

        With JS_Common.JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spIndex3_Find"
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            _Data = .ReturnDataTable
        End With

        If ComboX Is Nothing Then
            With Combo
                .ComboID = "Index3ID"
                .MenuID = "HKI3"
                .DataSource = _Data
                MenuID = .MenuID
            End With
            ' One-time subscription: the same guard as in the other three classes.
            If Not IsCreated Then
                IsCreated = True
                AddHandler Combo.DataRefresh, AddressOf DataLoad
                AddHandler Combo.DataAdd, AddressOf ShowAdd
                AddHandler Combo.DataFind, AddressOf ShowFind
                AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With ComboX
                .ComboID = "Index3ID"
                .MenuID = "HKI3"
                .DataSource = _Data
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

    ''' <summary>
    ''' Menu items map to reload, add and search exactly as in the other classes.
    ''' </summary>
    Private Sub MenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim _Name = sender.Name
        If _Name = "mnuData" Then
            DataLoad()
        ElseIf _Name = "mnuAdd" Then
            ShowAdd()
        ElseIf _Name = "mnuFind" Then
            ShowFind()
        End If
    End Sub

    ''' <summary>
    ''' If the search dialog is cancelled, the control's current value is left as it was.
    ''' </summary>
    Private Sub ShowFind()
        Using frm As New AP_frmPrintList
        With frm
            .Listed.IsMultiSelect = False
            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID
            .Listed.Except = Replace(Where, "WHERE", "")
            If frm.ShowDialog = DialogResult.OK Then
                If ComboX Is Nothing Then
                    Combo.Text = .EntryID
                Else
                    ComboX.EditValue = .EntryID
                End If
            End If
        End With
        End Using
    End Sub

    ''' <summary>
    ''' Uses HK_frmIndex3; the control is updated only after OK, and it is reloaded first when
    ''' IsHasNew is True.
    ''' </summary>
    Private Sub ShowAdd()
        Dim Allow As New JS_MenuAllow
        With Allow
            .MenuID = MenuID
            .UserID = JS_Common.JS_LoginID
            .BranchID = "%"
            .AllowLoad()
            If Not .IsRun Then
                Exit Sub
            End If
        End With
        Using frm As New HK_frmIndex3
        With frm
            .MenuAllow = Allow
            If .ShowDialog = DialogResult.OK Then
                If .IsHasNew Then
                    DataLoad()
                End If

                If ComboX Is Nothing Then
                    Combo.Text = .MenuAllow.EntryID
                Else
                    ComboX.EditValue = .MenuAllow.EntryID
                End If
            End If
        End With
        End Using

    End Sub

End Class

#End Region
