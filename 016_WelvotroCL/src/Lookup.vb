' Fills a search editor with lookup rows from a stored procedure and wires the editor's refresh,
' find and menu events back to reload or pick a row. Each class binds to Search when it is set and
' otherwise to SearchX, so one of the two must be assigned before loading. The chosen editor is
' bound with the ID column as both display and value member. Handlers are attached only on the
' first load, guarded by IsCreated. The find path opens a single-select list dialog and writes the
' chosen EntryID back into the editor.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports Welvotro.Libs

Public Class HR_slkEmp1List
 Public Property Search As JS_Search
 Public Property SearchX As JS_SearchX
 Public Property Where As String = "WHERE (E.IsLocked = 0)"
 Private Property GridID As String = "LK.HRE"
 Private Property IsCreated As Boolean = False
 Private Property Data As DataTable
 Public Property IsAllow As Boolean = False
 Public Property MenuID As String = "HRE"

#Region "METHODS AND FUNCTIONS"
 ''' <summary>
 ''' SqlParaClear runs first because JS_SVR is shared, so parameters from an earlier command would
 ''' otherwise be sent with this one.
 ''' </summary>
 Private Sub DataGet()
  With JS_SVR
   .SqlParaClear()
   .SqlCmdType = CommandType.StoredProcedure
   .SqlText = "HR_spEmpList_Find"
   .SqlParaAdd("@UserID", JS_LoginID)
   .SqlParaAdd("@MenuID", MenuID)
   .SqlParaAdd("@IsAllow", IsAllow)
   .SqlParaAdd("@Where", Where)
   Data = .ReturnDataTable()
  End With
 End Sub

 ''' <summary>
 ''' Re-queries and rebinds on every call; if Search and SearchX are both Nothing, the Else branch
 ''' fails on SearchX.
 ''' </summary>
 Public Sub DataSet()
  DataGet()

  If Search IsNot Nothing Then
   With Search
    .GridID = GridID
    .MenuID = MenuID
    .Properties.DisplayMember = "EmpID"
    .Properties.ValueMember = "EmpID"
    .DataSource = Data
   End With

   ' DataRefresh calls back into DataSet, so without this guard each refresh would attach another
   ' copy of every handler.
   If Not IsCreated Then
    IsCreated = True
    AddHandler Search.DataRefresh, AddressOf DataRefresh
    AddHandler Search.DataFind, AddressOf ShowFind
    AddHandler Search.MenuItemClick, AddressOf MenuItemClick
   End If
  Else
   With SearchX
    .GridID = GridID
    .MenuID = MenuID
    .DisplayMember = "EmpID"
    .ValueMember = "EmpID"
    .DataSource = Data
   End With

   If Not IsCreated Then
    IsCreated = True
    AddHandler SearchX.DataRefresh, AddressOf DataRefresh
    AddHandler SearchX.DataFind, AddressOf ShowFind
    AddHandler SearchX.MenuItemClick, AddressOf MenuItemClick
   End If
  End If
 End Sub

 ''' <summary>
 ''' IsRefresh acts as a gate: when already True the reload is skipped, and after a reload it is set
 ''' True; this class never sets it back to False.
 ''' </summary>
 Private Sub DataRefresh()
  If Search IsNot Nothing Then
   If Search.IsRefresh Then Return
  Else
   If SearchX.IsRefresh Then Return
  End If

  DataSet()
  If Search IsNot Nothing Then
   Search.IsRefresh = True
  Else
   SearchX.IsRefresh = True
  End If
 End Sub

 Private Sub MenuItemClick(sender As Object, e As EventArgs)
  ' sender is Object, so Name is resolved late, and Option Compare Text makes the match
  ' case-insensitive; unlisted item names do nothing.
  Select Case sender.Name
   Case "mnuData" : DataRefresh()
   Case "mnuFind" : ShowFind()
  End Select
 End Sub

 ''' <summary>
 ''' The form is disposed explicitly because a form shown with ShowDialog is not disposed when it
 ''' closes.
 ''' </summary>
 Private Sub ShowFind()
  With New AP.AP_frmPrintList
   .Listed.IsMultiSelect = False
   .Listed.ListID = MenuID
   .Listed.FilterID = MenuID
   .Listed.MenuID = MenuID

   If .ShowDialog() = DialogResult.OK Then
    If Search IsNot Nothing Then
     ' Search takes the ID through Text, while SearchX takes it through EditValue.
     Search.Text = .EntryID
    Else
     SearchX.EditValue = .EntryID
    End If
   End If
   .Dispose()
  End With
 End Sub
