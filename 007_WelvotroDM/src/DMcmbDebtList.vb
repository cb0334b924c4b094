Option Compare Text

Imports Welvotro.CL
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports System.Data
Imports System.Windows.Forms

''' <summary>
''' Binds debt data to either a JS_Combo or a JS_ComboX. ComboX wins when both are set, so Combo
''' must be set whenever ComboX is Nothing.
''' </summary>
Public Class DMcmbDebtList
    Property Combo As JS_Combo
    Property ComboX As JS_ComboX
    Property Where As String
    Private Property MenuID As String

    Public Sub New()

    End Sub

    Public Overridable Sub DataLoad()
        Dim DsLoad As DataTable = New DataTable()
        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "DM_spDebtList_Find"
            ' A Nothing Where is sent as an empty string, never as a null parameter.
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            DsLoad = .ReturnDataTable()
        End With
        If ComboX Is Nothing Then
            With Combo
                .ComboID = "DebtID"
                .MenuID = "DM"
                .DataSource = DsLoad
                MenuID = .MenuID
            End With

            ' Each call adds these handlers again, and a DataRefresh comes back into this
            ' method.
            AddHandler Combo.DataRefresh, AddressOf DataLoad
            AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
        Else
            With ComboX
                .ComboID = "DebtID"
                .MenuID = "DM"
                .DataSource = DsLoad
                MenuID = .MenuID
            End With

            AddHandler ComboX.DataRefresh, AddressOf DataLoad
            AddHandler ComboX.MenuItemClick, AddressOf MenuItemClick
        End If

    End Sub

    ''' <summary>
    ''' Option Compare Text makes this name match case-insensitive.
    ''' </summary>
    Private Sub MenuItemClick(sender As Object, e As EventArgs)
        Dim UName = sender.Name
        If UName = "mnuData" Then
            DataLoad()
        End If
    End Sub
End Class
