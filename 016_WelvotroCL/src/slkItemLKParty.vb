' Wraps four lookup lists (objects, departments, items and item colours) around either a JS_Search
' or a JS_SearchX editor. Each class fills a shared module-level table (JS_dtObject, JS_dtDepart,
' JS_dtItem or JS_dtColor) from a stored procedure through JS_SVR. The constructor loads that
' table only while it is still Nothing. The caller assigns Search or SearchX and then passes a
' table to DataSet, which binds it and, on its first call only, subscribes the editor's refresh,
' menu and, where the list offers them, add and find events back to the class. Refresh requests
' are gated by the editor's IsRefresh flag, and the add and find dialogs write the chosen ID back
' into whichever editor is in use.
Option Compare Text
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports Welvotro.Libs
Imports Welvotro.AP
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>
''' Object lookup keyed by ObjectID, using LK.CLO as grid key and CLO as menu, permission and list
''' key; it answers refresh, add and find requests.
''' </summary>
Public Class CL_slkObjectList

    '=========================================================================================================
    Public Property Search() As JS_Search
    ''' <summary>
    ''' Used only when Search is Nothing, because most methods test Search first; ShowAdd is the
    ''' exception and tests SearchX first.
    ''' </summary>
    Public Property SearchX As JS_SearchX
    Private Property GridID As String
    ''' <summary>
    ''' Serves as the editor's MenuID and also as the permission key in ShowAdd and as the list,
    ''' filter and menu key in ShowFind.
    ''' </summary>
    Private Property MenuID As String
    ''' <summary>
    ''' Becomes True on the first DataSet call so the event handlers are attached once; without it
    ''' every DataSet call would add another subscription and each event would run its handler that
    ''' many times.
    ''' </summary>
    Private Property IsCreated As Boolean
    '=========================================================================================================
    Public Sub New()
        IsCreated = False
        GridID = "LK.CLO"
        MenuID = "CLO"

        ' The table is shared, so only the first instance queries the server and later instances
        ' reuse the cached rows. The constructor never binds anything, so DataSet must still be
        ' called with a table.
        If JS_dtObject Is Nothing Then DataLoad()
    End Sub
    '=========================================================================================================
    Public Sub DataLoad()
        '-----------------------------------------------------------------------------------------------------
        Dim sW As String = " WHERE (IsLocked=0)"
        '........................................................................................................
        With JS_SVR
            ' JS_SVR is shared, so parameters left by an earlier call are cleared before this
            ' call's two are added.
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spObjectList_Find"
            ' @iSPC is sent as 0 and @Where carries the filter text on IsLocked=0; the stored
            ' procedure decides how it applies them.
            .SqlParaAdd("@iSPC", 0)
            .SqlParaAdd("@Where", sW)
            ' Only the shared variable is replaced. An editor already bound keeps the DataTable it
            ' was given until DataSet is called again with the new one.
            JS_dtObject = .ReturnDataTable
        End With
        '........................................................................................................
    End Sub
    '=========================================================================================================
    Public Sub DataSet(ByVal data As DataTable)
        '-----------------------------------------------------------------------------------------------------
        If Search IsNot Nothing Then
            ' Search takes precedence: if it is set, SearchX is ignored. One of the two must be
            ' assigned before this call, since the Else branch uses SearchX unchecked.
            With Search
                .GridID = GridID
                .MenuID = MenuID
                ' ObjectID is both the shown text and the stored value, so the editor's value is
                ' the ID itself.
                .Properties.DisplayMember = "ObjectID"
                .Properties.ValueMember = "ObjectID"
                .DataSource = data
            End With
            ' Handlers are attached to whichever editor is bound at the first call; later calls
            ' only rebind data.
            If Not IsCreated Then
                IsCreated = True
                AddHandler Search.DataRefresh, AddressOf DataRefresh
                AddHandler Search.DataAdd, AddressOf ShowAdd
                AddHandler Search.DataFind, AddressOf ShowFind
                AddHandler Search.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With SearchX
                .GridID = GridID
                .MenuID = MenuID
                .DisplayMember = "ObjectID"
                .ValueMember = "ObjectID"
                .DataSource = data
            End With
            If Not IsCreated Then
                IsCreated = True
                AddHandler SearchX.DataRefresh, AddressOf DataRefresh
                AddHandler SearchX.DataAdd, AddressOf ShowAdd
                AddHandler SearchX.DataFind, AddressOf ShowFind
                AddHandler SearchX.MenuItemClick, AddressOf MenuItemClick
            End If
        End If
        '........................................................................................................
    End Sub
    '=========================================================================================================
    Private Sub DataRefresh()
        '-----------------------------------------------------------------------------------------------------
        If Search IsNot Nothing Then
            ' A request is dropped while IsRefresh is already True. This class only ever sets the
            ' flag and never clears it, so after one reload every later request from the editor
            ' returns here.
            If Search.IsRefresh Then Return
        Else
            If SearchX.IsRefresh Then Return
        End If
        '........................................................................................................
        DataLoad()
        '........................................................................................................
        If Search IsNot Nothing Then
            ' The reload only refills JS_dtObject; putting the new rows into the editor is left to
            ' a DataSet call.
            Search.IsRefresh = True
        Else
            SearchX.IsRefresh = True
        End If
    End Sub
    '=========================================================================================================
    Private Sub MenuItemClick(ByVal sender As Object, ByVal e As EventArgs)
        ' Option Compare Text makes these matches case-insensitive, so an item named MNUDATA also
        ' refreshes. sender is late-bound and must expose a Name member, and names other than the
        ' three listed do nothing.
        Select Case sender.Name
            Case "mnuData" : DataRefresh()
            Case "mnuAdd" : ShowAdd()
            Case "mnuFind" : ShowFind()
        End Select
    End Sub
    '=========================================================================================================
    Private Sub ShowAdd()
        '-----------------------------------------------------------------------------------------------------
        Dim mnuAllow As New JS_MenuAllow
        ' Permissions are checked for menu CLO, the logged-in user and every branch ("%"); if
        ' AllowGet leaves IsRun False, the method returns before any form is created.
        With mnuAllow
            .MenuID = MenuID
            .UserID = JS_LoginID
            .BranchID = "%"
            .AllowGet()
            If Not .IsRun Then Return
            '....................................................................................................
            Dim frm As New CL_frmObjectList
            With frm
                ' The form receives the same JS_MenuAllow object, and on OK the new entry's ID is
                ' read back from its ParaFR.
                .MenuAllow = mnuAllow
                If .ShowDialog = DialogResult.OK Then
                    ' SearchX is tested first here, so when both editors are assigned, the new ID
                    ' goes to SearchX rather than Search.
                    If SearchX Is Nothing Then
                        Search.AddID = .MenuAllow.ParaFR.EntryID
                    Else
                        SearchX.AddID = .MenuAllow.ParaFR.EntryID
                    End If
                End If
            End With
        End With
        '........................................................................................................
    End Sub
    '=========================================================================================================
    Private Sub ShowFind()
        '-----------------------------------------------------------------------------------------------------
        Dim frm As New AP_frmPrintList
        With frm
            ' Single selection keeps EntryID to one ID; the list, its filter and its menu all use
            ' the CLO key.
            .Listed.IsMultiSelect = False
            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID
            '....................................................................................................
            If .ShowDialog = DialogResult.OK Then
                ' Search receives the chosen ID through Text, while SearchX receives it through
                ' EditValue.
                If Search IsNot Nothing Then
                    Search.Text = .EntryID
                Else
                    SearchX.EditValue = .EntryID
                End If
            End If
        End With
        ' A form shown with ShowDialog is not disposed on close, so it is released here whatever
        ' the dialog result was.
        frm.Dispose()
        '........................................................................................................
    End Sub
    '=========================================================================================================
