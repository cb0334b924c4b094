' Option Compare Text makes this file's string = and Like comparisons case-insensitive; the
' .Equals calls used below are ordinal and are not affected by it. The form part sets up the
' lookup editors, layouts, find-bar filters, combos and control bindings for a request document,
' and checks it before saving. DataFind loads List with a where clause and gives List.ListBind to
' the list grid and the action bar, and DataBind ties the header controls to that same source.
' ItemLoad fills List.ItemBind for the detail grid. BefSave writes the controls back into List,
' checks the header, then runs IsCheckDetail on List.ItemData, then either reserves an automatic
' number or tests for a duplicate RequestID.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.CL
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class PM_frmRequest
    Inherits Welvotro.Libs.JS_Form

#Region "Declare"
    ''' <summary>
    ''' Fills the ItemID column's search editor from a copy of JS_dtItem, so the editor works on its
    ''' own table rather than the shared one. The AftRefresh handler is only attached while IsShowed
    ''' is False. Later calls, including those raised by that same event, refill the editor without
    ''' adding another handler.
    ''' </summary>
    Private Sub Item_DataLoad()
        Dim slkItemID As JS_SearchX = TryCast(dgbItem.Columns.Item("ItemID").ColumnEdit, JS_SearchX)

        With New CL_slkItemList
            .SearchX = slkItemID
            .DataSet(JS_dtItem.Copy)
        End With

        If IsShowed = True Then Return
        AddHandler slkItemID.AftRefresh, AddressOf Item_DataLoad
    End Sub
    ''' <summary>
    ''' Does the same for the ColorID column, using a copy of JS_dtColor and the same attach-once
    ''' rule for the refresh handler.
    ''' </summary>
    Private Sub Color_DataLoad()
        Dim txtColorID As JS_SearchX = TryCast(dgbItem.Columns.Item("ColorID").ColumnEdit, JS_SearchX)

        With New CL_slkItemColor
            .SearchX = txtColorID
            .DataSet(JS_dtColor.Copy)
        End With

        If IsShowed = True Then Return
        AddHandler txtColorID.AftRefresh, AddressOf Color_DataLoad
    End Sub
    ''' <summary>
    ''' Does the same for the SizeID column from JS_dtSize, and re-runs itself on the editor's
    ''' AftRefresh.
    ''' </summary>
    Private Sub Size_DataLoad()
        Dim txtSizeID As JS_SearchX = TryCast(dgbItem.Columns.Item("SizeID").ColumnEdit, JS_SearchX)

        With New CL_slkItemSize
            .SearchX = txtSizeID
            .DataSet(JS_dtSize.Copy)
        End With

        If IsShowed = True Then Return
        AddHandler txtSizeID.AftRefresh, AddressOf Size_DataLoad
    End Sub
    ''' <summary>
    ''' Does the same for the AbcID column from JS_dtAbc, with the same refresh wiring as the
    ''' methods above.
    ''' </summary>
    Private Sub Abc_DataLoad()
        Dim txtAbcID As JS_SearchX = TryCast(dgbItem.Columns.Item("AbcID").ColumnEdit, JS_SearchX)

        With New CL_slkItemAbc
            .SearchX = txtAbcID
            .DataSet(JS_dtAbc.Copy)
        End With

        If IsShowed = True Then Return
        AddHandler txtAbcID.AftRefresh, AddressOf Abc_DataLoad
    End Sub
#End Region

#Region "Grid List"
    ''' <summary>
    ''' Sets up the document list: the layout is keyed by MenuID, then Frw is given that same ID
    ''' before its DataLoad.
    ''' </summary>
    Private Sub GridList()
        'Grid Splitter
        dgcList.Dock = DockStyle.Fill

        'Layout
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        dgvList.IsCustomSelection = True

        ' The find panel starts auto-hidden, so the list gets the space until the panel is opened.
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        Frw.TransID = MenuAllow.MenuID
        Frw.DataLoad()
    End Sub
