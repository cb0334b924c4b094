' Wraps a combo box around object rows from CL_spObjectList_Find, passing a fixed @iSPC of 0
' together with the optional Where filter. DataLoad binds the result to ComboX when it is set and
' to Combo otherwise, keeps the menu ID and attaches the event handlers once. ShowAdd differs from
' its sibling list classes: before it opens the entry form, it seeds the permission object's
' EntryID with the control's current value. The form can then start on the selected object, and
' the ID it returns becomes the new selection.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.Svr
Imports Welvotro.AP
Imports System.Data
Public Class CL_cmbObjectList
    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX
    Public Property Where As String
    ''' <summary>
    ''' Set only by DataLoad, which must run before ShowAdd or ShowFind need it.
    ''' </summary>
    Private Property MenuID As String
    ''' <summary>
    ''' The flag is needed because DataLoad doubles as the DataRefresh handler; a second wiring
    ''' would duplicate every event call.
    ''' </summary>
    Private Property IsCreated As Boolean = False

    Public Overridable Sub DataLoad()
        Dim AccountDB As New DataTable()

        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spObjectList_Find"
            .SqlParaAdd("@iSPC", 0)
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            AccountDB = .ReturnDataTable()
        End With
        ' With both controls assigned, ComboX wins and Combo is never filled.
        If ComboX Is Nothing Then
            With Combo
                .ComboID = "ObjectID"
                .MenuID = "CLO"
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
                .ComboID = "ObjectID"
                .MenuID = "CLO"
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
        ' Case-insensitive under Option Compare Text; any other item name is ignored.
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
            ' Nothing is opened when the user lacks run rights for this menu ID.
            If Not .IsRun Then Return
            ' Passes the current selection to the form through EntryID, from Text for Combo and
            ' EditValue for ComboX.
            If ComboX Is Nothing Then
                .EntryID = Combo.Text
            Else
                .EntryID = CStr(ComboX.EditValue)
            End If
        End With


        Dim f As New CL_frmObjectList()
        With f
            .MenuAllow = MenuAllow
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Reloading before selecting keeps a newly saved object from being missing in the
                ' data source.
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
            ' Example: "WHERE Type = 2" becomes " Type = 2".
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
