' Loads user rows from the AD_spUserList_Find stored procedure, filtered by Where, and binds them
' to whichever search editor is assigned, with Search taking priority over SearchX. DataLoad fills
' the editor on every call. Only on its first run does it subscribe to the editor's refresh, find
' and menu events. Later refreshes then re-enter DataLoad, and find requests open a picker dialog
' whose chosen ID is written back into the same editor.
Option Compare Text
Imports Welvotro.Libs
Public Class AD_slkUserList
   Public Property Search() As JS_Search
   Public Property SearchX() As JS_SearchX '[130821]
   Public Property Where() As String

   Private Property GridID() As String
   Private Property MenuID() As String
   Private Property IsCreated() As Boolean

   Public Sub New()
      IsCreated = False
      Me.Where = ""
      Me.GridID = "LK.ADU"
      Me.MenuID = "ADU"
   End Sub

   Public Overridable Sub DataLoad()
      Dim dt As New DataTable
      With JS_SVR
         .SqlParaClear()
         .SqlCmdType = CommandType.StoredProcedure
         .SqlText = "AD_spUserList_Find"
         .SqlParaAdd("@Where", Where)
         dt = .ReturnDataTable()
      End With
      If Search Is Nothing = False Then
         With Search
            .GridID = GridID
            .MenuID = MenuID
            .IsMenuHide = True
            .Properties.DisplayMember = "UserID"
            .Properties.ValueMember = "UserID"
            .DataSource = dt
         End With
         ' IsCreated stops a second subscription when DataLoad re-runs from a refresh; without it
         ' each refresh would add one more handler and reload the table once per earlier call.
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
            .DisplayMember = "UserID"
            .ValueMember = "UserID"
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

   Private Sub MenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
      Dim ID As Object
      ID = sender.Name
      ' Under Option Compare Text these labels match the menu item's Name regardless of letter
      ' case.
      Select Case ID
         Case "mnuData" : DataLoad()
         Case "mnuFind" : ShowFind()
      End Select
   End Sub

   Private Sub ShowFind()
      Using frm As New AP.AP_frmPrintList
      With frm
         .Listed.IsMultiSelect = False
         .Listed.ListID = MenuID
         .Listed.FilterID = MenuID
         .Listed.MenuID = MenuID
         ' The dialog gets the filter without its WHERE keyword, e.g. " WHERE (IsLocked=0)"
         ' becomes "  (IsLocked=0)".
         .Listed.Except = Replace(Where, "WHERE", "")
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
