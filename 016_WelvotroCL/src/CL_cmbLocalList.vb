' Loads the rows from the CL_spLocalList_Find stored procedure into a combo box and routes the
' box's refresh, add, find and menu events back to this class. DataLoad fills ComboX if it is set
' and Combo otherwise, and stores the menu ID that ShowAdd and ShowFind use later. Both dialogs
' write the chosen entry ID back into that same control.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.Svr
Imports Welvotro.AP

Public Class CL_cmbLocalList
    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX
    Public Property Where As String
    ''' <summary>
    ''' Copied from the control inside DataLoad, so it stays empty until DataLoad has run once.
    ''' </summary>
    Private Property MenuID As String
    ''' <summary>
    ''' DataLoad is itself the DataRefresh handler, so without this flag every refresh would attach
    ''' another copy of each handler.
    ''' </summary>
    Private Property IsCreated As Boolean = False

    Public Overridable Sub DataLoad()
        Dim AccountDB As New DataTable()

        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spLocalList_Find"
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            AccountDB = .ReturnDataTable()
        End With

        ' When both controls are set, only ComboX is filled and wired and Combo is ignored.
        If ComboX Is Nothing Then
            With Combo
                .ComboID = "LocalID"
                .MenuID = "CLL"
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
                .ComboID = "LocalID"
                .MenuID = "CLL"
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
        ' Option Compare Text makes these name matches case-insensitive; a name not listed here
        ' does nothing.
        Select Case sender.Name
            Case "mnuData"
                DataLoad()
            Case "mnuAdd"
                ShowAdd()
            Case "mnuFind"
                ShowFind()
        End Select
    End Sub
    Private Sub ShowAdd()
        Dim MenuAllow As New JS_MenuAllow()
        With MenuAllow
            .MenuID = MenuID
            .UserID = JS_LoginID
            .BranchID = "%"
            .AllowLoad()
            ' Leaves without opening the form when AllowLoad leaves IsRun false.
            If Not .IsRun Then Return
        End With
        Dim f As New CL_frmLocalList()
        With f
            .MenuAllow = MenuAllow
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Reloads first so that a newly added ID is already in the DataSource when it is
                ' selected.
                If (.IsHasNew) Then DataLoad()
                If ComboX Is Nothing Then
                    Combo.Text = .MenuAllow.EntryID
                Else
                    ComboX.EditValue = .MenuAllow.EntryID
                End If

            End If
        End With
    End Sub
    Private Sub ShowFind()
        Dim f As New AP.AP_frmPrintListed()
        With f
            .Listed.IsMultiSelect = False
            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID
            ' Example: a Where of "WHERE Active = 1" becomes " Active = 1" for the list's Except
            ' filter.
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
End Class
