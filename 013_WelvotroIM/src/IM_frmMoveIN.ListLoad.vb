' Prepares a document-entry form by loading its lookups, combos, grid layout, find bar and field
' bindings. It also supplies the search and ID helpers the form relies on. Editor controls and the
' grid both bind to List.ListBind, which DataFind refreshes after each search and also hands to
' the action bar. Object_DataLoad and Local_DataLoad give search controls copies of shared tables
' and hook themselves to each control's AftRefresh so a refresh reloads the data. SetActionBar and
' SetAutoID read the current editor values, so they depend on DataBind having attached the record
' first.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs
Imports Welvotro.SVR

Partial Public Class IM_frmMoveIN
    Inherits Libs.JS_Form

#Region " Class & Struct"

#End Region

#Region "Lookup"

    ''' <summary>
    ''' Each object search gets its own list helper and its own copy of JS_dtObject, so the two
    ''' controls never hold the same table instance.
    ''' </summary>
    Private Sub Object_DataLoad()
        Dim ObjectList1 As CL_slkObjectList = New CL_slkObjectList
        Dim ObjectList2 As CL_slkObjectList = New CL_slkObjectList
        With ObjectList1
            .Search = slkObjectID
            .DataSet(JS_dtObject.Copy)
        End With

        With ObjectList2
            .Search = slkObjectID2
            .DataSet(JS_dtObject.Copy)
        End With

        ' Handlers are attached only while IsShowed is False, so when a refresh re-enters this
        ' method after the form is shown, no duplicate handler is added.
        If Me.IsShowed = False Then
            AddHandler slkObjectID.AftRefresh, AddressOf Object_DataLoad
            AddHandler slkObjectID2.AftRefresh, AddressOf Object_DataLoad
        End If

    End Sub

    Private Sub Local_DataLoad()
        ' The LocalID2 column of dgbItem must exist and use a JS_SearchX editor; otherwise both
        ' TryCasts yield Nothing and the AddHandler below has no control to attach to.
        Dim slk As JS_SearchX = TryCast((TryCast(dgbItem.Columns("LocalID2"), GridColumn)).ColumnEdit, JS_SearchX)

        Dim LocalList As CL_slkLocalList = New CL_slkLocalList
        With LocalList
            .SearchX = slk
            .DataSet(JS_dtLocal.Copy)
        End With

        ' Same guard as in Object_DataLoad: only the first, pre-show call hooks AftRefresh.
        If Me.IsShowed = False Then
            AddHandler slk.AftRefresh, AddressOf Local_DataLoad
        End If

    End Sub

#End Region