#End Region

#Region "Find"
    ''' <summary>
    ''' Picks one default filter from List.Trans.iLoad before the first search. A value of 1 shows
    ''' today's requests and 2 shows the current period. Any other value, including 0, shows only
    ''' rows with iClosed = 0. FindLoad then Find run that search straight away.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim xFind As New JS_Find

        Select Case List.Trans.iLoad
            Case 1
                With xFind
                    .DataField = "RequestDate"
                    .DataFunc = "="
                    .DataValue = JS_CurrentDate
                End With
            Case 2
                With xFind
                    .DataField = "PeriodID"
                    .DataFunc = "Like"
                    .DataValue = JS_PeriodID
                End With
            Case Else
                With xFind
                    .DataField = "iClosed"
                    .DataFunc = "="
                    .DataValue = 0
                End With
        End Select

        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(xFind)
            .IsCustomImp = True
            .IsLockNoneFind = True
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub
    ''' <summary>
    ''' Opens a specific request when the menu passed an EntryID, but only while iStatus is 1 or
    ''' less. It swaps the default filters for a RequestID match and searches. Clearing EntryID
    ''' afterwards stops a later call from repeating the jump.
    ''' </summary>
    Private Sub Thrilldown()
        If MenuAllow.EntryID.Equals("") = True Then Return
        If iStatus > 1 Then Return

        Dim xFind As New JS_Find
        With xFind
            .DataField = "RequestID"
            .DataFunc = "Like"
            .DataValue = MenuAllow.EntryID
        End With

        With JS_FindBar1
            .FindDefaultClear()
            .FindDefaultAdd(xFind)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        MenuAllow.EntryID = ""
    End Sub
#End Region

#Region "Combo"
    ''' <summary>
    ''' Fills the header lookups. Branches and users are limited to rows with IsLocked=0, and
    ''' branches also go through the menu permission check (IsAllow). The two system-list combos
    ''' share one loader and differ only by FilterID.
    ''' </summary>
    Private Sub ComboLoad()
        'BranchID
        With New CL.AD_cmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        With New CL_slkProjList
            .Search = slkProjID
            .DataSet(JS_dtProj.Copy)
        End With

        'DevRequirer
        With New AD_slkUserList
            .Search = slkDevRequirer
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        With New CL.AP_cmbSystemList
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With

        With New CL.AP_cmbSystemList
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With
    End Sub
#End Region

#Region "Bind Write"
    ''' <summary>
    ''' Binds every header control to List.ListBind with formatting enabled; the list grid uses the
    ''' same source, so the header follows the grid's current row. WinForms throws if a property is
    ''' bound twice, so this must run only once.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        txtRequestID.DataBindings.Add(New Binding("Text", List.ListBind, "RequestID", True))
        cldRequestDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "RequestDate", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        slkDepartID.DataBindings.Add(New Binding("Text", List.ListBind, "DepartID", True))
        slkStaffID.DataBindings.Add(New Binding("Text", List.ListBind, "StaffID", True))
        slkProjID.DataBindings.Add(New Binding("Text", List.ListBind, "ProjID", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        prgPO.DataBindings.Add(New Binding("EditValue", List.ListBind, "ProgrPO", True))
        prgPR.DataBindings.Add(New Binding("EditValue", List.ListBind, "ProgrPR", True))

        chkIsOSS.DataBindings.Add(New Binding("Checked", List.ListBind, "IsOSS", True))
        cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))
        txtCreatorID.DataBindings.Add(New Binding("Text", List.ListBind, "CreatorID", True))
        slkDevRequirer.DataBindings.Add(New Binding("Text", List.ListBind, "DevRequirer", True))
        txtDevShipper.DataBindings.Add(New Binding("Text", List.ListBind, "DevShipper", True))
        txtDevReceiver.DataBindings.Add(New Binding("Text", List.ListBind, "DevReceiver", True))
        txtDevDriver.DataBindings.Add(New Binding("Text", List.ListBind, "DevDriver", True))
        txtDevAddr.DataBindings.Add(New Binding("Text", List.ListBind, "DevAddr", True))
        txtDevTel.DataBindings.Add(New Binding("Text", List.ListBind, "DevTel", True))
        txtDevMobile.DataBindings.Add(New Binding("Text", List.ListBind, "DevMobile", True))
    End Sub
