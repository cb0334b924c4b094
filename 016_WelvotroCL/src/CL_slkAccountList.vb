' Keeps one account table in the shared JS_dtAcct, filled from CL_spAccountList_Find with
' unlocked, non-parent accounts. DataSet binds a caller-supplied table to the assigned search
' editor, with Search taking priority over SearchX. On its first call, DataSet subscribes to the
' editor's find and menu events. Both paths open a single-select picker and copy the chosen ID
' into the editor.
Option Compare Text
Imports Welvotro.Libs
Public Class CL_slkAccountList
   Public Property Search() As JS_Search
   Public Property SearchX() As JS_SearchX '[130821]

   Private Property GridID() As String
   Private Property MenuID() As String
   Private Property IsCreated() As Boolean

   Public Sub New()
      IsCreated = False
      Me.GridID = "LK.CLA"
      Me.MenuID = "CLA"
      ' When JS_dtAcct already holds a table, no query runs and this instance reuses the rows
      ' loaded earlier.
      If JS_dtAcct Is Nothing Then DataLoad()
   End Sub

   Private Sub DataLoad()
      Dim Where As String
      Where = " WHERE ((IsLocked=0) AND (IsParent=0))"
      With JS_SVR
         .SqlParaClear()
         .SqlCmdType = CommandType.StoredProcedure
         .SqlText = "CL_spAccountList_Find"
         .SqlParaAdd("@Where", Where)
         JS_dtAcct = .ReturnDataTable()
      End With
   End Sub

   ''' <summary>
   ''' Binds the table it is given rather than JS_dtAcct, so the caller decides which rows appear;
   ''' AccountID serves as both shown text and stored value.
   ''' </summary>
   Public Sub DataSet(ByVal data As DataTable)
      If Search Is Nothing = False Then
         With Search
            .GridID = GridID
            .MenuID = MenuID
            .Properties.DisplayMember = "AccountID"
            .Properties.ValueMember = "AccountID"
            .DataSource = data
         End With
         If IsCreated = False Then
            IsCreated = True
            AddHandler Search.DataFind, AddressOf ShowFind
            AddHandler Search.MenuItemClick, AddressOf MenuItemClick
         End If
      Else
         With SearchX
            .GridID = GridID
            .MenuID = MenuID
            .DisplayMember = "AccountID"
            .ValueMember = "AccountID"
            .DataSource = data
         End With
         If IsCreated = False Then
            IsCreated = True
            AddHandler SearchX.DataFind, AddressOf ShowFind
            AddHandler SearchX.MenuItemClick, AddressOf MenuItemClick
         End If
      End If
   End Sub

   Private Sub MenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
      Dim ID As Object
      ID = sender.Name
      ' Only the find item is handled, and no refresh handler is subscribed, so the editor itself
      ' never reloads the account table.
      If ID = "mnuFind" Then ShowFind()
   End Sub

   Private Sub ShowFind()
      Dim frm As New AP.AP_frmPrintList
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
      frm.Dispose()
   End Sub
End Class
