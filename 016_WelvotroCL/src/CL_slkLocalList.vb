' Keeps one shared table of unlocked LocalID rows in JS_Common.JS_dtLocal and binds it to a lookup
' box. The constructor queries only while that shared table is Nothing, so later instances reuse
' the cached rows. Callers then hand a table to DataSet, which binds it and, on its first call,
' wires the box's refresh, find and menu events. DataRefresh reloads the cache and rebinds, but it
' stops early while the box's IsRefresh is True and sets that flag afterwards. This allows one
' reload until something else clears the flag.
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

Public Class CL_slkLocalList
#Region "01). Property"
    Property Search As JS_Search
    Property SearchX As JS_SearchX

    Private Property GridID As String = "LK.CLL"
    Private Property MenuID As String = "CLL"

    Private Property IsCreated As Boolean = False
#End Region

    ''' <summary>
    ''' The constructor only fills the cache and binds nothing. DataSet must still be called,
    ''' normally with JS_Common.JS_dtLocal.
    ''' </summary>
    Sub New()
        If JS_Common.JS_dtLocal Is Nothing Then
            Call DataLoad()
        End If
    End Sub
#Region "02) FUNCTION"
    ''' <summary>
    ''' Assigns a new table to the shared field instead of refilling the old one. Boxes bound
    ''' earlier keep showing the previous rows until they are rebound.
    ''' </summary>
    Private Sub DataLoad()
        ' The filter is fixed. This class has no Where property, so callers cannot narrow the
        ' list.
        Dim Where As String = " WHERE (IsLocked=0)"

        With JS_Common.JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spLocalList_Find"
            .SqlParaAdd("@Where", Where)
            JS_Common.JS_dtLocal = .ReturnDataTable()
        End With
    End Sub

    Sub DataSet(data As DataTable)
        If Search IsNot Nothing Then
            With Search
                .GridID = GridID
                .MenuID = MenuID
                .Properties.DisplayMember = "LocalID"
                .Properties.ValueMember = "LocalID"
                .DataSource = data
            End With
            ' The flag makes later DataSet calls, including the one inside DataRefresh, rebind
            ' without attaching the handlers again.
            If IsCreated = False Then
                IsCreated = True
                AddHandler Search.DataRefresh, AddressOf DataRefresh
                AddHandler Search.DataFind, AddressOf ShowFind
                AddHandler Search.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With SearchX
                .GridID = GridID
                .MenuID = MenuID
                .DisplayMember = "LocalID"
                .ValueMember = "LocalID"
                .DataSource = data
            End With
            If IsCreated = False Then
                IsCreated = True
                AddHandler SearchX.DataRefresh, AddressOf DataRefresh
                AddHandler SearchX.DataFind, AddressOf ShowFind
                AddHandler SearchX.MenuItemClick, AddressOf MenuItemClick
            End If
        End If
    End Sub

    Private Sub DataRefresh()
        If Search IsNot Nothing Then
            ' Whichever box is in use decides the guard, the same way DataSet picks it.
            If Search.IsRefresh = True Then Exit Sub
        Else
            If SearchX.IsRefresh = True Then Exit Sub
        End If

        ' Replaces JS_dtLocal with a new table and rebinds this box to it.
        Call DataLoad()
        ' Order matters: DataLoad replaces the shared reference first, so DataSet binds the new
        ' table rather than the stale one.
        Call DataSet(JS_Common.JS_dtLocal)

        If Search IsNot Nothing Then
            Search.IsRefresh = True
        Else
            SearchX.IsRefresh = True
        End If

    End Sub

    Private Sub MenuItemClick(sender As Object, e As EventArgs)
        Select Case sender.Name
            Case "mnuData"
                DataRefresh()
            Case "mnuFind"
                ShowFind()
        End Select
    End Sub

    ''' <summary>
    ''' Unlike the other lookups, no Except filter is passed here, since this class keeps no Where.
    ''' </summary>
    Private Sub ShowFind()
        Using frm As New AP_frmPrintList
        With frm
            .Listed.IsMultiSelect = False
            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID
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