#End Region
End Class

''' <summary>
''' Keeps its rows in the shared JS_dtEmp2 rather than in the instance, and queries with an empty
''' menu ID and IsAllow False.
''' </summary>
Public Class HR_slkEmp2List
 Public Property Search As JS_Search
 Public Property SearchX As JS_SearchX
 Public Property Where As String = "WHERE (E.IsLocked = 0)"
 Private Property GridID As String = "LK.HRE"
 Private Property IsCreated As Boolean = False

#Region "METHODS AND FUNCTIONS"
 Public Sub New()
  ' Queries only while the shared table is empty, so later instances reuse the rows loaded by the
  ' first one.
  If JS_dtEmp2 Is Nothing Then DataGet()
 End Sub

 Public Sub DataGet()
  With JS_SVR
   .SqlParaClear()
   .SqlCmdType = CommandType.StoredProcedure
   .SqlText = "HR_spEmpList_Find"
   .SqlParaAdd("@UserID", JS_LoginID)
   .SqlParaAdd("@MenuID", "")
   .SqlParaAdd("@IsAllow", False)
   .SqlParaAdd("@Where", Where)
   JS_dtEmp2 = .ReturnDataTable()
  End With
 End Sub

 ''' <summary>
 ''' Does not query; it binds whatever table the caller passes, typically JS_dtEmp2, hides the
 ''' editor menu and wires no find handler.
 ''' </summary>
 Public Sub DataSet(data As DataTable)
  If Search IsNot Nothing Then
   With Search
    .GridID = GridID
    .IsMenuHide = True
    .Properties.DisplayMember = "EmpID"
    .Properties.ValueMember = "EmpID"
    .DataSource = data
   End With

   If Not IsCreated Then
    IsCreated = True
    AddHandler Search.DataRefresh, AddressOf DataRefresh
    AddHandler Search.MenuItemClick, AddressOf MenuItemClick
   End If
  Else
   With SearchX
    .GridID = GridID
    .IsMenuHide = True
    .DisplayMember = "EmpID"
    .ValueMember = "EmpID"
    .DataSource = data
   End With

   If Not IsCreated Then
    IsCreated = True
    AddHandler SearchX.DataRefresh, AddressOf DataRefresh
    AddHandler SearchX.MenuItemClick, AddressOf MenuItemClick
   End If
  End If
 End Sub

 Private Sub DataRefresh()
  If Search IsNot Nothing Then
   If Search.IsRefresh Then Return
  Else
   If SearchX.IsRefresh Then Return
  End If

  ' Reloads the shared table before rebinding, so the passed table here is the freshly queried
  ' one.
  DataGet()
  DataSet(JS_dtEmp2)
  If Search IsNot Nothing Then
   Search.IsRefresh = True
  Else
   SearchX.IsRefresh = True
  End If
 End Sub

 Private Sub MenuItemClick(sender As Object, e As EventArgs)
  Select Case sender.Name
   Case "mnuData" : DataRefresh()
   ' Matched but does nothing, because this lookup has no find dialog.
   Case "mnuFind"
  End Select
 End Sub
#End Region
End Class

''' <summary>
''' DataLoad both queries and binds and is itself the DataRefresh handler, so refreshes here are not
''' gated by IsRefresh.
''' </summary>
Public Class HT_slkShiftList
 Public Property Search As JS_Search
 Public Property SearchX As JS_SearchX
 Public Property Where As String = ""
 Private Property GridID As String = "LK.HTS"
 Private Property MenuID As String = "HTS"
 Private Property IsCreated As Boolean = False

