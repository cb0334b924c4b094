' Caches unlocked cost rows from CL_spCostList_Find in the shared JS_dtCost and binds a
' caller-supplied table to the assigned search editor, Search before SearchX. The constructor
' queries only when JS_dtCost is Nothing. The first DataSet subscribes to the editor's refresh,
' find and menu events. A refresh reloads JS_dtCost and rebinds it, guarded by the editor's
' IsRefresh flag. Find opens a single-select picker whose chosen ID is written into the editor.
Option Compare Text
Imports Welvotro.Libs
Public Class CL_slkCostList
   Public Property Search() As JS_Search
   Public Property SearchX() As JS_SearchX '[130821]

   Private Property GridID() As String
   Private Property MenuID() As String
   Private Property IsCreated() As Boolean

   Public Sub New()
      IsCreated = False
      Me.GridID = "LK.CLC"
      Me.MenuID = "CLC"
      ' An existing JS_dtCost is reused as is, so constructing more instances adds no queries.
      If JS_dtCost Is Nothing Then DataLoad()
   End Sub

   Private Sub DataLoad()
      Dim Where As String
      Where = " WHERE (IsLocked=0)"
      With JS_SVR
         .SqlParaClear()
         .SqlCmdType = CommandType.StoredProcedure
         .SqlText = "CL_spCostList_Find"
         .SqlParaAdd("@Where", Where)
         JS_dtCost = .ReturnDataTable()
      End With
   End Sub

   Public Sub DataSet(ByVal data As DataTable)
      If Search Is Nothing = False Then
         With Search
            .GridID = GridID
            .MenuID = MenuID
            .Properties.DisplayMember = "CostID"
            .Properties.ValueMember = "CostID"
            .DataSource = data
         End With
         ' The guard also stops DataRefresh's own call back into DataSet from attaching a second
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
            .DisplayMember = "CostID"
            .ValueMember = "CostID"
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

   Private Sub MenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
      Dim ID As Object
      ID = sender.Name
      Select Case ID
         ' The mnuData menu item goes through the same IsRefresh guard as the editor's refresh
         ' event.
         Case "mnuData" : DataRefresh()
         Case "mnuFind" : ShowFind()
      End Select
   End Sub

   ''' <summary>
   ''' Reloads only while the editor's IsRefresh is False: the first call queries, rebinds and sets
   ''' the flag, and later calls return at once until the flag is cleared.
   ''' </summary>
   Private Sub DataRefresh()
      If Search Is Nothing = False Then
         If Search.IsRefresh Then Exit Sub
      Else
         If SearchX.IsRefresh Then Exit Sub
      End If
      ' DataLoad replaces JS_dtCost but does not rebind, so the new table is passed to DataSet
      ' again.
      Call DataLoad()
      DataSet(JS_dtCost)
      If Search Is Nothing = False Then
         Search.IsRefresh = True
      Else
         SearchX.IsRefresh = True
      End If
   End Sub

   Private Sub ShowFind()
      Using frm As New AP.AP_frmPrintList
      With frm
         .Listed.IsMultiSelect = False
         .Listed.ListID = MenuID
         .Listed.FilterID = MenuID
         .Listed.MenuID = MenuID
         If .ShowDialog() = DialogResult.OK Then
            If Search Is Nothing = False Then
               Search.Text = .EntryID
            Else
               SearchX.EditValue = .EntryID
            End If
         End If
      End With
      End Using
   End Sub
End Class
