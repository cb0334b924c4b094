' Fills a debt picker from the DM_spDebtList_Find procedure, binding the result to ComboX when it
' is set and otherwise to Combo. After each fill it subscribes to the combo's DataRefresh and
' MenuItemClick events, and both of those lead back to DataLoad, so the list can be reloaded from
' the combo itself. Option Compare Text makes string comparisons here case-insensitive.
Option Compare Text

Imports Welvotro.CL
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports System.Data
Imports System.Windows.Forms

Public Class DMcmbDebtList
    Property Combo As JS_Combo
    Property ComboX As JS_ComboX
    Property Where As String
    ''' <summary>
    ''' Copied from the combo's MenuID on each load, which is always "DM" here.
    ''' </summary>
    Private Property MenuID As String

    Public Sub New()

    End Sub

    Public Overridable Sub DataLoad()
        Dim DsLoad As DataTable = New DataTable()
        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "DM_spDebtList_Find"
            ' A Nothing filter is sent as an empty string.
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            DsLoad = .ReturnDataTable()
        End With
        ' ComboX takes priority; when it is Nothing, Combo must be set or the With block fails.
        If ComboX Is Nothing Then
            With Combo
                .ComboID = "DebtID"
                .MenuID = "DM"
                .DataSource = DsLoad
                MenuID = .MenuID
            End With

            ' Each call replaces these handlers, and a DataRefresh comes back into this
            ' method.
            RemoveHandler Combo.DataRefresh, AddressOf DataLoad
            RemoveHandler Combo.MenuItemClick, AddressOf MenuItemClick
            AddHandler Combo.DataRefresh, AddressOf DataLoad
            AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
        Else
            With ComboX
                .ComboID = "DebtID"
                .MenuID = "DM"
                .DataSource = DsLoad
                MenuID = .MenuID
            End With

            RemoveHandler ComboX.DataRefresh, AddressOf DataLoad
            RemoveHandler ComboX.MenuItemClick, AddressOf MenuItemClick
            AddHandler ComboX.DataRefresh, AddressOf DataLoad
            AddHandler ComboX.MenuItemClick, AddressOf MenuItemClick
        End If

    End Sub

    Private Sub MenuItemClick(sender As Object, e As EventArgs)
        Dim UName = sender.Name
        ' Because of Option Compare Text, a menu item named "MNUDATA" also triggers a reload.
        If UName = "mnuData" Then
            DataLoad()
        End If
    End Sub
End Class