#Region "METHODS AND FUNCTIONS"
 ''' <summary>
 ''' Overridable, so a derived class can replace the query and binding while the handlers wired here
 ''' still call the override.
 ''' </summary>
 Public Overridable Sub DataLoad()
  Dim data As New DataTable

  With JS_SVR
   .SqlParaClear()
   .SqlCmdType = CommandType.StoredProcedure
   .SqlText = "HT_spShiftList_Find"
   .SqlParaAdd("@Where", Where)
   data = .ReturnDataTable()
  End With

  If Search IsNot Nothing Then
   With Search
    .GridID = GridID
    .MenuID = MenuID
    .IsMenuHide = True
    .Properties.DisplayMember = "ShiftID"
    .Properties.ValueMember = "ShiftID"
    .DataSource = data
   End With

   If Not IsCreated Then
    IsCreated = True
    AddHandler Search.DataRefresh, AddressOf DataLoad
    AddHandler Search.DataFind, AddressOf ShowFind
    AddHandler Search.MenuItemClick, AddressOf MenuItemClick
   End If
  Else
   With SearchX
    .GridID = GridID
    .MenuID = MenuID
    .IsMenuHide = True
    .DisplayMember = "ShiftID"
    .ValueMember = "ShiftID"
    .DataSource = data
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
  Select Case sender.Name
   Case "mnuData" : DataLoad()
   Case "mnuFind" : ShowFind()
  End Select
 End Sub

 Private Sub ShowFind()
  With New AP.AP_frmPrintList
   .Listed.IsMultiSelect = False
   .Listed.ListID = MenuID
   .Listed.FilterID = MenuID
   .Listed.MenuID = MenuID
   ' Except gets Where without its keyword, for example "WHERE (A = 1)" becomes " (A = 1)"; an
   ' empty Where stays empty.
   .Listed.Except = Replace(Where, "WHERE", "")

   If .ShowDialog() = DialogResult.OK Then
    If Search IsNot Nothing Then
     Search.Text = .EntryID
    Else
     SearchX.EditValue = .EntryID
    End If
   End If
   .Dispose()
  End With
 End Sub
#End Region
End Class

''' <summary>
''' Same load, bind and find pattern as the shift lookup, but the editor menu is left visible.
''' </summary>
Public Class DM_slkCredit
 Public Property Search As JS_Search
 Public Property SearchX As JS_SearchX
 Public Property Where As String = ""
 Private Property GridID As String = "LK.DMC"
 Private Property MenuID As String = "DMC"
 Private Property IsCreated As Boolean = False

#Region "METHODS AND FUNCTIONS"
 Public Overridable Sub DataLoad()
  Dim data As New DataTable

  With JS_SVR
   .SqlParaClear()
   .SqlCmdType = CommandType.StoredProcedure
   .SqlText = "DM_spCredit_Find"
   .SqlParaAdd("@Where", Where)
   data = .ReturnDataTable()
  End With

  If Search IsNot Nothing Then
   With Search
    .GridID = GridID
    .MenuID = MenuID
    .Properties.DisplayMember = "CreditID"
    .Properties.ValueMember = "CreditID"
    .DataSource = data
   End With

   If Not IsCreated Then
    IsCreated = True
    AddHandler Search.DataRefresh, AddressOf DataLoad
    AddHandler Search.DataFind, AddressOf ShowFind
    AddHandler Search.MenuItemClick, AddressOf MenuItemClick
   End If
  Else
   With SearchX
    .GridID = GridID
    .MenuID = MenuID
    .DisplayMember = "CreditID"
    .ValueMember = "CreditID"
    .DataSource = data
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
  Select Case sender.Name
   Case "mnuData" : DataLoad()
   ' mnuAdd is explicitly ignored so that it falls through to no action.
   Case "mnuAdd" : Return
   Case "mnuFind" : ShowFind()
  End Select
 End Sub

 Private Sub ShowFind()
  With New AP.AP_frmPrintList
   .Listed.IsMultiSelect = False
   .Listed.ListID = MenuID
   .Listed.FilterID = MenuID
   .Listed.MenuID = MenuID
   ' Strips the keyword the same way as the shift lookup, so the dialog's exclusion filter mirrors
   ' the lookup's own Where.
   .Listed.Except = Replace(Where, "WHERE", "")

   If .ShowDialog() = DialogResult.OK Then
    If Search IsNot Nothing Then
     Search.Text = .EntryID
    Else
     SearchX.EditValue = .EntryID
    End If
   End If
   .Dispose()
  End With
 End Sub
#End Region
End Class
