' Binds bank account numbers from CL_spBankAcno_Find to Combo or ComboX, and lets the user reload
' the list, add an entry or look one up from that control. DataLoad both runs the query and does
' the binding, and on its first run it attaches the combo's refresh, add, find and menu events to
' this class. Every later action depends on DataLoad having run, because that is where MenuID gets
' its value.
Option Compare Text
Imports DevExpress.Data
Imports Welvotro.AP.AP_frmPrintListed
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs.JS_Combo
Imports Welvotro.Libs.JS_ComboX

Public Class CL_cmbBankAcno
#Region "ComboX"
    Public Property Combo As Welvotro.Libs.JS_Combo
    Public Property ComboX As Welvotro.Libs.JS_ComboX
    Public Property Where As String
    ''' <summary>
    ''' Has no default: it stays Nothing until DataLoad copies CLB back from the combo, and ShowAdd
    ''' and ShowFind use it for the rights check and the list dialog.
    ''' </summary>
    Private Property MenuID As String
    Private Property IsCreated As Boolean = False
#End Region

    Public Overridable Sub DataLoad()
        Dim dt As New DataTable

        With JS_SVR
            ' JS_SVR is reused by every query, so earlier parameters are cleared before @Where is
            ' added.
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spBankAcno_Find"
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            dt = .ReturnDataTable
        End With

        ' ComboX wins when both are set, and the same test decides whether ShowAdd and ShowFind
        ' write Text or EditValue.
        If ComboX Is Nothing Then
            With Combo
                .ComboID = "BankAcnoID"
                .MenuID = "CLB"
                .DataSource = dt
                Me.MenuID = .MenuID
            End With
            ' The handlers are attached once only; without this check each refresh, which calls
            ' DataLoad, would add another copy and repeat every action.
            If (Not IsCreated) Then
                IsCreated = True
                AddHandler Combo.DataRefresh, AddressOf DataLoad
                AddHandler Combo.DataAdd, AddressOf ShowAdd
                AddHandler Combo.DataFind, AddressOf ShowFind
                AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With ComboX
                .ComboID = "BankAcnoID"
                .MenuID = "CLB"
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
            ' Returns before the form is created when the user's rights for CLB do not allow it to
            ' run.
            If Not .IsRun Then Exit Sub
        End With
        Dim frmBankAcno As New CL_frmBankAcno
        With frmBankAcno
            .MenuAllow = MenuAllow
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Reloading first means the new entry is already in the list when its EntryID is
                ' selected below.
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
            ' The WHERE keyword is removed so that only the bare condition reaches Except, e.g. "
            ' WHERE (IsLocked=0)" becomes "  (IsLocked=0)".
            .Listed.Except = Replace(Where, "WHERE", "")
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                If ComboX Is Nothing Then Combo.Text = .EntryID Else ComboX.EditValue = .EntryID
            End If
        End With
    End Sub
End Class
