' Binds a district lookup control, either a JS_Search or a JS_SearchX, to rows from the
' CL_spDistrictList_Find stored procedure, filtered by Where, and routes the control's refresh,
' find and menu events back into this class. DataLoad both fetches and binds, so it also serves as
' the refresh handler. ShowFind opens a picker list and writes the chosen ID into whichever
' control is in use. Search is checked first, so set one of Search or SearchX before calling
' DataLoad.
Option Compare Text
Imports Welvotro.Libs
Public Class CL_slkDistrictList

#Region " Property "
   Public Property Search As JS_Search
   Public Property SearchX As JS_SearchX

   Public Property Where As String

   Private Property GridID As String
   Private Property MenuID As String
   Private Property IsCreated As Boolean
#End Region

#Region " Set Property "
   Public Sub New()
      IsCreated = False
      Where = ""
      GridID = "LK.CLQ"
      MenuID = "CLQ"
   End Sub

   ''' <summary>
   ''' Every call runs the query again and replaces the control's DataSource, so a refresh always
   ''' shows current rows for the present Where.
   ''' </summary>
   Public Overridable Sub DataLoad()
      Dim data As New DataTable

      With JS_SVR
         .SqlParaClear()
         .SqlCmdType = CommandType.StoredProcedure
         .SqlText = "CL_spDistrictList_Find"
         .SqlParaAdd("@Where", Where)
         data = .ReturnDataTable
      End With
      If Search IsNot Nothing Then        'AS Search
         With Search
            .GridID = GridID
            .MenuID = MenuID

            .Properties.DisplayMember = "DistrictID"
            .Properties.ValueMember = "DistrictID"
            .DataSource = data
         End With

         ' DataLoad runs again on every refresh, so this flag keeps the handlers from being added
         ' twice. Without it, one event would fire several reloads.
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

            .DisplayMember = "DistrictID"
            .ValueMember = "DistrictID"
            .DataSource = data
         End With

         If IsCreated = False Then
            IsCreated = True
            AddHandler SearchX.DataRefresh, AddressOf DataLoad
            AddHandler SearchX.DataFind, AddressOf ShowFind
            AddHandler SearchX.MenuItemClick, AddressOf MenuItemClick
         End If
      End If
   End Sub
#End Region

#Region " Command Handle "
   Private Sub MenuItemClick(ByVal sender As Object, e As EventArgs)
      ' sender is late-bound and must expose Name. Option Compare Text makes "MNUDATA" match as
      ' well, and any other name is ignored.
      Select Case sender.Name
         Case "mnuData" : DataLoad()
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
         ' Replace follows Option Compare Text, so WHERE in any casing is removed: " WHERE
         ' (IsLocked=0)" becomes "  (IsLocked=0)".
         .Listed.Except = Replace(Where, "WHERE", "")
         ' Only an OK result changes the control: Search gets the ID through Text, SearchX through
         ' EditValue.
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
