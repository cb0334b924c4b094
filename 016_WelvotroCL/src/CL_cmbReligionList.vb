' Fills a lookup combo with religion list rows from the CL_spReligionList_Find stored procedure
' and links it to a find dialog and an add form. DataLoad must run first: it binds the data,
' copies the combo's menu ID into MenuID for both dialogs, and hooks the combo's events back to
' this class. ComboX is used when set, otherwise Combo, and both dialogs write the chosen ID into
' that same editor.
Option Compare Text

Imports DevExpress.XtraEditors.Controls
Imports Welvotro.Libs

Public Class CL_cmbReligionList

    Public Property Combo As Libs.JS_Combo
    Public Property ComboX As Libs.JS_ComboX
    Public Property Where As String
    Private Property MenuID As String
    ''' <summary>
    ''' Keeps handlers from being attached twice when DataLoad runs again, for example from the
    ''' combo's refresh event.
    ''' </summary>
    Private Property IsCreated As Boolean = False

    Public Overridable Sub DataLoad()
        Dim TMP As New DataTable

        With JS_Common.JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spReligionList_Find"
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            TMP = .ReturnDataTable
        End With

        If ComboX Is Nothing Then
            With Combo
                .ComboID = "ReligionID"
                .MenuID = "CLHR"
                .DataSource = TMP
                MenuID = .MenuID
            End With

            If IsCreated = False Then
                IsCreated = True
                AddHandler Combo.DataRefresh, AddressOf DataLoad
                AddHandler Combo.DataAdd, AddressOf ShowAdd
                AddHandler Combo.DataFind, AddressOf ShowFind
                AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With ComboX
                .ComboID = "ReligionID"
                .MenuID = "CLHR"
                .DataSource = TMP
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
        ' The clicked item's name is looked up late-bound, and names other than these three are
        ' ignored.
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

                ' For example, "WHERE Active = 1" becomes " Active = 1" before it is handed to the
                ' list's Except.
                .Except = Replace(Where, "WHERE", "")
            End With

            If .ShowDialog = DialogResult.OK Then
                If ComboX Is Nothing Then
                    Combo.Text = .EntryID
                Else
                    ComboX.EditValue = .EntryID
                End If
            End If
        End With
    End Sub

    Private Sub ShowAdd()
        Dim alw As New Libs.JS_MenuAllow

        With alw
            .MenuID = MenuID
            .UserID = JS_Common.JS_LoginID
            .BranchID = "%"
            .AllowLoad()

            ' The add form opens only when the permission load for this menu and the login user
            ' reports IsRun.
            If .IsRun = True Then
                With New CL_frmReligionList
                    .MenuAllow = alw
                    If .ShowDialog = DialogResult.OK Then
                        ' Reloading first puts a newly added ID into the data source before it is
                        ' selected.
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


End Class
