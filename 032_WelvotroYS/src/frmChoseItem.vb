' Four lookup helpers fill a search control with store, item, color or size codes taken from
' stored procedures, and let the user pick one code from a list dialog. DataLoad drives each
' helper: DataGet runs the class's find procedure on JS_SVR with the Where text, and DataSet hands
' the returned table to the control. The first DataSet call also hooks the control's refresh, find
' and menu events back to DataLoad, ShowFind and MenuItemClick, so later refreshes run through the
' same path. Either Search or SearchX must be assigned before DataLoad runs, and when both are
' set, Search wins.
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs

''' <summary>
''' Store lookup: binds StoreID as both the display and the value member, and fills from
''' YS_spStore_Find.
''' </summary>
Public Class YS_slkStore
    Public Property Search As Libs.JS_Search
    Public Property SearchX As Libs.JS_SearchX
    Public Property Where As String = ""

    Public Property GridID As String = "LK.YSS"
    ''' <summary>
    ''' One code serves as the control's menu ID and as the list, filter and menu ID of the find
    ''' dialog, which ties both to the same setup.
    ''' </summary>
    Private Property MenuID As String = "YSS"
    ''' <summary>
    ''' Set on the first DataSet call only. Without it, every refresh, which itself ends in DataSet,
    ''' would add another set of handlers, so one refresh event would reload the data twice, then
    ''' three times, and so on.
    ''' </summary>
    Private Property IsCreated As Boolean = False
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Builds the call on the JS_SVR object that all four classes share, clearing earlier
    ''' parameters first so that none left over from another command are sent with this one.
    ''' </summary>
    Public Function DataGet() As DataTable
        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spStore_Find"
            .SqlParaAdd("@Where", Where)

            Return .ReturnDataTable
        End With
    End Function


    ''' <summary>
    ''' Pushes the table into whichever control is set, choosing Search when it is not Nothing and
    ''' SearchX otherwise. The two control types expose the display and value members in different
    ''' places.
    ''' </summary>
    Public Sub DataSet(ByVal data As DataTable)
        If Search IsNot Nothing Then
            With Search
                .GridID = GridID
                .MenuID = MenuID
                .Properties.DisplayMember = "StoreID"
                .Properties.ValueMember = "StoreID"
                .DataSource = data
            End With

            ' Handlers stay on whichever control was set at this first call, since later calls
            ' skip this block.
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
                .DisplayMember = "StoreID"
                .ValueMember = "StoreID"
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
    ''' <summary>
    ''' Overridable, and also the DataRefresh handler, so a derived class that overrides it changes
    ''' both the first load and every refresh.
    ''' </summary>
    Public Overridable Sub DataLoad()
        Dim data As DataTable = DataGet()
        DataSet(data)
    End Sub
    ''' <summary>
    ''' sender.Name is looked up at run time, so any sender with a Name member works here, and names
    ''' other than mnuData and mnuFind do nothing.
    ''' </summary>
    Private Sub MenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Select Case sender.Name
            Case "mnuData"
                DataLoad()
            Case "mnuFind"
                ShowFind()
        End Select
    End Sub

    ''' <summary>
    ''' Opens a single-select list dialog scoped by MenuID, with the Where condition passed as
    ''' Except. Only an OK result changes the control.
    ''' </summary>
    Private Sub ShowFind()
        Dim frmFind As New AP.AP_frmPrintList
        With frmFind
            .Listed.IsMultiSelect = False
            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID
            ' Example: Where = "WHERE Active = 1" gives Except = " Active = 1", and an empty Where
            ' gives an empty Except.
            .Listed.Except = Replace(Where, "WHERE", "")

            If .ShowDialog = DialogResult.OK Then
                ' Search takes the picked code through Text and SearchX through EditValue,
                ' matching the branch DataSet chose.
                If Search IsNot Nothing Then Search.Text = .EntryID Else SearchX.EditValue = .EntryID
            End If
        End With
        ' A form shown with ShowDialog is only hidden when it closes, so it is disposed here
        ' explicitly.
        frmFind.Dispose()
    End Sub
End Class

''' <summary>
''' Item lookup built the same way as the store one, binding ItemID, loading from YS_spItem_Find and
''' using the codes LK.YSI and YSI.
''' </summary>
Public Class YS_slkItem
    Public Property Search As Libs.JS_Search
    Public Property SearchX As Libs.JS_SearchX
    Public Property Where As String = ""

    Public Property GridID As String = "LK.YSI"
    Private Property MenuID As String = "YSI"
    Private Property IsCreated As Boolean = False
    Public Sub New()

    End Sub

    Public Function DataGet() As DataTable
        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spItem_Find"
            .SqlParaAdd("@Where", Where)

            Return .ReturnDataTable
        End With
    End Function


    Public Sub DataSet(ByVal data As DataTable)
        If Search IsNot Nothing Then
            With Search
                .GridID = GridID
                .MenuID = MenuID
                .Properties.DisplayMember = "ItemID"
                .Properties.ValueMember = "ItemID"
                .DataSource = data
            End With

            ' Same guard as in the store lookup: one set of handlers per instance, however often
            ' the data is refreshed.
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
                .DisplayMember = "ItemID"
                .ValueMember = "ItemID"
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
    Public Overridable Sub DataLoad()
        Dim data As DataTable = DataGet()
        DataSet(data)
    End Sub
    Private Sub MenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Select Case sender.Name
            Case "mnuData"
                DataLoad()
            Case "mnuFind"
                ShowFind()
        End Select
    End Sub

    Private Sub ShowFind()
        Dim frmFind As New AP.AP_frmPrintList
        With frmFind
            .Listed.IsMultiSelect = False
            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID
            ' Any text in Where other than the word WHERE reaches the dialog unchanged.
            .Listed.Except = Replace(Where, "WHERE", "")

            If .ShowDialog = DialogResult.OK Then
                If Search IsNot Nothing Then Search.Text = .EntryID Else SearchX.EditValue = .EntryID
            End If
        End With
        ' Disposed after the result has been copied into the control, because EntryID is read from
        ' the form first.
        frmFind.Dispose()
    End Sub

