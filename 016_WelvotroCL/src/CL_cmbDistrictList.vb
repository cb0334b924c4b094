' Supplies district rows from CL_spDistrictList_Find to Combo or ComboX, under the key DistrictID
' and menu CLQ. DataLoad runs the query with the Where filter, binds the result and, the first
' time only, subscribes the combo's refresh, add, find and menu events to this class. ShowAdd and
' ShowFind rely on MenuID, which DataLoad sets, so they work only after at least one load; both
' write the ID the user picked back into the bound combo.
Option Compare Text
Imports DevExpress.Data
Imports Welvotro.AP.AP_frmPrintListed
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs.JS_Combo
Imports Welvotro.Libs.JS_ComboX

Public Class CL_cmbDistrictList
#Region "ComboX"
    Public Property Combo As Welvotro.Libs.JS_Combo
    Public Property ComboX As Welvotro.Libs.JS_ComboX
    Public Property Where As String
    ''' <summary>
    ''' Stays Nothing until DataLoad copies CLQ back from the combo after binding it.
    ''' </summary>
    Private Property MenuID As String
    Private Property IsCreated As Boolean = False
#End Region

    Public Overridable Sub DataLoad()
        Dim dt As New DataTable

        With JS_SVR
            ' JS_SVR is reused for every query, so its earlier parameters are cleared before
            ' @Where is added.
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spDistrictList_Find"
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            dt = .ReturnDataTable
        End With

        ' When both combos are set, ComboX is the one bound and later updated; Combo is used only
        ' when ComboX is Nothing.
        If ComboX Is Nothing Then
            With Combo
                .ComboID = "DistrictID"
                .MenuID = "CLQ"
                .DataSource = dt
                Me.MenuID = .MenuID
            End With
            ' Prevents a second set of handlers on each reload, which would otherwise make one
            ' click run the same action more than once.
            If (Not IsCreated) Then
                IsCreated = True
                AddHandler Combo.DataRefresh, AddressOf DataLoad
                AddHandler Combo.DataAdd, AddressOf ShowAdd
                AddHandler Combo.DataFind, AddressOf ShowFind
                AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With ComboX
                .ComboID = "DistrictID"
                .MenuID = "CLQ"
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
        ' Menu names are matched case-insensitively under Option Compare Text, and any other name
        ' is ignored.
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
            ' The district form opens only if the rights loaded for CLQ allow this user to run it.
            If Not .IsRun Then Exit Sub
        End With
        Dim frmDistrictList As New CL_frmDistrictList
        With frmDistrictList
            .MenuAllow = MenuAllow
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The data is refreshed before selecting, so a district added in the form is
                ' present when its EntryID is assigned.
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
            ' Gives Except the bare condition, e.g. " WHERE (IsLocked=0)" becomes "
            ' (IsLocked=0)".
            .Listed.Except = Replace(Where, "WHERE", "")
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                If ComboX Is Nothing Then Combo.Text = .EntryID Else ComboX.EditValue = .EntryID
            End If
        End With
    End Sub
End Class
