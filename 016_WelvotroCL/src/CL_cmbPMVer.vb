' Fills a version combo from CL_spPMVer_Find, filtered by Where, and wires only its refresh and
' menu events back to this class. DataLoad attaches those handlers and sets whichever control is
' present, preferring ComboX over Combo. No add or find path is connected.
Option Compare Text

Imports Welvotro.Libs

Public Class CL_cmbPMVer

    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX

    Public Property Where As String
    Private Property MenuID As String
    ''' <summary>
    ''' This flag stops the two handlers from being attached again each time a refresh reruns
    ''' DataLoad.
    ''' </summary>
    Private Property IsCreated As Boolean = False

    Public Overridable Sub DataLoad()
        Dim _dt As New DataTable

        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spPMVer_Find"
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))

            _dt = .ReturnDataTable
        End With

        ' When ComboX is Nothing, Combo must be set, or this With block has no target.
        If ComboX Is Nothing Then
            With Combo
                .ComboID = "VerID"
                .MenuID = "CLXMV"
                .DataSource = _dt
                MenuID = .MenuID
            End With

            If IsCreated = False Then
                IsCreated = True
                AddHandler Combo.DataRefresh, AddressOf DataLoad
                AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With ComboX
                .ComboID = "VerID"
                .MenuID = "CLXMV"
                .DataSource = _dt
                MenuID = .MenuID
            End With

            If IsCreated = False Then
                IsCreated = True
                AddHandler ComboX.DataRefresh, AddressOf DataLoad
                AddHandler ComboX.MenuItemClick, AddressOf MenuItemClick
            End If
        End If
    End Sub

    Private Sub MenuItemClick(ByVal sender As Object, ByVal e As EventArgs)
        ' Only mnuData acts, by reloading the list. mnuAdd returns at once and mnuFind falls
        ' through with nothing to do; the match is case-insensitive under Option Compare Text.
        Select Case sender.Name
            Case "mnuData"
                DataLoad()
            Case "mnuAdd"
                Exit Sub
            Case "mnuFind"

        End Select
    End Sub
End Class
