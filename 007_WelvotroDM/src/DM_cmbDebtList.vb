' Loads rows from the DM_spDebtList_Find stored procedure, filtered by Where, into a combo and
' hooks the combo's refresh, add and menu events back to this class. ComboX is used when set,
' otherwise Combo. DataLoad must run before ShowFormDlg, because it records the MenuID that the
' permission check needs before the entry dialog opens.
Option Compare Text

Imports Welvotro.AD
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Funs

Public Class DM_cmbDebtList

    Public Property Combo As JS_Combo

    Public Property ComboX As JS_ComboX

    Public Property Where As String

    Private Property MenuID As String

    Public Sub New()

    End Sub

    Public Overridable Sub DataLoad()
        Dim tbl As DataTable
        tbl = New DataTable()
        With JS_Common.JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "DM_spDebtList_Find"
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            tbl = .ReturnDataTable()
        End With
        ' Combo is only a fallback, so either Combo or ComboX must be set before DataLoad is
        ' called.
        If ComboX Is Nothing Then
            With Combo
                .ComboID = "DebtID"
                .MenuID = "DM"
                .DataSource = tbl
                MenuID = .MenuID
            End With
            ' DataLoad runs again on every refresh, so each handler is removed before it is added.
            ' Otherwise the subscriptions would stack and one event would fire the handler several
            ' times.
            RemoveHandler Combo.DataRefresh, AddressOf DataLoad
            RemoveHandler Combo.DataAdd, AddressOf ShowFormDlg
            RemoveHandler Combo.MenuItemClick, AddressOf MenuItemClick
            AddHandler Combo.DataRefresh, AddressOf DataLoad
            AddHandler Combo.DataAdd, AddressOf ShowFormDlg
            AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
        Else
            With ComboX
                .ComboID = "DebtID"
                .MenuID = "DM"
                .DataSource = tbl
                MenuID = .MenuID
            End With
            RemoveHandler ComboX.DataRefresh, AddressOf DataLoad
            RemoveHandler ComboX.DataAdd, AddressOf ShowFormDlg
            RemoveHandler ComboX.MenuItemClick, AddressOf MenuItemClick
            AddHandler ComboX.DataRefresh, AddressOf DataLoad
            AddHandler ComboX.DataAdd, AddressOf ShowFormDlg
            AddHandler ComboX.MenuItemClick, AddressOf MenuItemClick
        End If
    End Sub

    Private Sub MenuItemClick(sender As Object, e As EventArgs)
        ' Name is resolved late-bound at run time, and any other item name is ignored.
        Select Case sender.Name
            Case "mnuData"
                DataLoad()
            Case "mnuAdd"
                ShowFormDlg()
        End Select
    End Sub

    Private Sub ShowFormDlg()
        Dim objMenu As New JS_MenuAllow
        Dim frm As JS_Form = Nothing

        With objMenu
            .MenuID = MenuID
            .UserID = JS_Common.JS_LoginID
            .BranchID = "%"
            .AllowLoad()
            ' A user without permission gets no dialog, and the combo stays unchanged.
            If .IsRun = False Then
                Exit Sub
            End If
        End With

        frm = New DM_frmDebtList()

        With frm
            .MenuAllow = objMenu
            If .ShowDialog() = DialogResult.OK Then
                ' The list is reloaded only when the dialog added a record. Either way, the
                ' dialog's EntryID becomes the combo value after OK.
                If .IsHasNew = True Then
                    DataLoad()
                End If
                If ComboX Is Nothing Then
                    Combo.EditValue = .MenuAllow.EntryID
                Else
                    ComboX.EditValue = .MenuAllow.EntryID
                End If
            End If
        End With
        frm.Dispose()
    End Sub

End Class
