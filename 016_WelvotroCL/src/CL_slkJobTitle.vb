' Wires lookup editors to lists fetched from the server. Each class runs a stored procedure with
' its Where text through the JS_SVR object they all use, then binds the resulting table to
' whichever of its two editor properties is set. All classes except EM_slkMachine also subscribe
' once to the editor's refresh, find and menu events. Callers set Search or SearchX and optionally
' Where, then call DataLoad; later reloads come back into DataLoad through those editor events.
' ShowFind opens a single-select AP_frmPrintList keyed by MenuID and writes the chosen entry back
' into the editor.
Option Compare Text

Imports Welvotro.Libs
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports Welvotro.AP

''' <summary>
''' Binds rows from CL_spJobTitle_Find and uses the JobTitleID column as both display and value
''' member, so the editor shows and stores the same identifier.
''' </summary>
Public Class CL_slkJobTitle
    Public Property Search As JS_Search
    Public Property SearchX As JS_SearchX
    Public Property Where As String = ""

    Private Property GridID As String = "LK.CLHJ"   '☠API在AP_Util_EM裡面，若要變更GridID要同步更改
    Private Property MenuID As String = "CLHJ"
    ''' <summary>
    ''' Set by the first DataLoad so the event handlers are attached only once; DataLoad is
    ''' re-entered through DataRefresh and mnuData, and without this flag each reload would add
    ''' another subscription and the handlers would fire repeatedly.
    ''' </summary>
    Private Property IsCreated As Boolean = False

    ''' <summary>
    ''' Either Search or SearchX must be assigned before the first call; Search wins when both are
    ''' set, and with neither set the SearchX branch dereferences Nothing. Because the handlers bind
    ''' AddressOf on this Overridable method, a subclass override is the one the refresh event
    ''' calls.
    ''' </summary>
    Public Overridable Sub DataLoad()
        Dim DT As New DataTable

        With JS_SVR
            ' Parameters are cleared first because JS_SVR is used by every class here, so values
            ' left over from an earlier call would otherwise be sent with this one.
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spJobTitle_Find"
            .SqlParaAdd("@Where", Where)

            ' DT's initial empty table is replaced by the result, and the editor is bound to
            ' whatever rows come back, including none.
            DT = .ReturnDataTable
        End With

        ' SearchX exposes DisplayMember and ValueMember directly, while Search keeps them on its
        ' RepositoryItemSearchLookUpEdit properties, hence the two branches.
        If Search Is Nothing Then
            With SearchX
                .GridID = GridID
                .MenuID = MenuID

                .DisplayMember = "JobTitleID"
                .ValueMember = "JobTitleID"
                .DataSource = DT
            End With

            If Not IsCreated Then
                IsCreated = True
                AddHandler SearchX.DataRefresh, New JS_SearchX.OnDataRefresh(AddressOf DataLoad)
                AddHandler SearchX.DataFind, New JS_SearchX.OnDataFind(AddressOf ShowFind)
                AddHandler SearchX.MenuItemClick, New JS_SearchX.OnMenuItemClick(AddressOf MenuItemClick)
            End If
        Else
            With Search
                .GridID = GridID
                .MenuID = MenuID

                ' DirectCast throws InvalidCastException if Search.Properties is any other
                ' repository item type.
                DirectCast(.Properties, RepositoryItemSearchLookUpEdit).DisplayMember = "JobTitleID"
                DirectCast(.Properties, RepositoryItemSearchLookUpEdit).ValueMember = "JobTitleID"
                .DataSource = DT
            End With

            If Not IsCreated Then
                IsCreated = True
                ' This branch uses the same IsCreated flag, so if the first load went to SearchX
                ' and a later one goes to Search, Search gets no handlers.
                AddHandler Search.DataRefresh, New JS_Search.OnDataRefresh(AddressOf DataLoad)
                AddHandler Search.DataFind, New JS_Search.OnDataFind(AddressOf ShowFind)
                AddHandler Search.MenuItemClick, New JS_Search.OnMenuItemClick(AddressOf MenuItemClick)
            End If
        End If
    End Sub

    Private Sub MenuItemClick(sender As Object, e As EventArgs)
        ' Matching on the sender's Name is late-bound and, under Option Compare Text,
        ' case-insensitive; any name other than mnuData or mnuFind is ignored.
        Select Case sender.Name
            Case "mnuData" : DataLoad()
            Case "mnuFind" : ShowFind()
        End Select
    End Sub
    ''' <summary>
    ''' Opens a modal single-selection list that uses MenuID as list, filter and menu ID. Replace
    ''' removes every occurrence of WHERE, case-insensitively under Option Compare Text, not only
    ''' the leading one; for example, Where = "WHERE Dept = 'A'" gives Except = " Dept = 'A'".
    ''' </summary>
    Private Sub ShowFind()
        With New AP_frmPrintList
            With .Listed
                .IsMultiSelect = False
                .ListID = MenuID
                .FilterID = MenuID
                .MenuID = MenuID
                .Except = Replace(Where, "WHERE", "")
            End With

            ' Only an OK result changes the editor: SearchX receives EntryID as EditValue, and
            ' Search receives it as Text; a cancelled dialog leaves the current value untouched.
            If .ShowDialog() = DialogResult.OK Then
                If Search Is Nothing Then
                    SearchX.EditValue = .EntryID
                Else
                    Search.Text = .EntryID
                End If
            End If
            ' Disposed explicitly because a form shown with ShowDialog is not disposed when it
            ' closes.
            .Dispose()
        End With
    End Sub
