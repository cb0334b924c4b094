' Fills a combo box with nation rows from the CL_spNationList_Find stored procedure and handles
' its refresh, add, find and context-menu events. DataLoad must run first: it binds the data,
' records the menu ID and wires the handlers through which ShowFind and ShowAdd are reached. Each
' dialog that ends with OK puts its entry ID into whichever control is in use.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.Svr

Public Class CL_cmbNationList
    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX
    ''' <summary>
    ''' Filter text that is passed to the procedure and, with WHERE stripped, to the find list.
    ''' </summary>
    Public Property Where As String
    Private Property MenuID As String
    ''' <summary>
    ''' Ensures the four handlers are attached only on the first DataLoad, even though refreshes
    ''' call DataLoad again.
    ''' </summary>
    Private Property IsCreated As Boolean = False

    Public Overridable Sub DataLoad()
        Dim AccountDB As New DataTable()

        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spNationList_Find"
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            AccountDB = .ReturnDataTable()
        End With

        ' ComboX takes precedence; Combo is used only when ComboX is Nothing.
        If ComboX Is Nothing Then
            With Combo
                .ComboID = "NationID"
                .MenuID = "CLN"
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
                .ComboID = "NationID"
                .MenuID = "CLN"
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
        ' Sender is late-bound, so it must expose a Name member; under Option Compare Text the
        ' match ignores case.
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
            ' Removing the keyword turns "WHERE Code > 5" into " Code > 5", the form the Except
            ' setting receives.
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
            ' Without run permission from AllowLoad, the add form is never shown.
            If Not .IsRun Then Return
        End With
        Dim f As New CL_frmNationList()
        With f
            .MenuAllow = MenuAllow
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The list is reloaded before the new ID is assigned, so the control can find a
                ' matching row.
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
