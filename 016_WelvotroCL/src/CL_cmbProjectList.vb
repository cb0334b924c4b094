' Connects a JS_Combo or JS_ComboX to the results of CL_spProjectList_Find under ComboID
' "ProjectID" and menu "CLR". DataLoad is both the entry point and the DataRefresh handler, and it
' wires the add, find and menu-click events on its first run only. ShowFind and ShowAdd share the
' menu ID captured there and both put the resulting EntryID into the active combo.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Funs, Welvotro.Libs.JS_Common

Public Class CL_cmbProjectList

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
            .SqlText = "CL_spProjectList_Find"
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            tbl = .ReturnDataTable
        End With

        If ComboX Is Nothing Then
            With Combo
                .ComboID = "ProjectID"
                .MenuID = "CLR"
                .DataSource = tbl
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
                .ComboID = "ProjectID"
                .MenuID = "CLR"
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

    Private Sub ShowFind()
        With New AP.AP_frmPrintListed
            With .Listed
                ' Only one entry can be picked. The list, its filter and its menu all use the menu
                ' ID that DataLoad captured from the combo.
                .IsMultiSelect = False
                .ListID = Me.MenuID
                .FilterID = Me.MenuID
                .MenuID = Me.MenuID
                ' Replace with vbTextCompare removes every occurrence of the keyword regardless of
                ' case, so a Where of "where Active = 1" is passed as " Active = 1".
                .Except = Replace(Where, "WHERE", "", 1, -1, vbTextCompare)
            End With

            ' Cancelling or closing the dialog leaves the combo's value unchanged. On OK, the
            ' picked EntryID becomes ComboX.EditValue, or Combo.Text when no ComboX is set.
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                If ComboX Is Nothing Then
                    Combo.Text = .EntryID
                Else
                    ComboX.EditValue = .EntryID
                End If
            End If
        End With
    End Sub

    Private Sub ShowAdd()
        Dim Allow As New Libs.JS_MenuAllow
        With Allow
            .MenuID = Me.MenuID
            .UserID = JS_LoginID
            .BranchID = "%"
            .AllowLoad()

            If .IsRun Then
                With New CL_frmProjectList
                    .MenuAllow = Allow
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

End Class