End Class

''' <summary>
''' Follows the same flow as CL_slkJobTitle against EM_spCategory_Find, keyed and displayed by
''' MacCateID, with EMC as the find list.
''' </summary>
Public Class EM_slkMacCate
    Public Property Search As JS_Search
    Public Property SearchX As JS_SearchX
    Public Property Where As String = ""

    Private Property GridID As String = "LK.EMC"   '☠API在AP_Util_EM裡面，若要變更GridID要同步更改
    Private Property MenuID As String = "EMC"
    Private Property IsCreated As Boolean = False

    Public Overridable Sub DataLoad()
        Dim DT As New DataTable

        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spCategory_Find"
            .SqlParaAdd("@Where", Where)

            DT = .ReturnDataTable
        End With

        If Search Is Nothing Then
            With SearchX
                .GridID = GridID
                .MenuID = MenuID

                .DisplayMember = "MacCateID"
                .ValueMember = "MacCateID"
                .DataSource = DT
            End With

            If Not IsCreated Then
                IsCreated = True
                AddHandler SearchX.DataRefresh, New JS_SearchX.OnDataRefresh(AddressOf DataLoad)
                AddHandler SearchX.DataFind, New JS_SearchX.OnDataFind(AddressOf ShowFind)
                AddHandler SearchX.MenuItemClick, New JS_SearchX.OnMenuItemClick(AddressOf MenuItemClick)
            End If
        Else
            With Search
                .GridID = GridID
                .MenuID = MenuID

                DirectCast(.Properties, RepositoryItemSearchLookUpEdit).DisplayMember = "MacCateID"
                DirectCast(.Properties, RepositoryItemSearchLookUpEdit).ValueMember = "MacCateID"
                .DataSource = DT
            End With

            If Not IsCreated Then
                IsCreated = True
                AddHandler Search.DataRefresh, New JS_Search.OnDataRefresh(AddressOf DataLoad)
                AddHandler Search.DataFind, New JS_Search.OnDataFind(AddressOf ShowFind)
                AddHandler Search.MenuItemClick, New JS_Search.OnMenuItemClick(AddressOf MenuItemClick)
            End If
        End If
    End Sub

    Private Sub MenuItemClick(sender As Object, e As EventArgs)
        Select Case sender.Name
            Case "mnuData" : DataLoad()
            ' mnuAdd is matched explicitly and does nothing, which is the same outcome as an
            ' unlisted name.
            Case "mnuAdd" : Return
            Case "mnuFind" : ShowFind()
        End Select
    End Sub
    Private Sub ShowFind()
        With New AP_frmPrintList
            With .Listed
                .IsMultiSelect = False
                .ListID = MenuID
                .FilterID = MenuID
                .MenuID = MenuID
                .Except = Replace(Where, "WHERE", "")
            End With

            If .ShowDialog() = DialogResult.OK Then
                If Search Is Nothing Then
                    SearchX.EditValue = .EntryID
                Else
                    Search.Text = .EntryID
                End If
            End If
            .Dispose()
        End With
    End Sub
