' Fills the lookup editors, grid layout, find bar, combos and field bindings of a requirement
' entry form, and builds its document numbers. The header controls are all bound to List.ListBind,
' and DataFind points the grid and action bar at that same source, so these three stay on one
' current row. Each lookup loader reloads its list from shared tables held in JS_Common. While the
' form is not yet shown, each loader also hooks itself to its editor's AftRefresh event, so a
' later refresh runs the same load again.
Imports Welvotro.Libs

Partial Public Class OM_frmRequire
    Inherits Libs.JS_Form

    ''' <summary>
    ''' Only rows whose IsVendor field is True reach the object lookup; the filtered rows are turned
    ''' into a table with JS_dtObject passed alongside them.
    ''' </summary>
    Private Sub Object_DataLoad()
        Dim dList As New CL.CL_slkObjectList

        With dList
            .Search = slkObjectID

            .DataSet(JS_Data.JS_Linq2Table( _
                     (From row As DataRow In JS_Common.JS_dtObject _
                     Where row.Field(Of Boolean)("IsVendor") _
                     Select row), _
                     JS_Common.JS_dtObject))
        End With

        ' The event hook below is added only while IsShowed is False, so the retry path is set up
        ' during first loading and not on later calls.
        If IsShowed Then Exit Sub

        ' PATH: Retry LoadData
        AddHandler slkObjectID.AftRefresh, AddressOf Object_DataLoad
    End Sub

    ''' <summary>
    ''' The item lookup is the column editor of FItemID in dgbItem, not a standalone control, so
    ''' TryCast fetches it from the grid column first.
    ''' </summary>
    Private Sub Item_DataLoad()
        Dim dList As New CL.CL_slkItemList

        Dim slkSearchX As JS_SearchX = TryCast(dgbItem.Columns("FItemID").ColumnEdit, JS_SearchX)

        With dList
            .SearchX = slkSearchX

            ' A row is kept when its Byte field iItem equals 7 or 8; for example a row with iItem
            ' 8 passes, and one with iItem 3 is left out.
            .DataSet(JS_Data.JS_Linq2Table( _
                     (From row As DataRow In JS_Common.JS_dtItem _
                     Where {7, 8}.Contains(row.Field(Of Byte)("iItem")) _
                     Select row), _
                     JS_Common.JS_dtItem))
        End With

        If IsShowed Then Exit Sub

        ' PATH: Retry LoadData
        AddHandler slkSearchX.AftRefresh, AddressOf Item_DataLoad
    End Sub

    Private Sub Color_DataLoad()
        Dim slkSearch As JS_SearchX = TryCast(dgbItem.Columns("FColorID").ColumnEdit, JS_SearchX)
        Dim dList As New CL.CL_slkItemColor

        With dList
            .SearchX = slkSearch

            ' DataTable.Copy gives this lookup its own copy of the shared color table's schema and
            ' rows, so the lookup never holds JS_dtColor itself.
            .DataSet(JS_Common.JS_dtColor.Copy)
        End With

        If IsShowed Then Exit Sub

        ' PATH: Retry LoadData
        AddHandler slkSearch.AftRefresh, AddressOf Color_DataLoad
    End Sub

    Private Sub Size_DataLoad()
        Dim slkSearch As JS_SearchX = TryCast(dgbItem.Columns("FSizeID").ColumnEdit, JS_SearchX)
        Dim dList As New CL.CL_slkItemSize

        With dList
            .SearchX = slkSearch

            .DataSet(JS_Common.JS_dtSize.Copy)
        End With

        If IsShowed Then Exit Sub

        ' PATH: Retry LoadData
        AddHandler slkSearch.AftRefresh, AddressOf Size_DataLoad
    End Sub

    Private Sub Abc_DataLoad()
        Dim slkSearch As JS_SearchX = TryCast(dgbItem.Columns("AbcID").ColumnEdit, JS_SearchX)
        Dim dList As New CL.CL_slkItemAbc

        With dList
            .SearchX = slkSearch

            .DataSet(JS_Common.JS_dtAbc.Copy)
        End With

        If IsShowed Then Exit Sub

        ' PATH: Retry LoadData
        AddHandler slkSearch.AftRefresh, AddressOf Abc_DataLoad
    End Sub

    ''' <summary>
    ''' The grid layout is keyed by the menu ID, so each menu that opens this form gets its own
    ''' stored layout.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        Dim Layout As New Libs.JS_GridLayout

        With Layout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With

        dgvList.IsCustomSelection = True
    End Sub

    Private Sub FindBarLoad()
        Dim iFind As New Libs.JS_Find

        ' The default filter depends on List.Trans.iLoad: 1 filters RequireDate equal to the
        ' current date, 2 filters PeriodID Like the current period, and any other value keeps only
        ' rows with iClosed = 0.
        Select Case List.Trans.iLoad
            Case 1
                With iFind
                    .DataField = "RequireDate"
                    .DataFunc = "="
                    .DataValue = JS_Common.JS_CurrentDate
                End With

            Case 2
                With iFind
                    .DataField = "PeriodID"
                    .DataFunc = "Like"
                    .DataValue = JS_Common.JS_PeriodID
                End With

            Case Else
                With iFind
                    .DataField = "iClosed"
                    .DataFunc = "="
                    .DataValue = 0
                End With

        End Select

        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(iFind)
            ' This fixed condition is passed to the find bar together with the default filter
            ' before FindLoad and Find run the first search.
            .Except = "(M.TransID='OR')"
            .IsLockNoneFind = True
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub

    ''' <summary>
    ''' Opens one document by ID; it does nothing when no EntryID was passed in or when iStatus is
    ''' above 1.
    ''' </summary>
    Private Sub Thrilldown()
        If MenuAllow.EntryID.Equals("") Then Exit Sub
        If iStatus > 1 Then Exit Sub

        Dim iFind As New Libs.JS_Find

        With iFind
            .DataField = "RequireID"
            .DataFunc = "Like"
            .DataValue = MenuAllow.EntryID
        End With

        With JS_FindBar1
            ' The defaults are cleared first, so only the RequireID filter applies, not the date,
            ' period or closed filter from FindBarLoad.
            .FindDefaultClear()
            .FindDefaultAdd(iFind)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

        ' EntryID is emptied after the search, so a later call exits at the first check instead of
        ' repeating the lookup.
        MenuAllow.EntryID = ""
    End Sub

    Private Sub ComboLoad()

        ' Frw gets the menu ID as its TransID before its own DataLoad runs.
        Frw.TransID = MenuAllow.MenuID
        Frw.DataLoad()

        Dim cmbBranch As New CL.AD_cmbBranchList
        With cmbBranch
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            ' Only branches with IsLocked=0 are listed, and IsAllow with the menu ID lets the
            ' branch list be limited for this menu.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim cmbStage As New CL.CL_cmbPMStage
        With cmbStage
            .Combo = cmbStageID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim cmbSystemApp As New CL.AP_cmbSystemList
        With cmbSystemApp
            .Combo = cmbiApp
            ' The two system lists differ only in FilterID; iApp and iClosed match the columns
            ' that DataBind ties to these combos.
            .FilterID = "iApp"
            .DataLoad()
        End With

        Dim cmbSystemClosed As New CL.AP_cmbSystemList
        With cmbSystemClosed
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With
    End Sub

    ''' <summary>
    ''' Call once only: Windows Forms throws when a second binding is added to a control property
    ''' that is already bound.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "MRowID", True))
        txtRequireID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "RequireID", True))
        cldRequireDate.DataBindings.Add(New System.Windows.Forms.Binding("DateTime", List.ListBind, "RequireDate", True))
        cmbBranchID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "BranchID", True))
        slkObjectID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "ObjectID", True))
        cmbStageID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "StageID", True))
        txtMemo1.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "Memo2", True))
        prgMR.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", List.ListBind, "ProgrMR", True))
        cmbiApp.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "iApp", True))
        cmbiClosed.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "iClosed", True))

        chkIsWrap.DataBindings.Add(New System.Windows.Forms.Binding("Checked", List.ListBind, "IsWrap", True))

        txtDevShipper.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "DevShipper", True))
        txtDevReceiver.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "DevReceiver", True))
        txtDevDriver.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "DevDriver", True))
        txtDevAddr.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "DevAddr", True))
        txtDevTel.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "DevTel", True))
        txtDevMobile.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "DevMobile", True))
    End Sub

    ''' <summary>
    ''' ListLoad refills the list from the where clause, and the grid and action bar then share
    ''' List.ListBind, so moving in the grid moves the bound header fields.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc

        With JS_ActionBar1
            .iRange = 3
            .IsAllow = True
            ' The action bar gets iStatus as its save state and reads MRowID, branch and date from
            ' the bound controls, so it reflects whatever row they show right now.
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = txtMRowID.Text
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = cldRequireDate.DateTime
            .ActionBarGet()
        End With

    End Sub

    Private Sub SetAutoID(isGetID As Boolean)
        Dim IDCode As New AP.AD_clsTransCode

        With IDCode
            .TransID = MenuAllow.MenuID
            ' CDate throws an InvalidCastException when the date text cannot be read as a date.
            .EntryDate = CDate(cldRequireDate.Text)
            .DataID = 1
            .BranchID = cmbBranchID.Text
            .ObjectID = slkObjectID.Text
            .BankAcnoID = ""

            ' With True, the next number goes into txtRequireID and List.BindWrite runs after it;
            ' with False, GetFixedID runs and the whole code object is stored in List.Code.
            If isGetID Then
                .GetNextID()
                txtRequireID.Text = IDCode.NextID
                List.BindWrite()
            Else
                .GetFixedID()
                List.Code = IDCode

            End If

        End With
    End Sub

End Class