End Class

''' <summary>
''' Department lookup keyed by ObjectID, using LK.ADD and ADD as keys; it answers only refresh, and
''' by default binds only rows flagged IsAllow.
''' </summary>
Public Class CL_slkDepartList

    '=========================================================================================================
    Public Property Search() As JS_Search
    Public Property SearchX As JS_SearchX
    ''' <summary>
    ''' Defaults to True. When True, DataSet binds only rows whose IsAllow column is True; when
    ''' False, it binds the given table unchanged. It must be set before DataSet runs to take
    ''' effect.
    ''' </summary>
    Public Property IsAllow As Boolean
    Private Property GridID As String
    Private Property MenuID As String
    Private Property IsCreated As Boolean
    '=========================================================================================================
    Public Sub New()
        GridID = "LK.ADD"
        MenuID = "ADD"
        IsCreated = False
        IsAllow = True

        ' As in the other lists, only the first instance loads the shared table.
        If JS_dtDepart Is Nothing Then DataLoad()
    End Sub
    '=========================================================================================================
    Private Sub DataLoad()
        '-----------------------------------------------------------------------------------------------------
        With JS_SVR
            ' Departments are loaded through CL_spObjectDepart_Load for the logged-in user; unlike
            ' the other lists, no filter text is sent.
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spObjectDepart_Load"
            .SqlParaAdd("@UserID", JS_LoginID)
            JS_dtDepart = .ReturnDataTable
        End With
        '........................................................................................................
    End Sub
    '=========================================================================================================
    Private Sub DataRefresh()
        '-----------------------------------------------------------------------------------------------------
        If Search IsNot Nothing Then
            ' The same one-way IsRefresh gate as the other lists applies: once this class has set
            ' the flag, later requests return here.
            If Search.IsRefresh Then Return
        Else
            If SearchX.IsRefresh Then Return
        End If
        '........................................................................................................
        DataLoad()
        ' Unlike CL_slkObjectList, the fresh table is rebound at once. DataSet reapplies the
        ' IsAllow filter but does not attach handlers again, because IsCreated is already True.
        DataSet(JS_dtDepart)
        '........................................................................................................
        If Search IsNot Nothing Then
            Search.IsRefresh = True
        Else
            SearchX.IsRefresh = True
        End If
    End Sub
    '=========================================================================================================
    Public Sub DataSet(ByVal data As DataTable)
        '-----------------------------------------------------------------------------------------------------
        Dim dt As DataTable
        If IsAllow Then
            ' Field(Of Boolean) throws on a DBNull cell, so every row needs a value in IsAllow.
            ' For example, rows A (True), B (False) and C (True) leave A and C to be bound.
            Dim query = From row In data.AsEnumerable()
                        Where row.Field(Of Boolean)("IsAllow")
                        Select row
            ' The filtered rows and the source table are both handed to JS_Data.JS_Linq2Table, and
            ' its result, not data, is what gets bound.
            dt = JS_Data.JS_Linq2Table(query, data)
        Else
            ' With IsAllow False, the table passed in is bound directly, with all its rows.
            dt = data
        End If
        '........................................................................................................
        If Search IsNot Nothing Then
            With Search
                ' IsMenuHide is set for this list on either editor; only refresh and menu handlers
                ' are wired below, with no add or find.
                .IsMenuHide = True
                .GridID = GridID
                .MenuID = MenuID
                .Properties.DisplayMember = "ObjectID"
                .Properties.ValueMember = "ObjectID"
                .DataSource = dt
            End With
            If Not IsCreated Then
                IsCreated = True
                AddHandler Search.DataRefresh, AddressOf DataRefresh
                AddHandler Search.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With SearchX
                .IsMenuHide = True
                .GridID = GridID
                .MenuID = MenuID
                .DisplayMember = "ObjectID"
                .ValueMember = "ObjectID"
                .DataSource = dt
            End With
            If Not IsCreated Then
                IsCreated = True
                AddHandler SearchX.DataRefresh, AddressOf DataRefresh
                AddHandler SearchX.MenuItemClick, AddressOf MenuItemClick
            End If
        End If
        '........................................................................................................
    End Sub
    '=========================================================================================================
    Private Sub MenuItemClick(ByVal sender As Object, ByVal e As EventArgs)
        ' Only mnuData is handled; any other menu name is ignored.
        Select Case sender.Name
            Case "mnuData" : DataRefresh()
        End Select
    End Sub
    '=========================================================================================================
End Class

''' <summary>
''' Item lookup keyed by ItemID, using LK.CLI and CLI as keys; it answers refresh, add and find
''' requests.
''' </summary>
Public Class CL_slkItemList

    '=========================================================================================================
    Public Property Search() As JS_Search
    Public Property SearchX As JS_SearchX
    Private Property GridID As String
    Private Property MenuID As String
    Private Property IsCreated As Boolean
    '=========================================================================================================
    Public Sub New()
        IsCreated = False
        GridID = "LK.CLI"
        MenuID = "CLI"

        ' Only the first instance loads the shared item table; later ones reuse it.
        If JS_dtItem Is Nothing Then DataLoad()
    End Sub
    '=========================================================================================================
    Public Sub DataLoad()
        '-----------------------------------------------------------------------------------------------------
        Dim sW As String = " WHERE (I.IsLocked=0)"
        '........................................................................................................
        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemList_Find"
            .SqlParaClear()
            .SqlParaAdd("@IsCombo", 1)
            .SqlParaAdd("@Where", sW)
            .SqlParaAdd("@IsAdmin", JS_IsAdmin)
            .SqlParaAdd("@LoginID", JS_LoginID)
            JS_dtItem = .ReturnDataTable
        End With
        '........................................................................................................
    End Sub
    '=========================================================================================================
    Public Sub DataSet(ByVal data As DataTable)
        '-----------------------------------------------------------------------------------------------------
        If Search IsNot Nothing Then
            With Search
                .GridID = GridID
                .MenuID = MenuID
                ' ItemID is both the shown text and the stored value.
                .Properties.DisplayMember = "ItemID"
                .Properties.ValueMember = "ItemID"
                .DataSource = data
            End With
            If Not IsCreated Then
                IsCreated = True
                AddHandler Search.DataRefresh, AddressOf DataRefresh
                AddHandler Search.DataAdd, AddressOf ShowAdd
                AddHandler Search.DataFind, AddressOf ShowFind
                AddHandler Search.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With SearchX
                .GridID = GridID
                .MenuID = MenuID
                .DisplayMember = "ItemID"
                .ValueMember = "ItemID"
                .DataSource = data
            End With
            If Not IsCreated Then
                IsCreated = True
                AddHandler SearchX.DataRefresh, AddressOf DataRefresh
                AddHandler SearchX.DataAdd, AddressOf ShowAdd
                AddHandler SearchX.DataFind, AddressOf ShowFind
                AddHandler SearchX.MenuItemClick, AddressOf MenuItemClick
            End If
        End If
        '........................................................................................................
    End Sub
    '=========================================================================================================
    Private Sub DataRefresh()
        '-----------------------------------------------------------------------------------------------------
        If Search IsNot Nothing Then
            ' Returns without reloading while IsRefresh is True; ShowFind sets the same flag, so
            ' opening the find dialog also blocks later refreshes.
            If Search.IsRefresh Then Return
        Else
            If SearchX.IsRefresh Then Return
        End If
        '........................................................................................................
        DataLoad()
        '........................................................................................................
        If Search IsNot Nothing Then
            ' Only JS_dtItem is refilled here; the editor is rebound only by a later DataSet call.
            Search.IsRefresh = True
        Else
            SearchX.IsRefresh = True
        End If
    End Sub
    '=========================================================================================================
    Private Sub MenuItemClick(ByVal sender As Object, ByVal e As EventArgs)
        ' Case-insensitive under Option Compare Text; unknown names do nothing.
        Select Case sender.Name
            Case "mnuData" : DataRefresh()
            Case "mnuAdd" : ShowAdd()
            Case "mnuFind" : ShowFind()
        End Select
    End Sub
    '=========================================================================================================
    Private Sub ShowAdd()
        '-----------------------------------------------------------------------------------------------------
        Dim mnuAllow As New JS_MenuAllow
        ' Permissions for menu CLI are checked for the current user across all branches, and the
        ' item form is not created when IsRun is False.
        With mnuAllow
            .MenuID = MenuID
            .UserID = JS_LoginID
            .BranchID = "%"
            .AllowGet()
            If Not .IsRun Then Return
            '....................................................................................................
            Dim frm As New CL_frmItemList
            With frm
                .MenuAllow = mnuAllow
                If .ShowDialog = DialogResult.OK Then
                    ' As in CL_slkObjectList, SearchX wins when both editors are assigned.
                    If SearchX Is Nothing Then
                        Search.AddID = .MenuAllow.ParaFR.EntryID
                    Else
                        SearchX.AddID = .MenuAllow.ParaFR.EntryID
                    End If
                End If
            End With
        End With
        '........................................................................................................
    End Sub
    '=========================================================================================================
    Private Sub ShowFind()
        '-----------------------------------------------------------------------------------------------------
        If Search IsNot Nothing Then
            ' Find is gated like refresh: if IsRefresh is already True, the dialog never opens.
            ' Because the flag is set to True at the end of every run, a first find succeeds and
            ' any later find or refresh from this class returns here.
            If Search.IsRefresh Then Return
        Else
            If SearchX.IsRefresh Then Return
        End If
        '........................................................................................................
        Dim frm As New AP_frmPrintList
        With frm
            .Listed.IsMultiSelect = False
            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID
            '....................................................................................................
            If .ShowDialog = DialogResult.OK Then
                If Search IsNot Nothing Then
                    ' Both editors receive the ID through EditValue, which matches the ItemID
                    ' value member set in DataSet.
                    Search.EditValue = .EntryID
                Else
                    SearchX.EditValue = .EntryID
                End If
            End If
        End With
        frm.Dispose()
        '........................................................................................................
        If Search IsNot Nothing Then
            ' The flag is set even when the dialog was cancelled, so the next refresh request is
            ' dropped as well.
            Search.IsRefresh = True
        Else
            SearchX.IsRefresh = True
        End If
    End Sub
    '=========================================================================================================
End Class

''' <summary>
''' Colour lookup keyed by ColorID, using LK.CLIC and CLIC as keys; it answers refresh and find but
''' has no add path.
''' </summary>
Public Class CL_slkItemColor

    '=========================================================================================================
    Public Property Search() As JS_Search
    Public Property SearchX As JS_SearchX
    Private Property GridID As String
    Private Property MenuID As String
    Private Property IsCreated As Boolean
    '=========================================================================================================
    Public Sub New()
        IsCreated = False
        GridID = "LK.CLIC"
        MenuID = "CLIC"

        ' Only the first instance loads the shared colour table.
        If JS_dtColor Is Nothing Then DataLoad()
    End Sub
    '=========================================================================================================
    Public Sub DataLoad()
        '-----------------------------------------------------------------------------------------------------
        Dim sW As String = " WHERE (IsLocked=0)"
        '........................................................................................................
        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemColor_Find"
            ' Only @Where is sent, carrying the IsLocked=0 filter text.
            .SqlParaAdd("@Where", sW)
            JS_dtColor = .ReturnDataTable
        End With
        '........................................................................................................
    End Sub
    '=========================================================================================================
    Public Sub DataSet(ByVal data As DataTable)
        '-----------------------------------------------------------------------------------------------------
        If Search IsNot Nothing Then
            With Search
                .GridID = GridID
                .MenuID = MenuID
                ' ColorID is both the shown text and the stored value.
                .Properties.DisplayMember = "ColorID"
                .Properties.ValueMember = "ColorID"
                .DataSource = data
            End With
            If Not IsCreated Then
                IsCreated = True
                AddHandler Search.DataRefresh, AddressOf DataRefresh
                ' No DataAdd handler is attached here, so an add request from the editor is not
                ' answered by this class.
                AddHandler Search.DataFind, AddressOf ShowFind
                AddHandler Search.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With SearchX
                .GridID = GridID
                .MenuID = MenuID
                .DisplayMember = "ColorID"
                .ValueMember = "ColorID"
                .DataSource = data
            End With
            If Not IsCreated Then
                IsCreated = True
                AddHandler SearchX.DataRefresh, AddressOf DataRefresh
                AddHandler SearchX.DataFind, AddressOf ShowFind
                AddHandler SearchX.MenuItemClick, AddressOf MenuItemClick
            End If
        End If
        '........................................................................................................
    End Sub
    '=========================================================================================================
    Private Sub DataRefresh()
        '-----------------------------------------------------------------------------------------------------
        If Search IsNot Nothing Then
            If Search.IsRefresh Then Return
        Else
            If SearchX.IsRefresh Then Return
        End If
        '........................................................................................................
        DataLoad()
        ' The reloaded table is rebound immediately; IsCreated is already True, so no handlers are
        ' added again.
        DataSet(JS_dtColor)
        '........................................................................................................
        If Search IsNot Nothing Then
            Search.IsRefresh = True
        Else
            SearchX.IsRefresh = True
        End If
    End Sub
    '=========================================================================================================
    Private Sub MenuItemClick(ByVal sender As Object, ByVal e As EventArgs)
        Select Case sender.Name
            Case "mnuData" : DataRefresh()
            ' Only refresh and find are handled; mnuAdd and other names are ignored.
            Case "mnuFind" : ShowFind()
        End Select
    End Sub
    '=========================================================================================================
    Private Sub ShowFind()
        '-----------------------------------------------------------------------------------------------------
        Dim frm As New AP_frmPrintList
        With frm
            .Listed.IsMultiSelect = False
            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID
            '....................................................................................................
            If .ShowDialog = DialogResult.OK Then
                If Search IsNot Nothing Then
                    ' Search receives the ID through Text and SearchX through EditValue, as in
                    ' CL_slkObjectList.
                    Search.Text = .EntryID
                Else
                    SearchX.EditValue = .EntryID
                End If
            End If
        End With
        ' Released after ShowDialog returns, whether or not a colour was chosen.
        frm.Dispose()
        '........................................................................................................
    End Sub
    '=========================================================================================================
End Class
