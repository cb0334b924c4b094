' Fills the lookup editors, grids and find bar of the IM_frmRequire form and binds its header and
' detail controls to the shared List object. Each *_DataLoad routine hands a copy of a shared
' lookup table to a search editor, then re-registers itself on that editor's AftRefresh event
' until the form is shown. FindBarLoad and Thrilldown set the find filter. DataFind loads
' List.ListBind into both the list grid and the action bar, and DataBind and ItemBind attach
' controls to List.ListBind and List.ItemBind. SetActionBar and SetAutoID read the current header
' controls, so those must already hold the active document.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs.JS_Common
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.Repository

Partial Class IM_frmRequire
    Inherits Welvotro.Libs.JS_Form


#Region "DataLoad"
    ''' <summary>
    ''' Gives the object search editor its own copy of JS_dtObject, so the editor's copy and the
    ''' shared table stay separate objects.
    ''' </summary>
    Private Sub Object_DataLoad()
        With New CL_slkObjectList
            .Search = slkObjectID
            .DataSet(JS_dtObject.Copy())
        End With

        ' The handler is added only while IsShowed is false, so the first load wires AftRefresh
        ' once and a later refresh reruns this routine without stacking another handler.
        If IsShowed Then Exit Sub
        AddHandler slkObjectID.AftRefresh, AddressOf Object_DataLoad
    End Sub
    ''' <summary>
    ''' Same pattern as Object_DataLoad, but the target is the search editor placed on the LocalID
    ''' column of the item grid, so the column must already use a JS_SearchX editor.
    ''' </summary>
    Private Sub Local_DataLoad()
        With New CL_slkLocalList
            Dim cld As JS_SearchX = TryCast(dgvItem.Columns("LocalID").ColumnEdit, JS_SearchX)
            .SearchX = cld
            .DataSet(JS_dtLocal.Copy())

            If IsShowed Then Exit Sub
            AddHandler cld.AftRefresh, AddressOf Local_DataLoad
        End With
    End Sub
    ''' <summary>
    ''' Offers only items whose iItem flag is above zero. For example, rows with iItem 0, 1, 2 give
    ''' a list of the last two.
    ''' </summary>
    Private Sub Item_DataLoad()
        With New CL_slkItemList
            Dim cld As JS_SearchX = TryCast(dgvItem.Columns("ItemID").ColumnEdit, JS_SearchX)
            Dim tmp = From row In JS_dtItem.AsEnumerable
                Where row.Field(Of Byte)("iItem") > 0
                Select row
            .SearchX = cld
            ' CopyToDataTable throws on an empty sequence, so when no row passes the filter the
            ' editor gets Clone, which has the same columns and no rows.
            .DataSet(If(tmp.Any(), tmp.CopyToDataTable(), JS_dtItem.Clone()))

            If IsShowed Then Exit Sub
            AddHandler cld.AftRefresh, AddressOf Item_DataLoad
        End With
    End Sub
    ''' <summary>
    ''' Loads the color editor of the ColorID column from a copy of JS_dtColor, with the same
    ''' one-time refresh wiring.
    ''' </summary>
    Private Sub Color_DataLoad()
        With New CL_slkItemColor
            Dim cld As JS_SearchX = TryCast(dgvItem.Columns("ColorID").ColumnEdit, JS_SearchX)
            .SearchX = cld
            .DataSet(JS_dtColor.Copy())

            If IsShowed Then Exit Sub
            AddHandler cld.AftRefresh, AddressOf Color_DataLoad
        End With
    End Sub
    ''' <summary>
    ''' Loads the size editor of the SizeID column from a copy of JS_dtSize, with the same one-time
    ''' refresh wiring.
    ''' </summary>
    Private Sub Size_DataLoad()
        With New CL_slkItemSize
            Dim cld As JS_SearchX = TryCast(dgvItem.Columns("SizeID").ColumnEdit, JS_SearchX)
            .SearchX = cld
            .DataSet(JS_dtSize.Copy())

            If IsShowed Then Exit Sub
            AddHandler cld.AftRefresh, AddressOf Size_DataLoad
        End With
    End Sub
    ''' <summary>
    ''' Loads the AbcID column editor from a copy of JS_dtAbc, with the same one-time refresh
    ''' wiring.
    ''' </summary>
    Private Sub Abc_DataLoad()
        With New CL_slkItemAbc
            Dim cld As JS_SearchX = TryCast(dgvItem.Columns("AbcID").ColumnEdit, JS_SearchX)
            .SearchX = cld
            .DataSet(JS_dtAbc.Copy())

            If IsShowed Then Exit Sub
            AddHandler cld.AftRefresh, AddressOf Abc_DataLoad
        End With
    End Sub