#End Region

#Region "Set Grid Control"
    ''' <summary>
    ''' Reloads List with the given where clause, then points both the grid and the action bar at
    ''' the refreshed ListBind.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
#End Region

#Region "Action bar"
    ''' <summary>
    ''' Reads the ID, branch and date from the bound controls, so it reflects whichever row is
    ''' current when called; iStatus is passed as the save state.
    ''' </summary>
    Private Sub SetActionBar()
        'Action bar
        tabList.SelectedTabPage = pageDoc
        With JS_ActionBar1
            .iRange = 3
            .IsAllow = True

            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = txtMRowID.Text
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = cldRequestDate.DateTime
            .ActionBarGet()
        End With
    End Sub
#End Region

#Region "Auto Code"
    ''' <summary>
    ''' Builds the numbering request from menu, date and branch. With True it takes the next number,
    ''' shows it in txtRequestID and pushes it into the row with BindWrite. With False it reserves a
    ''' fixed number and hands the whole Code object to List.
    ''' </summary>
    Private Sub SetAutoID(ByVal isGetID As Boolean)
        Dim Code As New AP.AD_clsTransCode
        With Code
            .TransID = MenuAllow.MenuID
            .EntryDate = cldRequestDate.Text
            .DataID = 1
            .BranchID = cmbBranchID.Text
            .BankAcnoID = ""
            .ObjectID = ""

            If isGetID = True Then
                .GetNextID()
                txtRequestID.Text = Code.NextID

                List.BindWrite()
            Else
                .GetFixedID()
                List.Code = Code
            End If
        End With
    End Sub
#End Region

