' Feeds cost records from CL_spCostList_Find into Combo or ComboX and handles the reload, add and
' find requests those controls raise. DataLoad queries with the Where filter, binds the rows under
' the CostID key and menu CLC, and on its first call connects the combo's events to this class.
' ShowAdd checks rights, opens the cost entry form and selects what was saved, while ShowFind
' opens a single-pick list and selects the chosen ID.
Option Compare Text
Imports DevExpress.Data
Imports Welvotro.AP.AP_frmPrintListed
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs.JS_Combo
Imports Welvotro.Libs.JS_ComboX

Public Class CL_cmbCostList
#Region "ComboX"
    Public Property Combo As Welvotro.Libs.JS_Combo
    Public Property ComboX As Welvotro.Libs.JS_ComboX
    Public Property Where As String
    ''' <summary>
    ''' Left unset until DataLoad copies CLC from the combo, so ShowAdd and ShowFind only see a
    ''' value once a load has happened.
    ''' </summary>
    Private Property MenuID As String
    Private Property IsCreated As Boolean = False
#End Region

    Public Overridable Sub DataLoad()
        Dim dt As New DataTable

        With JS_SVR
            ' Parameters left on the reused JS_SVR by an earlier query are cleared here before
            ' @Where is added.
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spCostList_Find"
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            dt = .ReturnDataTable
        End With

        ' Only one combo is bound: ComboX when it is set, otherwise Combo.
        If ComboX Is Nothing Then
            With Combo
                .ComboID = "CostID"
                .MenuID = "CLC"
                .DataSource = dt
                Me.MenuID = .MenuID
            End With
            ' DataLoad is also the refresh handler, so this flag keeps repeated loads from
            ' stacking duplicate handlers on the same events.
            If (Not IsCreated) Then
                IsCreated = True
                AddHandler Combo.DataRefresh, AddressOf DataLoad
                AddHandler Combo.DataAdd, AddressOf ShowAdd
                AddHandler Combo.DataFind, AddressOf ShowFind
                AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With ComboX
                .ComboID = "CostID"
                .MenuID = "CLC"
                .DataSource = dt
                Me.MenuID = .MenuID
            End With
            If (Not IsCreated) Then
                IsCreated = True
                AddHandler ComboX.DataRefresh, AddressOf DataLoad
                AddHandler ComboX.DataAdd, AddressOf ShowAdd
                AddHandler ComboX.DataFind, AddressOf ShowFind
                AddHandler ComboX.MenuItemClick, AddressOf MenuItemClick
            End If
        End If
    End Sub

    Private Sub MenuItemClick(sender As Object, e As EventArgs)
        ' Option Compare Text makes these matches case-insensitive, and a menu item with any other
        ' name does nothing.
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
        Dim MenuAllow As New Welvotro.Libs.JS_MenuAllow
        With MenuAllow
            .MenuID = Me.MenuID
            .UserID = JS_LoginID
            .BranchID = "%"
            .AllowLoad()
            ' A user without run rights on CLC gets no form at all.
            If Not .IsRun Then Exit Sub
        End With
        Dim frmCostList As New CL_frmCostList
        With frmCostList
            .MenuAllow = MenuAllow
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The list is reloaded only when the form reports a new entry, and before the
                ' selection, so the new ID can be found in the data source.
                If .IsHasNew Then DataLoad()
                If ComboX Is Nothing Then
                    Combo.Text = .MenuAllow.EntryID
                Else
                    ComboX.EditValue = .MenuAllow.EntryID
                End If
            End If
        End With
    End Sub
    Private Sub ShowFind()
        Dim frmPrint As New Welvotro.AP.AP_frmPrintListed
        With frmPrint
            .Listed.IsMultiSelect = False
            .Listed.ListID = Me.MenuID
            .Listed.FilterID = Me.MenuID
            .Listed.MenuID = Me.MenuID
            ' Except receives the Where condition without the WHERE keyword, e.g. " WHERE
            ' (IsLocked=0)" becomes "  (IsLocked=0)".
            .Listed.Except = Replace(Where, "WHERE", "")
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                If ComboX Is Nothing Then Combo.Text = .EntryID Else ComboX.EditValue = .EntryID
            End If
        End With
    End Sub
End Class