#End Region

    ''' <summary>
    ''' Applies the saved layout stored under grid id "IS" to the list view, turns on custom row
    ''' selection and collapses the find panel to auto-hide.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = "IS"
            .GridView = dgvList
            .Layout()
        End With

        With dgvList
            .IsCustomSelection = True
        End With
        DockPanel1.Visibility = DockVisibility.AutoHide
    End Sub

#Region "FindBarX"
    ''' <summary>
    ''' Chooses one default filter from List.Trans.iLoad: 1 matches today's document date, 2 matches
    ''' the current period, and any other value keeps only rows with iClosed equal to 0.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim fncF As New JS_Find
        Select Case List.Trans.iLoad
            Case 1
                With fncF
                    .DataField = "DocumentDate"
                    .DataFunc = "="
                    .DataValue = JS_CurrentDate
                End With
            Case 2
                With fncF
                    .DataField = "PeriodID"
                    .DataFunc = "Like"
                    .DataValue = JS_PeriodID
                End With
            Case Else
                With fncF
                    .DataField = "iClosed"
                    .DataFunc = "="
                    .DataValue = 0
                End With
        End Select

        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(fncF)
            ' The exception clause is built from the current menu id, so it depends on
            ' MenuAllow.MenuID being set before this runs.
            .Except = "(R.TransID='" & MenuAllow.MenuID & "')"
            .IsLockNoneFind = True
            ' The filter set for "IS" is loaded before Find, so the first search runs with the
            ' default added above.
            .FindLoad("IS")
            .Find()
        End With
    End Sub
    ''' <summary>
    ''' Opens the list on a single document when the menu passes an EntryID. It is skipped when
    ''' there is none or when iStatus is above 1.
    ''' </summary>
    Private Sub Thrilldown()
        If MenuAllow.EntryID.Equals("") Then Exit Sub
        If iStatus > 1 Then Exit Sub

        Dim fncF As New JS_Find
        With fncF
            .DataField = "DocumentID"
            .DataFunc = "Like"
            .DataValue = MenuAllow.EntryID
        End With

        With JS_FindBar1
            ' The default filter is cleared first, so only the DocumentID condition applies
            ' instead of also keeping the date, period or closed filter.
            .FindDefaultClear()
            .FindDefaultAdd(fncF)
            .FindLoad("IS")
            .Find()
        End With
        ' EntryID is emptied after use, so a later call exits at once and does not repeat the
        ' jump.
        MenuAllow.EntryID = ""
    End Sub
#End Region

    ''' <summary>
    ''' Frw is given the menu's transaction id before its own load, then every combo and search
    ''' editor is filled. Most user, truck and mode lists keep only rows whose IsLocked is 0.
    ''' </summary>
    Private Sub ComboLoad()
        Frw.TransID = MenuAllow.MenuID
        Frw.DataLoad()

#Region "DataLoad"
        With New AD_cmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = ""
            .DataLoad()
        End With
        With New AD_slkUserList
            .Search = slkDevRequirer
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        With New AD_slkUserList
            .Search = slkAssignTo
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        With New CL_slkTruckList
            .Search = slkDevTruckID
            .Where = " WHERE (T.IsLocked=0)"
            .DataLoad()
        End With

        With New AD_cmbTransList
            .Combo = cmbTransRQ
            ' Menu "IS" adds EO to the request transaction list. Any other menu gets only PO, SO,
            ' MO and OO.
            If MenuAllow.MenuID.Equals("IS") Then
                .Where = " WHERE (TransID IN ('PO','SO','MO','OO','EO'))"
            Else
                .Where = " WHERE (TransID IN ('PO','SO','MO','OO'))"
            End If
            .DataLoad()
        End With
        slkTransIV.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        With New AD_slkTransList
            .Search = slkTransIV
            ' The voucher transaction list also depends on the menu, with a separate set of codes
            ' for "IS" and for every other menu.
            If MenuAllow.MenuID.Equals("IS") Then
                .Where = " WHERE (TransID IN ('IE','IT','IX','IA','PT','SI','ME','OE','OT'))"
            Else
                .Where = " WHERE (TransID IN ('II','IA','IT','ST','PI','MF','OF','OI','MI'))"
            End If
            .DataLoad()
        End With

        slkIEmodeID.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        With New CL_slkItemIEmode
            .Search = slkIEmodeID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        ' Both combos come from the same system list and differ only in FilterID, one for iApp and
        ' one for iClosed.
        With New AP_cmbSystemList
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With
        With New AP_cmbSystemList
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With
#End Region

        ' The contract date editor uses a date-time mask, Vista-style time editing and the Fluent
        ' calendar, so it can hold a time as well as a date.
        With cldContDate
            With .Properties
                .Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTime
            End With
            .Properties.VistaEditTime = DefaultBoolean.True
            .Properties.CalendarView = DevExpress.XtraEditors.Repository.CalendarView.Fluent
        End With
    End Sub

