' Binds the cash account list to Combo or ComboX, using ComboX whenever it is set. The list comes
' from CL_spCashList_Get, filtered by the login, IsAllow and the Where text. The combo's refresh,
' add and find events, and its menu items, all come back to DataGet, ShowAdd and ShowFind. ShowAdd
' opens the account form only when the menu permission allows it. ShowAdd and ShowFind both write
' the chosen EntryID back into the active combo.
Option Compare Text

Public Class CL_cmbCashList
    Property Combo As Libs.JS_Combo
    Property ComboX As Libs.JS_ComboX
    Property IsAllow As Boolean = True
    ''' <summary>
    ''' Where is passed unchanged to the procedure, and ShowFind also reuses it as the list's
    ''' exclusion filter.
    ''' </summary>
    Property Where As String
    Property TransID As String = ""
    Private Property MenuID As String = "CLA"
    Private Property IsCreated As Boolean = False
    Overridable Sub DataGet()
        Dim dt As New DataTable

        With Libs.JS_Common.JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spCashList_Get"

            .SqlParaAdd("@UserID", Libs.JS_Common.JS_LoginID)
            .SqlParaAdd("@IsAllow", IsAllow)
            .SqlParaAdd("@Where", Where)

            dt = .ReturnDataTable
        End With

        If ComboX Is Nothing Then
            With dt
                Combo.ComboID = "AccountID"
                Combo.MenuID = MenuID
                Combo.DataSource = dt
            End With

            ' The handlers are added only once; repeated refreshes would otherwise stack them and
            ' fire each action several times.
            If Not IsCreated Then
                IsCreated = True

                AddHandler Combo.DataRefresh, AddressOf DataGet
                AddHandler Combo.DataAdd, AddressOf ShowAdd
                AddHandler Combo.DataFind, AddressOf ShowFind
                AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With dt
                ComboX.ComboID = "AccountID"
                ComboX.MenuID = MenuID
                ComboX.DataSource = dt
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
    Private Sub MenuItemClick(sender As Object, e As EventArgs)
        Select Case sender.Name
            Case "mnuData"
                DataGet()
            Case "mnuAdd"
                ShowAdd()
            Case "mnuFind"
                ShowFind()
        End Select
    End Sub
    Private Sub ShowAdd()
        Dim clsAllow As New Libs.JS_MenuAllow
        With clsAllow
            .MenuID = MenuID
            .UserID = Libs.JS_Common.JS_LoginID
            ' "%" checks the permission without limiting it to one branch.
            .BranchID = "%"
            .AllowLoad()
            If Not .IsRun Then Return
        End With

        Dim frm As New CL_frmAccountList
        With frm
            .MenuAllow = clsAllow
            If .ShowDialog() = DialogResult.OK Then
                ' The list reloads before the new EntryID is selected, so that a newly created
                ' account is already in the combo's data source.
                If .IsHasNew Then DataGet()

                If ComboX Is Nothing Then
                    Combo.Text = .MenuAllow.EntryID
                Else
                    ComboX.EditValue = .MenuAllow.EntryID
                End If
            End If
        End With
    End Sub
    Private Sub ShowFind()
        Dim frm As New AP.AP_frmPrintListed
        With frm
            .Listed.IsMultiSelect = False
            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID
            ' Removing the keyword leaves only the condition; for example, "WHERE X=1" becomes "
            ' X=1".
            .Listed.Except = Replace(Where, "WHERE", "")
            If .ShowDialog() = DialogResult.OK Then
                If ComboX Is Nothing Then
                    Combo.Text = .EntryID
                Else
                    ComboX.EditValue = .EntryID
                End If
            End If
        End With
    End Sub
End Class
