' Binds ScrapID rows from CL_spPMscrap_Find, filtered by Where, to a lookup box, with Search
' taking priority over SearchX. The first DataLoad hooks the box's refresh, find and menu events
' to this class. Refreshing then reruns DataLoad, and finding opens a single-select list dialog
' keyed by MenuID. The dialog's selected EntryID is copied back into whichever box is bound.
Option Compare Text
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports Welvotro.Libs
Imports Welvotro.FR
Imports DevExpress.XtraGrid.Columns
Imports Welvotro.AP
Imports DevExpress.XtraGrid.Views.Grid

Public Class CL_slkPMscrap
#Region "01).Property"
    Property Search As JS_Search
    Property SearchX As JS_SearchX

    Property Where As String = ""
    Private Property GridID As String = "LK.CLPS"
    Private Property MenuID As String = "CLPS"

    ''' <summary>
    ''' Becomes True after the first DataLoad, so the three AddHandler calls run only once even
    ''' though DataLoad is rerun on every refresh.
    ''' </summary>
    Private Property IsCreated As Boolean = False
#End Region

#Region "03).Function"
    ''' <summary>
    ''' Each run replaces the bound table with a new one built from the current Where value.
    ''' </summary>
    Public Overridable Sub DataLoad()
        Dim dt As New DataTable
        With JS_Common.JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spPMscrap_Find"
            .SqlParaAdd("@Where", Where)
            dt = .ReturnDataTable()
        End With

        ' At least one of Search and SearchX must be assigned. When both are set, SearchX is
        ' ignored.
        If Search IsNot Nothing Then
            With Search
                .GridID = GridID
                .MenuID = MenuID

                .Properties.DisplayMember = "ScrapID"
                .Properties.ValueMember = "ScrapID"
                .DataSource = dt
            End With
            If IsCreated = False Then
                IsCreated = True
                AddHandler Search.DataRefresh, AddressOf DataLoad
                AddHandler Search.DataFind, AddressOf ShowFind
                AddHandler Search.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With SearchX
                .GridID = GridID
                .MenuID = MenuID

                .DisplayMember = "ScrapID"
                .ValueMember = "ScrapID"
                .DataSource = dt
            End With
            If IsCreated = False Then
                IsCreated = True
                AddHandler SearchX.DataRefresh, AddressOf DataLoad
                AddHandler SearchX.DataFind, AddressOf ShowFind
                AddHandler SearchX.MenuItemClick, AddressOf MenuItemClick
            End If
        End If
    End Sub

    Private Sub MenuItemClick(sender As Object, e As EventArgs)
        ' sender is read late-bound and must expose a Name. Any item other than mnuData or mnuFind
        ' is ignored.
        Select Case sender.Name
            Case "mnuData"
                DataLoad()
            Case "mnuFind"
                ShowFind()
        End Select
    End Sub

    Private Sub ShowFind()
        Using frm As New AP_frmPrintList
        With frm
            .Listed.IsMultiSelect = False
            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID
            ' Strips the keyword WHERE from the filter before passing it on. For example, " WHERE
            ' Qty>0" becomes "  Qty>0", and an empty Where passes through empty.
            .Listed.Except = Replace(Where, "WHERE", "")
            ' The box is updated only on OK. Search receives Text and SearchX receives EditValue.
            If .ShowDialog = DialogResult.OK Then
                If Search IsNot Nothing Then
                    Search.Text = .EntryID
                Else
                    SearchX.EditValue = .EntryID
                End If
            End If
        End With
        End Using
    End Sub
#End Region
End Class