#Region "DataBindings"
    'Data header
    Private Sub DataBind()
        ' Every header control binds to List.ListBind with formatting on. Adding a second binding
        ' for the same property throws, so this routine must run only once per form.
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        txtDocumentID.DataBindings.Add(New Binding("Text", List.ListBind, "DocumentID", True))
        cldDocumentDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DocumentDate", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        slkObjectID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID", True))
        slkDevRequirer.DataBindings.Add(New Binding("Text", List.ListBind, "DevRequirer", True))
        slkAssignTo.DataBindings.Add(New Binding("Text", List.ListBind, "AssignTo", True))
        cmbTransRQ.DataBindings.Add(New Binding("Text", List.ListBind, "TransRQ", True))
        slkTransIV.DataBindings.Add(New Binding("Text", List.ListBind, "TransIV", True))
        slkIEmodeID.DataBindings.Add(New Binding("Text", List.ListBind, "IEmodeID", True))
        slkDevTruckID.DataBindings.Add(New Binding("Text", List.ListBind, "DevTruckID", True))

        nudDevShipNo.DataBindings.Add(New Binding("Value", List.ListBind, "DevShipNo", True))

        cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))
        prgRS.DataBindings.Add(New Binding("EditValue", List.ListBind, "ProgrRS", True))

        'Tab Dev
        cldDevDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DevDate", True))
        ' The two delivery time fields bind their Time property instead of DateTime, so they show
        ' only the time part of DevDate1 and DevDate2.
        cldDevDate1.DataBindings.Add(New Binding("Time", List.ListBind, "DevDate1", True))
        cldDevDate2.DataBindings.Add(New Binding("Time", List.ListBind, "DevDate2", True))

        cldContDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "ContDate", True))
        cldDeclDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DeclDate", True))

        txtDevAddr.DataBindings.Add(New Binding("Text", List.ListBind, "DevAddr", True))
        txtDevDriver.DataBindings.Add(New Binding("Text", List.ListBind, "DevDriver", True))
        txtDevShipper.DataBindings.Add(New Binding("Text", List.ListBind, "DevShipper", True))
        txtDevReceiver.DataBindings.Add(New Binding("Text", List.ListBind, "DevReceiver", True))
        txtDevChecker.DataBindings.Add(New Binding("Text", List.ListBind, "DevChecker", True))
        txtDevRemark.DataBindings.Add(New Binding("Text", List.ListBind, "DevRemark", True))
        txtDevAddrID.DataBindings.Add(New Binding("Text", List.ListBind, "DevAddrID", True))

    End Sub
    'Data detail
    Private Sub ItemBind()

        ' The binding count on txtItemID guards the whole group, so repeated calls add nothing,
        ' because all detail bindings are added together.
        If txtItemID.DataBindings.Count > 0 Then Exit Sub
        txtItemID.DataBindings.Add(New Binding("Text", List.ItemBind, "ItemID", True))
        txtUMID1.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID1", True))
        txtUMID2.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID2", True))
        txtUMID3.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID3", True))

        nudFactor1.DataBindings.Add(New Binding("Value", List.ItemBind, "Factor1", True))
        nudFactor3.DataBindings.Add(New Binding("Value", List.ItemBind, "Factor3", True))

    End Sub
#End Region

    ''' <summary>
    ''' Reloads List with the given filter text, then points both the list grid and the action bar
    ''' at the same List.ListBind.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind

        JS_ActionBar1.DataSource = List.ListBind
    End Sub

#Region "ActionBar"
    ''' <summary>
    ''' Selects the document tab, then copies the save state, menu, row id, branch and document date
    ''' from the header controls into the action bar before ActionBarGet runs.
    ''' </summary>
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc
        With JS_ActionBar1
            .iRange = 3 'Master and details
            .IsAllow = True
            With .Info
                .iSave = iStatus
                .Trans.TransID = MenuAllow.MenuID
                .MRowID = txtMRowID.Text
                .BranchID = cmbBranchID.Text
                .DocumentDate = cldDocumentDate.DateTime
            End With
            .ActionBarGet()
        End With
    End Sub
#End Region

    ''' <summary>
    ''' Builds a transaction code from the menu, document date, branch and object. With isGetID true
    ''' it takes the next number, puts it in the bound DocumentID box and writes List. Otherwise it
    ''' fetches a fixed id and stores the code on List.
    ''' </summary>
    Private Sub SetAutoID(ByVal isGetID As Boolean)
        Dim transCode As New AD_clsTransCode
        With transCode
            .TransID = MenuAllow.MenuID
            .EntryDate = cldDocumentDate.DateTime
            .DataID = 1
            .BranchID = cmbBranchID.Text
            .BankAcnoID = ""
            .ObjectID = slkObjectID.Text
            If isGetID Then
                .GetNextID()
                txtDocumentID.Text = transCode.NextID
                List.ListWrite()
            Else
                .GetFixedID()
                List.Code = transCode
            End If
        End With
    End Sub
End Class
