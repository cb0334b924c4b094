' Binds object-group rows returned by CL_spObjectGrp_Find to either a JS_Combo or a JS_ComboX and
' reacts to that control's events. DataLoad sets the control's ID and menu ID, stores the menu ID
' for later use and wires the handlers once. ShowAdd checks the user's menu rights before it opens
' the entry form. ShowFind opens a single-select lookup list, and both write the picked ID back
' into the control.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.Svr
Imports Welvotro.AP

Public Class CL_cmbObjectGrp
    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX
    ''' <summary>
    ''' Optional filter; an unset value is passed through JS_IsNull with an empty-string fallback.
    ''' </summary>
    Public Property Where As String
    Private Property MenuID As String
    ''' <summary>
    ''' Stops DataLoad, which also runs as the refresh handler, from stacking duplicate handlers on
    ''' every reload.
    ''' </summary>
    Private Property IsCreated As Boolean = False

    Public Overridable Sub DataLoad()
        Dim AccountDB As New DataTable()

        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spObjectGrp_Find"
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            AccountDB = .ReturnDataTable()
        End With
        ' Only one control is served: ComboX if assigned, else Combo.
        If ComboX Is Nothing Then
            With Combo
                .ComboID = "ObjGrpID"
                .MenuID = "CLOG"
                .DataSource = AccountDB
                MenuID = .MenuID
            End With

            If (Not IsCreated) Then
                IsCreated = True
                AddHandler Combo.DataRefresh, New JS_Combo.OnDataRefresh(AddressOf DataLoad)
                AddHandler Combo.DataAdd, New JS_Combo.OnDataAdd(AddressOf ShowAdd)
                AddHandler Combo.DataFind, New JS_Combo.OnDataFind(AddressOf ShowFind)
                AddHandler Combo.MenuItemClick, New JS_Combo.OnMenuItemClick(AddressOf MenuItemClick)
            End If
        Else
            With ComboX
                .ComboID = "ObjGrpID"
                .MenuID = "CLOG"
                .DataSource = AccountDB
                MenuID = .MenuID
            End With
            If (Not IsCreated) Then
                IsCreated = True
                AddHandler ComboX.DataRefresh, New JS_ComboX.OnDataRefresh(AddressOf DataLoad)
                AddHandler ComboX.DataAdd, New JS_ComboX.OnDataAdd(AddressOf ShowAdd)
                AddHandler ComboX.DataFind, New JS_ComboX.OnDataFind(AddressOf ShowFind)
                AddHandler ComboX.MenuItemClick, New JS_ComboX.OnMenuItemClick(AddressOf MenuItemClick)
            End If
        End If
    End Sub
    Private Sub MenuItemClick(sender As Object, e As EventArgs)
        ' Dispatches context-menu items by their Name, case-insensitively under Option Compare
        ' Text; unknown names are ignored.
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
        Dim f As New AP.AP_frmPrintListed()
        With f
            .Listed.IsMultiSelect = False
            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID
            ' For example, "WHERE Grp = 'A'" becomes " Grp = 'A'" before it is used as the list's
            ' Except clause.
            .Listed.Except = Replace(Where, "WHERE", "")
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                If ComboX Is Nothing Then
                    Combo.Text = .EntryID
                Else
                    ComboX.EditValue = .EntryID
                End If
            End If
        End With
    End Sub

    Private Sub ShowAdd()
        Dim MenuAllow As New JS_MenuAllow()
        With MenuAllow
            .MenuID = MenuID
            .UserID = JS_LoginID
            .BranchID = "%"
            .AllowLoad()
            ' Returns with no form when the permission check leaves IsRun false.
            If Not .IsRun Then Return
        End With
        Dim f As New CL_frmObjectGrp()
        With f
            .MenuAllow = MenuAllow
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Refreshing before selection ensures that a just-created group is present in the
                ' bound table.
                If (.IsHasNew) Then DataLoad()
                If ComboX Is Nothing Then
                    Combo.Text = .MenuAllow.EntryID
                Else
                    ComboX.EditValue = .MenuAllow.EntryID
                End If

            End If
        End With
    End Sub
End Class
