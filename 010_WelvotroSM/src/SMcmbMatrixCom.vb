' Fills a combo with the rows of SM_spMatrixCom_Find for the fixed TransID SPC, filtered by Where.
' ComboX is filled when set, otherwise Combo. The first DataLoad also hooks that combo's refresh
' and menu events, so each refresh reruns the same query.
Option Compare Text
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports Welvotro.Libs
Public Class SMcmbMatrixCom
    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX
    Public Property Where As String
    Private Property MenuID As String
    ''' <summary>
    ''' Guards the AddHandler calls so repeated DataLoad runs, including those raised by
    ''' DataRefresh, attach each handler only once.
    ''' </summary>
    Private Property IsCreated As Boolean = False
    Public Overridable Sub DataLoad()
        Dim data As New DataTable()
        With JS_Common.JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spMatrixCom_Find"

            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@TransID", "SPC")
            .SqlParaAdd("@Where", Where)

            data = .ReturnDataTable
        End With

        ' Combo must be set when ComboX is Nothing; MenuID is copied from whichever combo was
        ' filled.
        If ComboX Is Nothing Then
            With Combo
                .ComboID = "SPC"
                .MenuID = "SPC"
                .DataSource = data
                MenuID = .MenuID
            End With
            If Not IsCreated Then
                IsCreated = True
                AddHandler Combo.DataRefresh, AddressOf DataLoad
                AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With ComboX
                .ComboID = "SPC"
                .MenuID = "SPC"
                .DataSource = data
                MenuID = .MenuID
            End With
            If Not IsCreated Then
                IsCreated = True
                AddHandler ComboX.DataRefresh, AddressOf DataLoad
                AddHandler ComboX.MenuItemClick, AddressOf MenuItemClick
            End If
        End If

    End Sub
    Private Sub MenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Option Compare Text makes these name matches case-insensitive; only mnuData acts, by
        ' reloading, while mnuAdd and mnuFind do nothing.
        Select Case sender.Name
            Case "mnuData" : DataLoad()
            Case "mnuAdd"
            Case "mnuFind"
        End Select
    End Sub
End Class
