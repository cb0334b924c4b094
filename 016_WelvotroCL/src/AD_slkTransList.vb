' Loads TransID rows from the AD_spTransList_Find stored procedure, filtered by Where and the
' current JS_LangID, and binds the resulting table to whichever lookup box is set. No events are
' wired here, so the list only changes when a caller runs DataLoad again.
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports Welvotro.Libs
Imports Welvotro.FR
Imports DevExpress.XtraGrid.Columns

Public Class AD_slkTransList
#Region "01).Property"
    Property Search As JS_Search
    Property SearchX As JS_SearchX
    Property Where As String = ""

    Private Property GridID As String = "LK.ADT"
    Private Property MenuID As String = "ADT"
#End Region

#Region "03).Function"
    ''' <summary>
    ''' Each call runs a fresh query and swaps in a new DataTable. Where is passed through
    ''' unchanged, so an empty string sends an empty filter.
    ''' </summary>
    Public Overridable Sub DataLoad()
        Dim dt As New DataTable
        With JS_Common.JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spTransList_Find"
            .SqlParaAdd("@Where", Where)
            .SqlParaAdd("@LangID", JS_Common.JS_LangID)
            dt = .ReturnDataTable()
        End With

        ' Search wins when both boxes are set. If Search is Nothing, SearchX must be set, or the
        ' With block fails on a null reference.
        If Search IsNot Nothing Then
            With Search
                ' The box's menu is hidden. None of the other lookups here hide it, because they
                ' handle its items themselves.
                .IsMenuHide = True
                .GridID = GridID
                .MenuID = MenuID

                .Properties.DisplayMember = "TransID"
                .Properties.ValueMember = "TransID"
                .DataSource = dt
            End With
        Else
            With SearchX
                .IsMenuHide = True
                .GridID = GridID
                .MenuID = MenuID

                .DisplayMember = "TransID"
                .ValueMember = "TransID"
                .DataSource = dt
            End With
        End If
    End Sub
#End Region
End Class
