' Fills a lookup control with service records from EM_spService_Find, filtered by Where, with
' ServiceID both shown and returned. Search is used when set, otherwise SearchX. Their refresh,
' find and menu events are wired back to DataLoad, ShowFind and MenuItemClick only on the first
' DataLoad. ShowFind opens a picker list and writes the chosen ID back into whichever control is
' in use.
Option Compare Text
Imports System.Data
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports Welvotro.AP
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class EM_slkService

#Region "Properties"
    Public Property Search As JS_Search
    Public Property SearchX As JS_SearchX
    Public Property Where As String = ""
    Public Property GridID As String = "LK.EJL"
    ''' <summary>
    ''' MenuID names this lookup to the search control and to the picker list in ShowFind.
    ''' </summary>
    Private Property MenuID As String = "EJL"
    Private Property IsCreated As Boolean = False
#End Region

#Region "Sub ItemLookup"
    Public Overridable Sub DataLoad()
        Dim dt As New DataTable
        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spService_Find"
            .SqlParaAdd("@Where", Where)
            dt = .ReturnDataTable
        End With
        If Search IsNot Nothing Then
            With Search
                .GridID = Me.GridID
                .MenuID = Me.MenuID
                .IsMenuHide = True
                .Properties.DisplayMember = "ServiceID"
                .Properties.ValueMember = "ServiceID"
                .DataSource = dt
            End With
            ' Without this guard each reload, including those raised through DataRefresh, would
            ' attach another set of handlers.
            If Not IsCreated Then
                IsCreated = True
                AddHandler Search.DataRefresh, AddressOf DataLoad
                AddHandler Search.DataFind, AddressOf ShowFind
                AddHandler Search.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            ' SearchX is used without a null check, so one of the two controls must be assigned
            ' before DataLoad.
            With SearchX
                .GridID = Me.GridID
                .MenuID = Me.MenuID
                .DisplayMember = "ServiceID"
                .ValueMember = "ServiceID"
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
        ' sender.Name is resolved late-bound at run time; under Option Compare Text the menu names
        ' match regardless of case.
        Select Case sender.Name
            Case "mnuData" : DataLoad()
            Case "mnuFind" : ShowFind()
        End Select
    End Sub
    Private Sub ShowFind()
        Using _frm As New AP_frmPrintList
        With _frm
            .Listed.IsMultiSelect = False
            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID
            ' The picker gets the filter without its keyword, e.g. "WHERE IsLocked=0" becomes "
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
