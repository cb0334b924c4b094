' Fills a combo control with rows from EM_spService_Find and answers its refresh, add and find
' events with a reload, a new-entry form or a lookup list. The caller assigns Combo or ComboX and
' an optional Where, then calls DataLoad. DataLoad binds the rows, copies the control's menu ID
' into MenuID and wires the events once. The find and add paths both depend on that MenuID and
' write the chosen entry ID back to whichever control is active.
Option Compare Text

Imports Welvotro.Libs

Public Class EM_cmbService
    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX
    Public Property Where As String
    Private Property MenuID As String
    ''' <summary>
    ''' The flag is set on the first DataLoad so that later reloads, including those triggered by
    ''' DataRefresh itself, do not stack duplicate handlers.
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
            .SqlText = "EM_spService_Find"
            .SqlParaAdd("@Where", JS_Funs.JS_IsNull(Where, ""))
            Tbl = .ReturnDataTable
        End With

        ' ComboX has priority over Combo. Each path sets the same ID, menu and data source on its
        ' own control type.
        If ComboX Is Nothing Then
            With Combo
                .ComboID = "ServiceID"
                .MenuID = "EJL"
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
                .ComboID = "ServiceID"
                .MenuID = "EJL"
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
        ' Under Option Compare Text, "MNUADD" matches "mnuAdd" here. Unlisted names do nothing.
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
            .Listed.IsMultiSelect = False
            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID
            ' Every occurrence of WHERE is stripped regardless of case. For example, "where Code =
            ' 5" becomes " Code = 5".
            .Listed.Except = Replace(Where, "WHERE", "")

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
            ' Returns before the form is built when the permission load leaves IsRun False.
            If .IsRun = False Then Exit Sub

            Dim Frm As New EM_frmService
            With Frm
                .MenuAllow = mnuAllow
                If .ShowDialog() = DialogResult.OK Then
                    ' Reloading first puts the new service into the list, and only then is its
                    ' EntryID shown in the combo.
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
