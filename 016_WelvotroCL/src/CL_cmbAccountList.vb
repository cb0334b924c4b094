' Binds an account list to one of two combo controls, Combo or ComboX, using rows from the
' CL_spAccountList_Find procedure. New fills the imported JS_dtAcct once with unlocked, non-parent
' accounts. DataLoad fetches rows for the Where filter and passes them to DataSet, which binds
' them and, on its first run, connects the combo's refresh, add, find and menu events back to this
' class. ShowAdd and ShowFind open dialogs and put the chosen ID into whichever combo is bound.
' Combo or ComboX must be set before DataLoad or DataSet is called.
Option Compare Text
Imports DevExpress.Data
Imports Welvotro.AP.AP_frmPrintListed
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs.JS_Combo
Imports Welvotro.Libs.JS_ComboX

Public Class CL_cmbAccountList
#Region "ComboX"
    Public Property Combo As Welvotro.Libs.JS_Combo
    Public Property ComboX As Welvotro.Libs.JS_ComboX
    Public Property Where As String
    ''' <summary>
    ''' Fixed at CLA from construction, so the combo, the rights check and the list dialog all share
    ''' one menu key even before any load.
    ''' </summary>
    Private Property MenuID As String = "CLA"
    ''' <summary>
    ''' Guards the AddHandler calls, because DataLoad runs again on every refresh; without it each
    ''' reload would attach another copy of every handler, and one event would then run DataLoad,
    ''' ShowAdd or ShowFind several times.
    ''' </summary>
    Private Property IsCreated As Boolean = False
#End Region

    ''' <summary>Fills the shared JS_dtAcct that callers read right after New.</summary>
    Public Sub New()
        ' The query runs only while JS_dtAcct is Nothing, so later instances reuse the table the
        ' first one loaded.
        If JS_dtAcct Is Nothing Then
            With JS_SVR
                .SqlParaClear()
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "CL_spAccountList_Find"
                .SqlParaAdd("@Where", " WHERE ((IsLocked=0) AND (IsParent=0))")
                JS_dtAcct = .ReturnDataTable
            End With
        End If
    End Sub

    Public Overridable Sub DataLoad()
        Dim dt As New DataTable

        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spAccountList_Find"
            ' Where is the caller's filter text, in the same form New uses, e.g. " WHERE
            ' ((IsLocked=0) AND (IsParent=0))".
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            dt = .ReturnDataTable
        End With
        DataSet(dt)
    End Sub

    ''' <summary>Binds a table the caller already holds (e.g. a filtered copy of the shared list); refresh reloads through the procedure.</summary>
    Public Sub DataSet(dt As DataTable)

        ' ComboX takes precedence whenever it is set, and Combo is used only when ComboX is
        ' Nothing; ShowAdd and ShowFind make the same test to choose where the picked ID goes.
        If ComboX Is Nothing Then
            With Combo
                .ComboID = "AccountID"
                .MenuID = Me.MenuID
                .DataSource = dt
            End With
            If (Not IsCreated) Then
                IsCreated = True
                AddHandler Combo.DataRefresh, AddressOf DataLoad
                AddHandler Combo.DataAdd, AddressOf ShowAdd
                AddHandler Combo.DataFind, AddressOf ShowFind
                AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With ComboX
                .ComboID = "AccountID"
                .MenuID = Me.MenuID
                .DataSource = dt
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
        ' Option Compare Text makes these name matches case-insensitive, and a menu item with any
        ' other name falls through and does nothing.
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
        ' The user's rights for MenuID are loaded first, and if IsRun is false the entry form is
        ' never shown.
        Dim MenuAllow As New Welvotro.Libs.JS_MenuAllow
        With MenuAllow
            .MenuID = Me.MenuID
            .UserID = JS_LoginID
            .BranchID = "%"
            .AllowLoad()
            If Not .IsRun Then Exit Sub
        End With
        Dim frmAccountList As New CL_frmAccountList
        With frmAccountList
            .MenuAllow = MenuAllow
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The reload comes before the selection so that a newly saved entry is already in
                ' the data source when its EntryID is assigned.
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
            ' Only the condition goes to Except, e.g. " WHERE (IsLocked=0)" becomes "
            ' (IsLocked=0)".
            .Listed.Except = Replace(Where, "WHERE", "")
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                If ComboX Is Nothing Then Combo.Text = .EntryID Else ComboX.EditValue = .EntryID
            End If
        End With
    End Sub
End Class
