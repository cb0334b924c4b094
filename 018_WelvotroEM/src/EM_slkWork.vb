' Fills a lookup control with work records from EM_spWork_Find, filtered by Where, using WorkID as
' both display and value. When Search is Nothing, SearchX takes its place. Handlers linking the
' control's refresh, find and menu events to DataLoad, ShowFind and MenuItemClick are attached
' once, on the first DataLoad. ShowFind lets the user pick a record from a list and copies its ID
' back into the control.
Option Compare Text
Imports System.Data
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports Welvotro.AP
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class EM_slkWork

#Region "Properties"
    Public Property Search As JS_Search
    Public Property SearchX As JS_SearchX
    Public Property Where As String = ""
    Public Property GridID As String = "LK.EWL"
    ''' <summary>
    ''' Shared by the search control and the picker in ShowFind as the identifier of this lookup.
    ''' </summary>
    Private Property MenuID As String = "EWL"
    Private Property IsCreated As Boolean = False
#End Region

#Region "Sub ItemLookup"
    Public Overridable Sub DataLoad()
        Dim dt As New DataTable
        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spWork_Find"
            .SqlParaAdd("@Where", Where)
            dt = .ReturnDataTable
        End With
        If Search IsNot Nothing Then
            With Search
                .GridID = Me.GridID
                .MenuID = Me.MenuID
                .IsMenuHide = True
                .Properties.DisplayMember = "WorkID"
                .Properties.ValueMember = "WorkID"
                .DataSource = dt
            End With
            ' IsCreated stops repeated DataLoad calls, such as those raised by DataRefresh, from
            ' attaching duplicate handlers.
            If Not IsCreated Then
                IsCreated = True
                AddHandler Search.DataRefresh, AddressOf DataLoad
                AddHandler Search.DataFind, AddressOf ShowFind
                AddHandler Search.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            ' Reached whenever Search is Nothing; SearchX is then assumed to be assigned.
            With SearchX
                .GridID = Me.GridID
                .MenuID = Me.MenuID
                .DisplayMember = "WorkID"
                .ValueMember = "WorkID"
                .DataSource = dt
            End With
            If Not IsCreated Then
                IsCreated = True
                AddHandler SearchX.DataRefresh, AddressOf DataLoad
                AddHandler SearchX.DataFind, AddressOf ShowFind
                AddHandler SearchX.MenuItemClick, AddressOf MenuItemClick
            End If
        End If
    End Sub
    Private Sub MenuItemClick(sender As Object, e As EventArgs)
        ' Late binding reads sender.Name at run time, and Option Compare Text makes the names
        ' match case-insensitively.
        Select Case sender.Name
            Case "mnuData" : DataLoad()
            Case "mnuFind" : ShowFind()
        End Select
    End Sub
    Private Sub ShowFind()
        ' Using disposes the picker once its choice has been copied back.
        Using _frm As New AP_frmPrintList
        With _frm
            .Listed.IsMultiSelect = False
            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID
            ' The keyword is stripped for the picker, so "WHERE IsLocked=0" is passed as "
            ' IsLocked=0".
            .Listed.Except = Replace(Where, "WHERE", "")
            If .ShowDialog() = DialogResult.OK Then
                If Me.Search IsNot Nothing Then
                    Me.Search.Text = .EntryID
                Else
                    Me.SearchX.EditValue = .EntryID
                End If
            End If
        End With
        End Using
    End Sub
#End Region

End Class
