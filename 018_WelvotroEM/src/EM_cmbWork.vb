' Fills a combo control with rows from EM_spWork_Find and responds to the control's refresh, add
' and find events. DataLoad must be called first, after Combo or ComboX and the optional Where are
' set. It binds the rows, stores the control's menu ID and, once only, attaches the handlers that
' later call back into DataLoad, ShowAdd and ShowFind. Both dialogs are created inside Using
' blocks, so they are disposed when their block ends.
Option Compare Text

Imports Welvotro.Libs

Public Class EM_cmbWork
    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX
    Public Property Where As String
    Private Property MenuID As String
    ''' <summary>
    ''' Handlers are attached only while this is False. Repeated DataLoad calls from DataRefresh
    ''' would otherwise register each handler again.
    ''' </summary>
    Private Property IsCreated As Boolean

    Public Sub New()
        IsCreated = False
    End Sub

    Public Overridable Sub DataLoad()
        Dim Tbl As New DataTable

        With JS_Common.JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spWork_Find"
            .SqlParaAdd("@Where", JS_Funs.JS_IsNull(Where, ""))
            Tbl = .ReturnDataTable
        End With

        ' ComboX is used whenever it is set. Combo is used only while ComboX is Nothing.
        If ComboX Is Nothing Then
            With Combo
                .ComboID = "WorkID"
                .MenuID = "EWL"
                .DataSource = Tbl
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
                .ComboID = "WorkID"
                .MenuID = "EWL"
                .DataSource = Tbl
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
        ' The name is compared case-insensitively through late binding. Only mnuData, mnuAdd and
        ' mnuFind trigger an action.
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

        ' Using disposes the dialog when the block exits, even if an exception leaves it early.
        Using Frm As New Welvotro.AP.AP_frmPrintListed
        With Frm
            .Listed.IsMultiSelect = False
            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID
            ' Replace drops every WHERE, in any case, so "WHERE Kind = 2" is passed as " Kind =
            ' 2".
            .Listed.Except = Replace(Where, "WHERE", "")

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                If ComboX Is Nothing Then
                    Combo.Text = .EntryID
                Else
                    ComboX.EditValue = .EntryID
                End If
            End If
        End With
        End Using

    End Sub

    Private Sub ShowAdd()

        Dim mnuAllow As New JS_MenuAllow
        With mnuAllow
            .MenuID = MenuID
            .UserID = JS_Common.JS_LoginID
            .BranchID = "%"
            .AllowLoad()
            ' If IsRun comes back False, no form opens and the combo is left unchanged.
            If .IsRun = False Then Exit Sub

            Using Frm As New EM_frmWork
            With Frm
                .MenuAllow = mnuAllow
                If .ShowDialog() = DialogResult.OK Then
                    ' The reload runs before the value is set, so the new work entry exists in the
                    ' bound rows when it is chosen.
                    If .IsHasNew = True Then DataLoad()

                    If ComboX Is Nothing Then
                        Combo.Text = .MenuAllow.EntryID
                    Else
                        ComboX.EditValue = .MenuAllow.EntryID
                    End If
                End If
            End With
            End Using
        End With

    End Sub
End Class