#Region "Save"
    ''' <summary>
    ''' Step 1 checks only the branch. Otherwise the header fields, the detail rows, and then the
    ''' automatic number or duplicate ID are checked in that order. Header failures jump to Out,
    ''' which shows the ErrorSave alert. A detail failure returns False directly and relies on
    ''' IsCheckDetail's own message and row errors.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        ' Clears the old error marks and writes the controls into List first, so every check below
        ' sees current values.
        JS_Common.JS_ErrorPro.Clear()
        List.BindWrite()
        List.iSave = iStatus

        Dim _Pass As Boolean = False

        'BranchID 
        If JS_Funs.JS_ErrorValidate(cmbBranchID) = True Then GoTo Out
        If _Step = 1 Then GoTo Compleled

        txtMemo2.Focus()
        ' Uses Or rather than OrElse, so all four validators run and each empty field gets its own
        ' error mark.
        If JS_Funs.JS_ErrorValidate(txtMemo1) Or
            JS_Funs.JS_ErrorValidate(slkDepartID) Or
            JS_Funs.JS_ErrorValidate(slkStaffID) Or
            JS_Funs.JS_ErrorValidate(slkDevRequirer) Then
            GoTo Out
        End If

        'Check Detail
        If IsCheckDetail() = False Then Return False

        'Auto ID
        If List.Trans.IsAuto = True AndAlso iStatus = 2 Then
            ' Auto-numbered documents in state 2 skip the RequestID checks because the number is
            ' reserved here.
            SetAutoID(False)
            GoTo Compleled
        End If

        'Exists
        If JS_Funs.JS_ErrorValidate(txtRequestID) Then GoTo Out
        ' Only reached for manually numbered documents; a RequestID that already exists gets an
        ' error icon on the field.
        If List.ListExists() = True Then
            JS_Common.JS_ErrorPro.SetIconAlignment(txtRequestID, ErrorIconAlignment.MiddleLeft)
            JS_Common.JS_ErrorPro.SetError(txtRequestID, "Số chứng từ bị trùng.")
            GoTo Out
        End If

' Compleled is reached only when every check passed; falling into Out with _Pass still False is
' the failure path.
Compleled:
        _Pass = True
Out:
        If _Pass = False Then Func.AP_ShowAlertPanel("ErrorSave")
        Return _Pass
    End Function
#End Region

#Region "Grid Item"
    ''' <summary>
    ''' The detail layout key adds "I" to MenuID so it is stored apart from the list layout. The
    ''' grid's own add and delete are turned off, so rows come only from ItemAdd.
    ''' </summary>
    Private Sub GridItem()
        'Grid Splitter
        With dgcItem
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "ItemName1"
        End With

        'Layout
        With New JS_BandLayout
            .GridID = MenuAllow.MenuID & "I"
            .BandGrid = dgbItem
            .Layout()
        End With
        With dgbItem
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsView.ShowAutoFilterRow = True
        End With

        'Qty Calculation
        With QtyCalc1
            ' Tells QtyCalc1 which columns hold the three unit quantities; CostUM2 is left empty.
            .QtyUM1 = "QtyUM1"
            .QtyUM2 = "QtyUM2"
            .QtyUM3 = "QtyUM3"
            .CostUM2 = ""
        End With

        'StoreID
        With New CL_cmbStoreList
            Dim txtStoreID As JS_ComboX = TryCast(dgbItem.Columns.Item("StoreID").ColumnEdit, JS_ComboX)

            .IsAllow = False
            .ComboX = txtStoreID
            ' The store editor lists only stores whose iStore is 0, 1, 8 or 9. Field(Of Byte)
            ' needs that column to be Byte typed, or the query throws when it is enumerated.
            .DataSet(JS_Linq2Table((From row In JS_dtStore
                                    Where {0, 1, 8, 9}.Contains(row.Field(Of Byte)("iStore"))
                                    Select row), JS_dtStore))
        End With

        'SignalID
        Dim txtSignalID As JS_ComboX = TryCast(dgbItem.Columns.Item("SignalID").ColumnEdit, JS_ComboX)
        ' The signal column lists only rows with IsLocked=0.
        With New CL_cmbSignal
            .ComboX = txtSignalID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' Binds the unit and factor controls to the detail source; the Count check makes repeat calls
    ''' harmless.
    ''' </summary>
    Private Sub ItemBind()
        If txtItemID.DataBindings.Count > 0 Then Return

        txtItemID.DataBindings.Add(New Binding("Text", List.ItemBind, "ItemID", True))
        txtUMID1.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID1", True))
        txtUMID2.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID2", True))
        txtUMID3.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID3", True))
        nudFactor1.DataBindings.Add(New Binding("Value", List.ItemBind, "Factor1", True))
        nudFactor3.DataBindings.Add(New Binding("Value", List.ItemBind, "Factor3", True))
    End Sub
    ''' <summary>
    ''' Does nothing before the form is shown. It reloads the details, binds once, and resets
    ''' QtyCalc1.IsCalculating after the new data source is set.
    ''' </summary>
    Private Sub ItemLoad(ByVal isTemp As Boolean)
        If IsShowed = False Then Return

        List.ItemLoad(isTemp)
        ItemBind()
        dgcItem.DataSource = List.ItemBind
        QtyCalc1.IsCalculating = False
    End Sub
    ''' <summary>
    ''' Adds a detail row only in edit states (iStatus &gt; 1), with no grid filter active, when Frw
    ''' does not disable "PR1", and when ItemData exists. AcceptChanges first commits pending edits.
    ''' Step 1 always adds. Otherwise the focus must be on the last row and that row must have an
    ''' ItemID: with 3 rows focused on handle 2 and ItemID "A" a row is added, but focused on handle
    ''' 1 nothing happens. Each new row gets the default store.
    ''' </summary>
    Private Sub ItemAdd(Optional ByVal _Step As Byte = 0)
        If iStatus <= 1 Then Return

        'Realcount
        If dgbItem.ActiveFilter.Count > 0 Then Return

        'Disale
        If Frw.IsDisable("PR1") = True Then Return

        'Check ItemData 
        If List.ItemData Is Nothing Then Return
        List.ItemData.AcceptChanges()

        If _Step = 1 Then GoTo Out
        If dgbItem.RowCount > 0 Then
            If dgbItem.FocusedRowHandle < dgbItem.RowCount - 1 Then Return
            If dgbItem.GetRowCellValue(dgbItem.FocusedRowHandle, "ItemID").Equals("") Then Return
        End If
