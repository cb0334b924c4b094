' Fills a combo control with rows from the EM_spModel_Find stored procedure and handles the
' control's refresh, add and find requests. The caller sets Combo or ComboX, and optionally Where,
' then calls DataLoad. DataLoad binds the rows, stores the control's menu ID and attaches the
' event handlers on its first run only. ShowFind and ShowAdd use that stored MenuID, so DataLoad
' must run before either is reached. Option Compare Text makes the Select Case on menu names and
' the Replace of WHERE ignore case.
Option Compare Text

Imports Welvotro.Libs

Public Class EM_cmbModel
    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX
    Public Property Where As String
    Private Property MenuID As String
    ''' <summary>
    ''' Stops the handlers from being attached twice. DataRefresh calls DataLoad again, and without
    ''' this flag each refresh would add another set of handlers, so one event would run its action
    ''' several times.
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
            .SqlText = "EM_spModel_Find"
            .SqlParaAdd("@Where", JS_Funs.JS_IsNull(Where, ""))
            Tbl = .ReturnDataTable
        End With

        ' When both controls are set, ComboX is used and Combo is ignored. Combo is used only
        ' while ComboX is Nothing.
        If ComboX Is Nothing Then
            With Combo
                .ComboID = "ModelID"
                .MenuID = "EML"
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
                .ComboID = "ModelID"
                .MenuID = "EML"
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
        ' sender.Name is bound at run time and compared without regard to case. Any other item
        ' name falls through with no action.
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

        Dim Frm As New Welvotro.AP.AP_frmPrintListed
        With Frm
            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID
            ' Replace removes every WHERE, in any case, so "WHERE Active = 1" becomes " Active =
            ' 1" before it is given to the list as Except.
            .Listed.Except = Replace(Where, "WHERE", "")
            .Listed.IsMultiSelect = False

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                If ComboX Is Nothing Then
                    Combo.Text = .EntryID
                Else
                    ComboX.EditValue = .EntryID
                End If
            End If
        End With
        Frm.Dispose()

    End Sub

    Private Sub ShowAdd()

        Dim mnuAllow As New JS_MenuAllow
        With mnuAllow
            .MenuID = MenuID
            .UserID = JS_Common.JS_LoginID
            .BranchID = "%"
            .AllowLoad()
            ' If IsRun is False after AllowLoad, the method returns before any form is created,
            ' and the combo keeps its value.
            If .IsRun = False Then Exit Sub

            Dim Frm As New EM_frmModel
            With Frm
                .MenuAllow = mnuAllow
                If .ShowDialog() = DialogResult.OK Then
                    ' The list is reloaded before the value is set, so the data source already
                    ' holds the newly saved entry when it is selected.
                    If .IsHasNew = True Then DataLoad()

                    If ComboX Is Nothing Then
                        Combo.Text = .MenuAllow.EntryID
                    Else
                        ComboX.EditValue = .MenuAllow.EntryID
                    End If
                End If
            End With
            Frm.Dispose()
        End With

    End Sub
End Class
