' Binds a job lookup control, a JS_Search or a JS_SearchX, to job rows held in the shared
' JS_dtJob, which is filled from CL_spJobList_Find with locked jobs excluded. The constructor
' fills that shared table only when it is still Nothing. The caller then passes a table to
' DataSet, which binds it and subscribes once to the control's refresh, find and menu events. A
' refresh request reloads JS_dtJob, and the control's IsRefresh flag lets that happen only once
' per control.
Option Compare Text
Imports Welvotro.Libs
Public Class CL_slkJobList

#Region " Property "
   Public Property Search As JS_Search
   Public Property SearchX As JS_SearchX

   Private Property GridID As String
   Private Property MenuID As String
   Private Property IsCreated As Boolean
#End Region

#Region " Set Property "
   Public Sub New()
      IsCreated = False
      GridID = "LK.CLJ"
      MenuID = "CLJ"

      ' JS_dtJob is shared, so only the first instance runs the query, and later instances start
      ' with the cached rows.
      If JS_dtJob Is Nothing Then
         DataLoad()
      End If
   End Sub

   Private Sub DataLoad()
      Dim Wh As String

      ' This filter is fixed, so the cached table only ever holds rows with IsLocked=0.
      Wh = " WHERE (IsLocked=0)"
      With JS_SVR
         .SqlParaClear()
         .SqlCmdType = CommandType.StoredProcedure
         .SqlText = "CL_spJobList_Find"
         .SqlParaAdd("@Where", Wh)
         JS_dtJob = .ReturnDataTable
      End With
   End Sub

   Private Sub DataRefresh()
      '//Find
      If Search IsNot Nothing Then        'AS Search
         ' Once the control's IsRefresh is True, later requests return at once, so the reload runs
         ' at most once unless that flag is cleared elsewhere.
         If Search.IsRefresh Then Exit Sub
      Else
         If SearchX.IsRefresh Then Exit Sub
      End If

      DataLoad()
      If Search IsNot Nothing Then        'AS Search
         Search.IsRefresh = True
      Else
         SearchX.IsRefresh = True
      End If
   End Sub

   ''' <summary>
   ''' Binds the given table with JobID as both the shown text and the value. Search wins when both
   ''' controls are set, and one of them must be set before the call.
   ''' </summary>
   Public Sub DataSet(data As DataTable)
      If Search IsNot Nothing Then
         With Search
            .GridID = GridID
            .MenuID = MenuID

            .Properties.DisplayMember = "JobID"
            .Properties.ValueMember = "JobID"
            .DataSource = data
         End With

         ' DataSet may be called more than once, and this flag stops each call from adding another
         ' set of handlers.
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

            .DisplayMember = "JobID"
            .ValueMember = "JobID"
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
#End Region

#Region " Command Handle "
   Private Sub MenuItemClick(ByVal sender As Object, e As EventArgs)
      ' Option Compare Text makes these matches case-insensitive. sender is late-bound and must
      ' expose Name.
      Select Case sender.Name
         Case "mnuData" : DataRefresh()
         Case "mnuFind" : ShowFind()
      End Select
   End Sub

   Private Sub ShowFind()
      Dim msg As New AP.AP_frmPrintList
      With msg
         .Listed.IsMultiSelect = False
         .Listed.ListID = MenuID
         .Listed.FilterID = MenuID
         .Listed.MenuID = MenuID
         ' A single-select picker keyed by MenuID "CLJ". Only OK writes EntryID back; Cancel
         ' leaves the control unchanged.
         If .ShowDialog() = DialogResult.OK Then
            If Search IsNot Nothing Then        'As search
               Search.Text = .EntryID
            Else
               SearchX.EditValue = .EntryID
            End If
         End If
      End With
      msg.Dispose()
   End Sub
#End Region

End Class
