' Populates a JS_Combo or JS_ComboX from CL_spProvinceList_Find using ComboID "ProvinceID" and
' menu "CLP", then lets the combo call back for refresh, add and find. DataLoad holds the shared
' state for the other methods: the menu ID and the one-time subscription flag. Add and find each
' run a modal dialog and, on OK, select the returned ID in the combo that was bound.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Funs, Welvotro.Libs.JS_Common

Public Class CL_cmbProvinceList

    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX

    Public Property Where As String

    Private Property MenuID As String
    Private Property IsCreated As Boolean = False

    Public Overridable Sub DataLoad()
        Dim tbl As New DataTable
        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spProvinceList_Find"
            ' The optional Where text goes to the procedure as @Where, with JS_IsNull given "" as
            ' the fallback, so the row filtering happens in the procedure and not in this class.
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            tbl = .ReturnDataTable
        End With

        If ComboX Is Nothing Then
            With Combo
                .ComboID = "ProvinceID"
                .MenuID = "CLP"
                .DataSource = tbl
                ' The menu ID is read back from the combo after it is set, so ShowAdd and ShowFind
                ' use the value the combo actually holds.
                MenuID = .MenuID
            End With

            ' IsCreated is shared by both branches, so only the control in use on the first call
            ' gets its events subscribed.
            If IsCreated = False Then
                IsCreated = True
                AddHandler Combo.DataRefresh, AddressOf DataLoad
                AddHandler Combo.DataAdd, AddressOf ShowAdd
                AddHandler Combo.DataFind, AddressOf ShowFind
                AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With ComboX
                .ComboID = "ProvinceID"
                .MenuID = "CLP"
                .DataSource = tbl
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
            Case "mnuData"
                DataLoad()
            Case "mnuAdd"
                ShowAdd()
            Case "mnuFind"
                ShowFind()
        End Select
    End Sub

    ''' <summary>
    ''' The entry form receives the same JS_MenuAllow whose rights were just loaded for the
    ''' logged-in user. After OK, the new ID is read back through the form's MenuAllow.
    ''' </summary>
    Private Sub ShowAdd()
        Dim Allow As New Libs.JS_MenuAllow
        With Allow
            .MenuID = Me.MenuID
            .UserID = JS_LoginID
            .BranchID = "%"
            .AllowLoad()

            If .IsRun Then
                With New CL_frmProvinceList
                    .MenuAllow = Allow
                    ' Any result other than OK skips both the reload and the selection.
                    If .ShowDialog = Windows.Forms.DialogResult.OK Then
                        If .IsHasNew Then DataLoad()
                        If ComboX Is Nothing Then
                            Combo.Text = .MenuAllow.EntryID
                        Else
                            ComboX.EditValue = .MenuAllow.EntryID
                        End If
                    End If
                End With
            End If
        End With
    End Sub

    Private Sub ShowFind()
        With New AP.AP_frmPrintListed
            With .Listed
                .IsMultiSelect = False
                .ListID = Me.MenuID
                .FilterID = Me.MenuID
                .MenuID = Me.MenuID
                .Except = Replace(Where, "WHERE", "", 1, -1, vbTextCompare)
            End With

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                If ComboX Is Nothing Then
                    Combo.Text = .EntryID
                Else
                    ComboX.EditValue = .EntryID
                End If
            End If
        End With
    End Sub

End Class
