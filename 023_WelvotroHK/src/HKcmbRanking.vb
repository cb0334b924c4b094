' Binds a JS_Combo or JS_ComboX to the ranking rows returned by HK_spRanking_Find, with the same
' flow as the index lookup: DataLoad fetches and binds, and its first call subscribes the
' control's events to the local handlers. The find handler shows a single-select list keyed by the
' menu ID, and the add handler checks the user's menu permission before opening an entry form.
' Either path writes the resulting ID into the active control.
Imports Welvotro.Libs

Public Class HKcmbRanking

    Public Property Combo As JS_Combo

    Public Property ComboX As JS_ComboX

    ''' <summary>
    ''' Sent as the procedure's filter and reused, without its "WHERE" keyword, as the exclusion for
    ''' the find list.
    ''' </summary>
    Public Property Where As String
    Private Property MenuID As String

    ''' <summary>
    ''' Per-instance flag that makes event wiring happen once however often DataLoad runs.
    ''' </summary>
    Private Property IsCreated As Boolean = False

    ''' <summary>
    ''' Every call queries the database again, so a refresh always rebinds the current rows rather
    ''' than a cached table.
    ''' </summary>
    Public Overridable Sub DataLoad()
        Dim dt As New DataTable
        With JS_Common.JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spRanking_Find"
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            dt = .ReturnDataTable
        End With

        If ComboX Is Nothing Then
            With Combo
                .ComboID = "RankID"
                .MenuID = "HK39"
                .DataSource = dt
                MenuID = .MenuID
            End With

            ' Without this guard, the repeated AddHandler calls would stack duplicate delegates,
            ' because DataLoad is re-entered through DataRefresh.
            If Not IsCreated Then
                IsCreated = True
                AddHandler Combo.DataRefresh, AddressOf DataLoad
                AddHandler Combo.DataAdd, AddressOf ShowAdd
                AddHandler Combo.DataFind, AddressOf ShowFind
                AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With ComboX
                .ComboID = "RankID"
                .MenuID = "HK39"
                .DataSource = dt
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

    Private Sub MenuItemClick(ByVal sender As Object, ByVal e As EventArgs)
        ' The menu items reuse the same three actions as the control's own events, dispatched by
        ' the sender's name.
        Select Case sender.Name
            Case "mnuData" : DataLoad()
            Case "mnuAdd" : ShowAdd()
            Case "mnuFind" : ShowFind()
        End Select
    End Sub

    Private Sub ShowFind()
        Using f As New AP.AP_frmPrintList
        With f
            .Listed.IsMultiSelect = False
            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID
            ' For example, "WHERE Level > 2" is passed to the list as " Level > 2".
            .Listed.Except = Replace(Where, "WHERE", "")

            If .ShowDialog = DialogResult.OK Then
                ' A JS_Combo takes the selection through Text, and a JS_ComboX takes it through
                ' EditValue.
                If ComboX Is Nothing Then Combo.Text = .EntryID Else ComboX.EditValue = .EntryID
            End If
        End With
        End Using
    End Sub

    Private Sub ShowAdd()
        Dim MenuAllow As New JS_MenuAllow
        With MenuAllow
            .MenuID = MenuID
            .UserID = JS_Common.JS_LoginID
            .BranchID = "%"
            .AllowLoad()
            ' The form opens only when the permission load sets IsRun.
            If Not .IsRun Then Exit Sub
            Using f As New HK_frmIndex4
            With f
                .MenuAllow = MenuAllow
                If .ShowDialog = DialogResult.OK Then
                    ' Reloading first puts a newly added ranking into the data source before its
                    ' ID is selected.
                    If .IsHasNew Then DataLoad()
                    If ComboX Is Nothing Then Combo.Text = .MenuAllow.EntryID Else ComboX.EditValue = .MenuAllow.EntryID
                End If
            End With
            End Using
        End With
    End Sub

End Class