End Class

''' <summary>
''' Follows the same flow for EM_spModel_Find rows keyed by ModelID under menu EML.
''' </summary>
Public Class EM_slkModel
    Public Property Search As JS_Search
    Public Property SearchX As JS_SearchX
    Public Property Where As String = ""

    Private Property GridID As String = "LK.EML"   '☠API在AP_Util_EM裡面，若要變更GridID要同步更改
    Private Property MenuID As String = "EML"
    Private Property IsCreated As Boolean = False

    Public Overridable Sub DataLoad()
        Dim DT As New DataTable

        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spModel_Find"
            .SqlParaAdd("@Where", Where)

            DT = .ReturnDataTable
        End With

        If Search Is Nothing Then
            With SearchX
                .GridID = GridID
                .MenuID = MenuID

                .DisplayMember = "ModelID"
                .ValueMember = "ModelID"
                .DataSource = DT
            End With

            If Not IsCreated Then
                IsCreated = True
                AddHandler SearchX.DataRefresh, New JS_SearchX.OnDataRefresh(AddressOf DataLoad)
                AddHandler SearchX.DataFind, New JS_SearchX.OnDataFind(AddressOf ShowFind)
                AddHandler SearchX.MenuItemClick, New JS_SearchX.OnMenuItemClick(AddressOf MenuItemClick)
            End If
        Else
            With Search
                .GridID = GridID
                .MenuID = MenuID

                DirectCast(.Properties, RepositoryItemSearchLookUpEdit).DisplayMember = "ModelID"
                DirectCast(.Properties, RepositoryItemSearchLookUpEdit).ValueMember = "ModelID"
                .DataSource = DT
            End With

            If Not IsCreated Then
                IsCreated = True
                AddHandler Search.DataRefresh, New JS_Search.OnDataRefresh(AddressOf DataLoad)
                AddHandler Search.DataFind, New JS_Search.OnDataFind(AddressOf ShowFind)
                AddHandler Search.MenuItemClick, New JS_Search.OnMenuItemClick(AddressOf MenuItemClick)
            End If
        End If
    End Sub

    Private Sub MenuItemClick(sender As Object, e As EventArgs)
        Select Case sender.Name
            Case "mnuData" : DataLoad()
            Case "mnuAdd" : Return
            Case "mnuFind" : ShowFind()
        End Select
    End Sub
    Private Sub ShowFind()
        With New AP_frmPrintList
            With .Listed
                .IsMultiSelect = False
                .ListID = MenuID
                .FilterID = MenuID
                .MenuID = MenuID
                .Except = Replace(Where, "WHERE", "")
            End With

            If .ShowDialog() = DialogResult.OK Then
                If Search Is Nothing Then
                    SearchX.EditValue = .EntryID
                Else
                    Search.Text = .EntryID
                End If
            End If
            .Dispose()
        End With
    End Sub
End Class

''' <summary>
''' Binds EM_spMachine_Find rows by MachineID, but unlike the other classes it hides the editor menu
''' and attaches no refresh, find or menu handlers. It therefore keeps no IsCreated flag and reloads
''' only when a caller invokes DataLoad again.
''' </summary>
Public Class EM_slkMachine
    Public Property Search As JS_Search
    Public Property SearchX As JS_SearchX
    Public Property Where As String = ""

    Private Property GridID As String = "LK.EEL"   '☠API在AP_Util_EM裡面，若要變更GridID要同步更改
    Private Property MenuID As String = "EEL"

    Public Overridable Sub DataLoad()
        Dim DT As New DataTable

        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spMachine_Find"
            .SqlParaAdd("@Where", Where)

            DT = .ReturnDataTable
        End With

        If Search Is Nothing Then
            With SearchX
                ' IsMenuHide is set again on every load, before GridID and the data source, in
                ' both editor branches.
                .IsMenuHide = True
                .GridID = GridID
                .MenuID = MenuID

                .DisplayMember = "MachineID"
                .ValueMember = "MachineID"
                .DataSource = DT
            End With
        Else
            With Search
                .IsMenuHide = True
                .GridID = GridID
                .MenuID = MenuID

                DirectCast(.Properties, RepositoryItemSearchLookUpEdit).DisplayMember = "MachineID"
                DirectCast(.Properties, RepositoryItemSearchLookUpEdit).ValueMember = "MachineID"
                .DataSource = DT
            End With
        End If
    End Sub
