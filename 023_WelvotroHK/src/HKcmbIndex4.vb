' Binds a lookup combo, either a JS_Combo or a JS_ComboX, to the rows that the HK_spIndex4_Find
' stored procedure returns for the Where filter. DataLoad fills the control and, on its first call
' only, wires the control's refresh, add, find and menu events to DataLoad, ShowAdd and ShowFind.
' Those handlers open a search list or an entry form and write the chosen ID back into whichever
' control is in use. DataLoad must run first, because it sets the MenuID that the other methods
' read.
Imports Welvotro.Libs

Public Class HKcmbIndex4
    Public Property Combo As JS_Combo

    Public Property ComboX As JS_ComboX

    Public Property Where As String
    ''' <summary>
    ''' Copied from the control inside DataLoad, so it stays empty until DataLoad has run.
    ''' </summary>
    Private Property MenuID As String

    Private Property IsCreated As Boolean = False

    ''' <summary>
    ''' ComboX takes precedence: Combo is used only when ComboX is Nothing, so one of the two must
    ''' be assigned before this call.
    ''' </summary>
    Public Overridable Sub DataLoad()
        Dim dt As New DataTable
        With JS_Common.JS_SVR
            ' Clearing first keeps parameters left on JS_SVR by an earlier command from being sent
            ' with this one.
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spIndex4_Find"
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            dt = .ReturnDataTable
        End With

        If ComboX Is Nothing Then
            With Combo
                .ComboID = "Index4ID"
                .MenuID = "HKI4"
                .DataSource = dt
                MenuID = .MenuID
            End With

            ' DataLoad is itself the DataRefresh handler, so without this flag each refresh would
            ' add another copy of every handler and each event would then run several times.
            If Not IsCreated Then
                IsCreated = True
                AddHandler Combo.DataRefresh, AddressOf DataLoad
                AddHandler Combo.DataAdd, AddressOf ShowAdd
                AddHandler Combo.DataFind, AddressOf ShowFind
                AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With ComboX
                .ComboID = "Index4ID"
                .MenuID = "HKI4"
                .DataSource = dt
                MenuID = .MenuID
            End With
            If Not IsCreated Then
                IsCreated = True
                AddHandler ComboX.DataRefresh, AddressOf DataLoad
                AddHandler ComboX.DataAdd, AddressOf ShowAdd
                AddHandler ComboX.DataFind, AddressOf ShowFind
                AddHandler ComboX.MenuItemClick, AddressOf MenuItemClick
            End If
        End If
    End Sub

    Private Sub MenuItemClick(ByVal sender As Object, ByVal e As EventArgs)
        ' Name is resolved late-bound at run time, so the sender must expose a Name property; any
        ' other name is ignored.
        Select Case sender.Name
            Case "mnuData" : DataLoad()
            Case "mnuAdd" : ShowAdd()
            Case "mnuFind" : ShowFind()
        End Select
    End Sub

    Private Sub ShowFind()
        Using f As New AP.AP_frmPrintList
        With f
            .Listed.IsMultiSelect = False
            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID
            ' For example, a Where of "WHERE Active = 1" becomes " Active = 1"; the replace is
            ' case-sensitive, so a lowercase "where" stays in place.
            .Listed.Except = Replace(Where, "WHERE", "")
            If .ShowDialog = DialogResult.OK Then
                If ComboX Is Nothing Then Combo.Text = .EntryID Else ComboX.EditValue = .EntryID
            End If
        End With
        End Using
    End Sub

    Private Sub ShowAdd()
        Dim MenuAllow As New JS_MenuAllow
        With MenuAllow
            .MenuID = MenuID
            .UserID = JS_Common.JS_LoginID
            .BranchID = "%"
            .AllowLoad()
            ' If the permission check leaves IsRun false, the method returns before any form
            ' opens.
            If Not .IsRun Then Exit Sub
            Using f As New HK_frmIndex4
            With f
                .MenuAllow = MenuAllow
                If .ShowDialog = DialogResult.OK Then
                    ' The data is reloaded before the ID is assigned, so the new entry is already
                    ' in the data source when it is selected.
                    If .IsHasNew Then DataLoad()
                    If ComboX Is Nothing Then Combo.Text = .MenuAllow.EntryID Else ComboX.EditValue = .MenuAllow.EntryID
                End If
            End With
            End Using
        End With

    End Sub

End Class