End Class
''' <summary>
''' Color lookup: ColorID is both shown and stored, and rows come from YS_spColor_Find.
''' </summary>
Public Class YS_slkColor
    Public Property Search As Libs.JS_Search
    Public Property SearchX As Libs.JS_SearchX
    Public Property Where As String = ""

    Public Property GridID As String = "LK.YSC"
    Private Property MenuID As String = "YSC"
    Private Property IsCreated As Boolean = False
    Public Sub New()

    End Sub

    Public Function DataGet() As DataTable
        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spColor_Find"
            .SqlParaAdd("@Where", Where)

            Return .ReturnDataTable
        End With
    End Function


    Public Sub DataSet(ByVal data As DataTable)
        If Search IsNot Nothing Then
            With Search
                .GridID = GridID
                .MenuID = MenuID
                .Properties.DisplayMember = "ColorID"
                .Properties.ValueMember = "ColorID"
                .DataSource = data
            End With

            ' Handlers are added only on the first fill. A DataRefresh that comes later calls
            ' DataLoad, which fetches the rows again through DataGet.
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
                .DisplayMember = "ColorID"
                .ValueMember = "ColorID"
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
    Public Overridable Sub DataLoad()
        Dim data As DataTable = DataGet()
        DataSet(data)
    End Sub
    Private Sub MenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Select Case sender.Name
            Case "mnuData"
                DataLoad()
            Case "mnuFind"
                ShowFind()
        End Select
    End Sub

    Private Sub ShowFind()
        Dim frmFind As New AP.AP_frmPrintList
        With frmFind
            .Listed.IsMultiSelect = False
            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID
            ' With the same Where used for loading and for the dialog, the list offers the same
            ' subset of colors as the control.
            .Listed.Except = Replace(Where, "WHERE", "")

            If .ShowDialog = DialogResult.OK Then
                If Search IsNot Nothing Then Search.Text = .EntryID Else SearchX.EditValue = .EntryID
            End If
        End With
        frmFind.Dispose()
    End Sub

End Class
''' <summary>
''' Size lookup: SizeID is both shown and stored, and rows come from YS_spSize_Find under the codes
''' LK.YSZ and YSZ.
''' </summary>
Public Class YS_slkSize
    Public Property Search As Libs.JS_Search
    Public Property SearchX As Libs.JS_SearchX
    Public Property Where As String = ""

    Public Property GridID As String = "LK.YSZ"
    Private Property MenuID As String = "YSZ"
    Private Property IsCreated As Boolean = False
    Public Sub New()

    End Sub

    Public Function DataGet() As DataTable
        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spSize_Find"
            .SqlParaAdd("@Where", Where)

            Return .ReturnDataTable
        End With
    End Function


    Public Sub DataSet(ByVal data As DataTable)
        If Search IsNot Nothing Then
            With Search
                .GridID = GridID
                .MenuID = MenuID
                .Properties.DisplayMember = "SizeID"
                .Properties.ValueMember = "SizeID"
                .DataSource = data
            End With

            ' Wiring happens here rather than in New, because Search and SearchX are usually only
            ' assigned after construction.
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
                .DisplayMember = "SizeID"
                .ValueMember = "SizeID"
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
    Public Overridable Sub DataLoad()
        Dim data As DataTable = DataGet()
        DataSet(data)
    End Sub
    Private Sub MenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Select Case sender.Name
            Case "mnuData"
                DataLoad()
            Case "mnuFind"
                ShowFind()
        End Select
    End Sub

    Private Sub ShowFind()
        Dim frmFind As New AP.AP_frmPrintList
        With frmFind
            .Listed.IsMultiSelect = False
            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID
            ' Example: Where = "WHERE SizeID <> 'XL'" reaches the dialog as " SizeID <> 'XL'".
            .Listed.Except = Replace(Where, "WHERE", "")

            If .ShowDialog = DialogResult.OK Then
                ' Setting the value here does not reload the data; only DataLoad refreshes the
                ' list.
                If Search IsNot Nothing Then Search.Text = .EntryID Else SearchX.EditValue = .EntryID
            End If
        End With
        ' Runs on both OK and cancel, so the dialog never outlives this call.
        frmFind.Dispose()
    End Sub

End Class