End Class

''' <summary>
''' Follows the same flow for EM_spProdLine_Find rows keyed by ProdLineID under menu EMG, including
''' the one-time handler registration.
''' </summary>
Public Class EM_slkProdLine
    Public Property Search As JS_Search
    Public Property SearchX As JS_SearchX
    Public Property Where As String = ""

    Private Property GridID As String = "LK.EMG"   '☠API在AP_Util_EM裡面，若要變更GridID要同步更改
    Private Property MenuID As String = "EMG"
    Private Property IsCreated As Boolean = False

    Public Overridable Sub DataLoad()
        Dim DT As New DataTable

        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spProdLine_Find"
            .SqlParaAdd("@Where", Where)

            DT = .ReturnDataTable
        End With

        If Search Is Nothing Then
            With SearchX
                .GridID = GridID
                .MenuID = MenuID

                .DisplayMember = "ProdLineID"
                .ValueMember = "ProdLineID"
                .DataSource = DT
            End With

            ' IsCreated belongs to each instance, so two instances pointed at one editor would
            ' each attach their own handlers.
            If Not IsCreated Then
                IsCreated = True
                AddHandler SearchX.DataRefresh, New JS_SearchX.OnDataRefresh(AddressOf DataLoad)
                AddHandler SearchX.DataFind, New JS_SearchX.OnDataFind(AddressOf ShowFind)
                AddHandler SearchX.MenuItemClick, New JS_SearchX.OnMenuItemClick(AddressOf MenuItemClick)
            End If
        Else
            With Search
                .GridID = GridID
                .MenuID = MenuID

                DirectCast(.Properties, RepositoryItemSearchLookUpEdit).DisplayMember = "ProdLineID"
                DirectCast(.Properties, RepositoryItemSearchLookUpEdit).ValueMember = "ProdLineID"
                .DataSource = DT
            End With

            If Not IsCreated Then
                IsCreated = True
                AddHandler Search.DataRefresh, New JS_Search.OnDataRefresh(AddressOf DataLoad)
                AddHandler Search.DataFind, New JS_Search.OnDataFind(AddressOf ShowFind)
                AddHandler Search.MenuItemClick, New JS_Search.OnMenuItemClick(AddressOf MenuItemClick)
            End If
        End If
    End Sub

    Private Sub MenuItemClick(sender As Object, e As EventArgs)
        Select Case sender.Name
            Case "mnuData" : DataLoad()
            Case "mnuAdd" : Return
            Case "mnuFind" : ShowFind()
        End Select
    End Sub
    Private Sub ShowFind()
        With New AP_frmPrintList
            With .Listed
                .IsMultiSelect = False
                .ListID = MenuID
                .FilterID = MenuID
                .MenuID = MenuID
                ' Where is stripped again on each call, so the dialog always receives the current
                ' Where value rather than the one used at the last load.
                .Except = Replace(Where, "WHERE", "")
            End With

            If .ShowDialog() = DialogResult.OK Then
                If Search Is Nothing Then
                    SearchX.EditValue = .EntryID
                Else
                    Search.Text = .EntryID
                End If
            End If
            .Dispose()
        End With
    End Sub
End Class