#Region "Load"

    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        Dim Grid As JS_GridLayout = New JS_GridLayout
        With Grid
            .GridID = MenuAllow.MenuID
            .GridView = Me.dgvList
            .Layout()
        End With

        ' Checkbox row selection lets the user tick several documents at once, including all of
        ' them from the column header.
        dgvList.OptionsSelection.MultiSelect = True
        dgvList.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
        dgvList.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        ' The find panel starts collapsed at the form edge.
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub

    Private Sub FindBarLoad()
        Dim FindB As JS_Find = New JS_Find
        ' When iLoad is 1, the default filter is an exact match on today's date; any other value
        ' matches the current period with Like.
        Select Case List.Trans.iLoad
            Case 1
                With FindB
                    .DataField = "DocumentDate" : .DataFunc = "=" : .DataValue = JS_CurrentDate
                End With
            Case Else
                With FindB
                    .DataField = "PeriodID" : .DataFunc = "Like" : .DataValue = JS_PeriodID
                End With
        End Select

        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(FindB)
            ' This clause is concatenated into the query text and keeps only rows whose TransID
            ' equals this menu's ID.
            .Except = "(G.TransID='" & MenuAllow.MenuID & "')"
            .IsLockNoneFind = True
            .FindLoad(MenuAllow.MenuID)
            ' FindLoad must run before Find so the initial search uses the saved and default
            ' filters.
            .Find()
        End With
    End Sub

    ''' <summary>
    ''' Opens the list filtered to a single document when EntryID was handed in; it does nothing
    ''' when EntryID is empty or iStatus is above 1.
    ''' </summary>
    Private Sub Thrilldown()
        If MenuAllow.EntryID.Equals("") = True Then Exit Sub
        If iStatus > 1 Then Exit Sub

        Dim FindB As JS_Find = New JS_Find
        With FindB
            .DataField = "DocumentID" : .DataFunc = "Like" : .DataValue = MenuAllow.EntryID
        End With

        With JS_FindBar1
            ' Clearing the defaults drops the date or period filter, so only the DocumentID filter
            ' applies.
            .FindDefaultClear()
            .FindDefaultAdd(FindB)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

        ' Emptying EntryID makes the drill-down run only once per hand-off.
        MenuAllow.EntryID = ""
    End Sub

    Private Sub ComboLoad()
        Frw.TransID = MenuAllow.MenuID
        Frw.DataLoad()

        Dim cmbBranch As AD_cmbBranchList = New AD_cmbBranchList
        With cmbBranch
            .MenuID = MenuAllow.MenuID
            .Combo = Me.cmbBranchID
            ' The first branch combo uses access rights and iMRP 1 with no extra filter; the
            ' second ignores rights and shows only unlocked branches.
            .IsAllow = True
            .iMRP = 1
            .Where = ""
            .DataLoad()
        End With

        Dim cmbBranch1 As AD_cmbBranchList = New AD_cmbBranchList
        With cmbBranch1
            .MenuID = MenuAllow.MenuID
            .Combo = Me.cmbBranchID1
            .IsAllow = False
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim slk As CL_slkItemIEmode = New CL_slkItemIEmode
        With slk
            .Search = slkIEmodeID
            ' The mode search is limited to unlocked modes belonging to this menu's transaction.
            .Where = " WHERE ((I.IsLocked=0) AND (I.TransID='" & MenuAllow.MenuID & "'))"
            .DataLoad()
        End With

        Dim slkDevTruck As CL_slkTruckList = New CL_slkTruckList
        With slkDevTruck
            .Search = slkDevTruckID
            .Where = " WHERE (T.IsLocked=0)"
            .DataLoad()
        End With

        Dim iDataList As AP_cmbSystemList = New AP_cmbSystemList
        With iDataList
            .Combo = cmbiData
            .FilterID = "iData"
            .DataLoad()
        End With

        Dim iAppList As AP_cmbSystemList = New AP_cmbSystemList
        With iAppList
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With

        Dim iClosedList As AP_cmbSystemList = New AP_cmbSystemList
        With iClosedList
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With
    End Sub

    ''' <summary>
    ''' Must run once only, because a WinForms control cannot bind the same property twice. Every
    ''' binding has formatting enabled and follows the current row of List.ListBind.
    ''' </summary>
    Private Sub DataBind()

        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        txtDocumentID.DataBindings.Add(New Binding("Text", List.ListBind, "DocumentID", True))
        cldDocumentDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DocumentDate", True))
        cldEntryTime.DataBindings.Add(New Binding("Time", List.ListBind, "EntryTime", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        cmbBranchID1.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID2", True))
        slkObjectID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID", True))
        slkObjectID2.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID2", True))
        slkIEmodeID.DataBindings.Add(New Binding("Text", List.ListBind, "IEModeID", True))
        cmbiData.DataBindings.Add(New Binding("Text", List.ListBind, "iData", True))
        cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        txtSysID.DataBindings.Add(New Binding("Text", List.ListBind, "SysID", True))

        '===== Transport =====
        slkDevTruckID.DataBindings.Add(New Binding("Text", List.ListBind, "DevTruckID", True))
        txtDevShipper.DataBindings.Add(New Binding("Text", List.ListBind, "DevShipper", True))
        txtDevReceiver.DataBindings.Add(New Binding("Text", List.ListBind, "DevReceiver", True))
        txtDevDriver.DataBindings.Add(New Binding("Text", List.ListBind, "DevDriver", True))
        txtDevAddr.DataBindings.Add(New Binding("Text", List.ListBind, "DevAddr", True))
        txtDevTel.DataBindings.Add(New Binding("Text", List.ListBind, "DevTel", True))
        txtDevWeigh.DataBindings.Add(New Binding("Text", List.ListBind, "DevWeigh", True))
    End Sub

#End Region

#Region "Main"

    ''' <summary>
    ''' Reloads List with the given filter, then points the grid and the action bar at the refreshed
    ''' binding source.
    ''' </summary>
    Private Sub DataFind(ByVal [where] As String)
        List.ListLoad([where])
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    ''' <summary>
    ''' The Info values come from the currently bound editors, so they must be set before
    ''' ActionBarGet reads them.
    ''' </summary>
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc

        With JS_ActionBar1
            .iRange = 1
            .IsAllow = True

            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = txtMRowID.Text
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = cldDocumentDate.DateTime

            .ActionBarGet()
        End With
    End Sub

    Private Sub SetAutoID(ByVal isGetID As Boolean)
        Dim calc As AD_clsTransCode = New AD_clsTransCode
        With calc
            .TransID = MenuAllow.MenuID
            .EntryDate = cldDocumentDate.DateTime
            ' CByte throws if the iData combo text is not a whole number from 0 to 255.
            .DataID = CByte(cmbiData.Text)
            .BranchID = cmbBranchID.Text
            .BankAcnoID = ""
            .ObjectID = slkObjectID.Text

            ' With isGetID, the next number goes into the bound DocumentID box, and ListWrite
            ' pushes it into the list. Otherwise a fixed ID is computed and the code object is
            ' kept on List.Code for later use.
            If isGetID Then
                .GetNextID()
                txtDocumentID.Text = .NextID
                List.ListWrite()
            Else
                .GetFixedID()
                List.Code = calc
            End If
        End With
    End Sub

#End Region

End Class
