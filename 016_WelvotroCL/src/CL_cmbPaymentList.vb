' Fills a payment lookup combo from the CL_spPaymentList_Find stored procedure and ties the
' combo's refresh, add, find and menu events back to this class. DataLoad has to run before
' anything else. It binds the rows to ComboX when set or to Combo otherwise, stores the control's
' menu code in MenuID and attaches the handlers once. ShowFind and ShowAdd build their dialogs
' from MenuID and Where and write the selected ID back into that control.
Option Compare Text

Imports Welvotro.AP
Imports Welvotro.Libs

Public Class CL_cmbPaymentList
    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX

    Public Property Where As String
    Private Property MenuID As String
    ''' <summary>
    ''' Refreshes call DataLoad again, so this flag keeps the handlers from being attached more than
    ''' once.
    ''' </summary>
    Private Property IsCreated As Boolean = False

    Public Overridable Sub DataLoad()
        Dim _dt As New DataTable

        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spPaymentList_Find"
            ' Where is forwarded as the procedure's filter, so every reload uses the caller's
            ' current clause.
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))

            _dt = .ReturnDataTable
        End With

        If ComboX Is Nothing Then

            With Combo
                .ComboID = "PaymentID"
                .MenuID = "CLM"
                .DataSource = _dt
                ' Storing the control's menu code here lets the find list and the permission check
                ' share it.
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
                .ComboID = "PaymentID"
                .MenuID = "CLM"
                .DataSource = _dt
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

    Private Sub MenuItemClick(ByVal sender As Object, ByVal e As EventArgs)
        ' sender is late-bound, and Option Compare Text makes these matches case-insensitive;
        ' other item names are ignored.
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
        With New AP_frmPrintListed
            With .Listed
                .IsMultiSelect = False
                .ListID = MenuID
                .FilterID = MenuID
                .MenuID = MenuID
                ' The keyword is dropped so the same clause can exclude rows from the find list,
                ' e.g. "WHERE Status = 2" becomes " Status = 2".
                .Except = Replace(Where, "WHERE", "")
            End With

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
        Dim MenuAllow As New JS_MenuAllow
        With MenuAllow
            .MenuID = MenuID
            .UserID = JS_LoginID
            .BranchID = "%"

            .AllowLoad()
            ' Without run permission on this menu, nothing opens and the selection is untouched.
            If .IsRun = False Then
                Exit Sub
            End If

            With New CL_frmPaymentList
                .MenuAllow = MenuAllow
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' The reload happens only when a row was added, and before the assignment, so
                    ' the new ID is already in the bound data when the combo selects it.
                    If .IsHasNew = True Then
                        DataLoad()
                    End If
                    If ComboX Is Nothing Then
                        Combo.Text = .MenuAllow.EntryID
                    Else
                        ComboX.EditValue = .MenuAllow.EntryID
                    End If
                End If
            End With
        End With
    End Sub
End Class