Out:
        Dim drwNew As DataRow = List.ItemNew()
        drwNew.Item("StoreID") = AP_Shared.DefaultPM.StoreID
    End Sub
    ''' <summary>
    ''' An empty grid puts a message on the action bar and fails. The result is otherwise read from
    ''' ItemData.HasErrors after every row is checked.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim _Pass As Boolean = True
        dgbItem.ErrorReset()
        List.ItemData.AcceptChanges()
        If dgbItem.RowCount <= 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If

        With List.ItemData
            ' A row with no ItemID and QtyUM1 = 0 is skipped entirely, even for store and date. A
            ' blank ItemID with a quantity is an error. Hidden StoreID or DevDate columns are
            ' shown when they carry an error. DevDate one day before the request date gives
            ' DateDiff -1 and fails. Each quantity pair fails when its product is negative, so 5
            ' and -2 give -10 and fail, while zero always passes.
            For i As Integer = 0 To .Rows.Count - 1
                .Rows(i).ClearErrors()
                If .Rows(i).Item("ItemID").Equals("") Then
                    If .Rows(i)("QtyUM1") = 0 Then Continue For
                    .Rows(i).SetColumnError("ItemID", "Ô (Cell) này bắt buộc nhập.")
                End If
                'Store
                If .Rows(i).Item("StoreID").Equals("") Then
                    .Rows(i).SetColumnError("StoreID", "Ô (Cell) này bắt buộc nhập.")
                    dgbItem.Columns("StoreID").Visible = True
                End If
                'Date
                If DateDiff(DateInterval.Day, cldRequestDate.DateTime, .Rows(i).Item("DevDate")) < 0 Then
                    .Rows(i).SetColumnError("DevDate", "Ngày nhận hàng phải >= Ngày lập yêu cầu.")
                    dgbItem.Columns("DevDate").Visible = True
                End If
                If .Rows(i)("QtyUM1") * .Rows(i)("QtyUM2") < 0 Then
                    .Rows(i).SetColumnError("QtyUM1", "Dữ liệu sai sai rồi.")
                    .Rows(i).SetColumnError("QtyUM2", "Dữ liệu sai sai rồi.")
                End If
                If .Rows(i)("QtyUM1") * .Rows(i)("QtyUM3") < 0 Then
                    .Rows(i).SetColumnError("QtyUM1", "Dữ liệu sai sai rồi.")
                    .Rows(i).SetColumnError("QtyUM3", "Dữ liệu sai sai rồi.")
                End If
                If .Rows(i)("QtyUM2") * .Rows(i)("QtyUM3") < 0 Then
                    .Rows(i).SetColumnError("QtyUM2", "Dữ liệu sai sai rồi.")
                    .Rows(i).SetColumnError("QtyUM3", "Dữ liệu sai sai rồi.")
                End If

                'For Row
                If .Rows(i).HasErrors Then .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next

            If .HasErrors = True Then _Pass = False
        End With

        Return _Pass
    End Function
#End Region

#Region "Event"
    Private Sub dgbItem_DataSourceChanged(sender As Object, e As EventArgs) Handles dgbItem.DataSourceChanged
    End Sub
#End Region

End Class
