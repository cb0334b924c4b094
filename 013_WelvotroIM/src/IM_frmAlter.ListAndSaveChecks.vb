' Sets up the lookups, grids, find bar and data bindings of the IM_frmAlter form, and checks a
' document before it is saved. ComboLoad, GridList, FindBarLoad and DataBind prepare the form.
' DataFind loads the header list into List.ListBind, and DetailLoad then binds List.ItemExp and
' List.ItemImp to the dgvExp and dgvImp grids. BefSave writes the form into List and checks the
' header fields. On the full step it also checks the date, the detail rows (through IsCheckDetail)
' and the document number. Option Compare Text makes string = and Like comparisons
' case-insensitive, but String.Equals calls are not affected.
Option Compare Text
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs
Partial Public Class IM_frmAlter
    Inherits Welvotro.Libs.JS_Form

#Region "DEFINE VARIABLES"
#End Region

#Region "COMBOBOX COLUMN"
    ''' <summary>
    ''' Gives each grid's ItemID editor its own CL_slkItemList source, built from the JS_dtItem rows
    ''' whose iItem byte is above zero. The method is also its own AftRefresh handler, so a refresh
    ''' in either editor reloads both sources.
    ''' </summary>
    Private Sub Item_Load()
        Dim srcExp As New CL_slkItemList
        Dim srcImp As New CL_slkItemList
        Dim txtExp As JS_SearchX = TryCast(dgvExp.Columns("ItemID").ColumnEdit, JS_SearchX)
        Dim txtImp As JS_SearchX = TryCast(dgvImp.Columns("ItemID").ColumnEdit, JS_SearchX)
        Dim rows = From row In JS_dtItem.AsEnumerable() Where row.Field(Of Byte)("iItem") > 0 Select row
        With srcExp
            .SearchX = txtExp
            .DataSet(JS_Linq2Table(rows, JS_dtItem))
        End With
        With srcImp
            .SearchX = txtImp
            .DataSet(JS_Linq2Table(rows, JS_dtItem))
        End With
        ' Handlers are attached only while IsShowed is false, so a re-run after that point does
        ' not add more subscriptions.
        If IsShowed Then Exit Sub
        AddHandler txtExp.AftRefresh, AddressOf Item_Load
        AddHandler txtImp.AftRefresh, AddressOf Item_Load
    End Sub
    ''' <summary>
    ''' Same pattern as Item_Load for ColorID, with no row filter. Each grid gets its own
    ''' DataTable.Copy of JS_dtColor, so the two editors do not share one table instance.
    ''' </summary>
    Private Sub Color_Load()
        Dim srcExp As New CL_slkItemColor
        Dim srcImp As New CL_slkItemColor
        Dim txtExp As JS_SearchX = TryCast(dgvExp.Columns("ColorID").ColumnEdit, JS_SearchX)
        Dim txtImp As JS_SearchX = TryCast(dgvImp.Columns("ColorID").ColumnEdit, JS_SearchX)
        With srcExp
            .SearchX = txtExp
            .DataSet(JS_dtColor.Copy())
        End With
        With srcImp
            .SearchX = txtImp
            .DataSet(JS_dtColor.Copy())
        End With
        If IsShowed Then Exit Sub
        AddHandler txtExp.AftRefresh, AddressOf Color_Load
        AddHandler txtImp.AftRefresh, AddressOf Color_Load
    End Sub
    ''' <summary>
    ''' Same pattern as Color_Load, with each grid's SizeID editor getting a copy of JS_dtSize.
    ''' </summary>
    Private Sub Size_Load()
        Dim srcExp As New CL_slkItemSize
        Dim srcImp As New CL_slkItemSize
        Dim txtExp As JS_SearchX = TryCast(dgvExp.Columns("SizeID").ColumnEdit, JS_SearchX)
        Dim txtImp As JS_SearchX = TryCast(dgvImp.Columns("SizeID").ColumnEdit, JS_SearchX)
        With srcExp
            .SearchX = txtExp
            .DataSet(JS_dtSize.Copy())
        End With
        With srcImp
            .SearchX = txtImp
            .DataSet(JS_dtSize.Copy())
        End With
        If IsShowed Then Exit Sub
        AddHandler txtExp.AftRefresh, AddressOf Size_Load
        AddHandler txtImp.AftRefresh, AddressOf Size_Load
    End Sub
    ''' <summary>
    ''' Same pattern as Color_Load, with each grid's AbcID editor getting a copy of JS_dtAbc.
    ''' </summary>
    Private Sub Abc_Load()
        Dim srcExp As New CL_slkItemAbc
        Dim srcImp As New CL_slkItemAbc
        Dim txtExp As JS_SearchX = TryCast(dgvExp.Columns("AbcID").ColumnEdit, JS_SearchX)
        Dim txtImp As JS_SearchX = TryCast(dgvImp.Columns("AbcID").ColumnEdit, JS_SearchX)
        With srcExp
            .SearchX = txtExp
            .DataSet(JS_dtAbc.Copy())
        End With
        With srcImp
            .SearchX = txtImp
            .DataSet(JS_dtAbc.Copy())
        End With
        If IsShowed Then Exit Sub
        AddHandler txtExp.AftRefresh, AddressOf Abc_Load
        AddHandler txtImp.AftRefresh, AddressOf Abc_Load
    End Sub
#End Region

#Region "GRIDVIEW"
    ''' <summary>
    ''' Applies the saved layout for this menu's grid to dgvList, then turns on checkbox multi-row
    ''' selection with a select-all box in the header.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        Dim layout As New JS_GridLayout
        With layout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        dgvList.OptionsSelection.MultiSelect = True
        dgvList.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
        dgvList.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
#End Region

#Region "GRID/DOC FINDBAR"
    ''' <summary>
    ''' Seeds the find bar with one default filter. When List.Trans.iLoad is 1 it shows documents
    ''' dated the current date; any other value matches the current period with Like. The Except
    ''' clause always limits results to this menu's TransID.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim word As New JS_Find
        Select Case List.Trans.iLoad
            Case 1
                With word
                    .DataField = "DocumentDate"
                    .DataFunc = "="
                    .DataValue = JS_CurrentDate
                End With
            Case Else
                With word
                    .DataField = "PeriodID"
                    .DataFunc = "Like"
                    .DataValue = JS_PeriodID
                End With
        End Select
        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(word)
            .Except = "(G.TransID='" & MenuAllow.MenuID & "')"
            .IsLockNoneFind = True
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub
    ''' <summary>
    ''' Opens straight onto one document when MenuAllow.EntryID is set and iStatus is 1 or less. It
    ''' replaces the default filters with a DocumentID match and runs the find.
    ''' </summary>
    Private Sub Thrilldown()
        If MenuAllow.EntryID.Equals("") Then Exit Sub
        If Me.iStatus > 1 Then Exit Sub
        Dim word As New JS_Find
        With word
            .DataField = "DocumentID"
            .DataFunc = "Like"
            .DataValue = MenuAllow.EntryID
        End With
        With JS_FindBar1
            .FindDefaultClear()
            .FindDefaultAdd(word)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        ' Clearing EntryID makes the jump happen once, so a later call falls back to the normal
        ' find bar state.
        MenuAllow.EntryID = ""
    End Sub
#End Region

#Region "LOAD FORM"
    ''' <summary>
    ''' Fills every lookup and combo before the bindings in DataBind use them.
    ''' </summary>
    Private Sub ComboLoad()
        Dim branch As New AD_cmbBranchList
        With branch
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        ' slkIEmodeID1 lists modes with iIEMode=2 and slkIEmodeID2 lists modes with iIEMode=1.
        ' Both lists are limited to unlocked rows of this menu's TransID.
        Dim mode1 As New CL_slkItemIEmode
        With mode1
            .Search = slkIEmodeID1
            .Where = " WHERE ((I.IsLocked=0)" & _
                    "  AND (I.iIEMode=2)" & _
                    " AND (I.TransID='" & MenuAllow.MenuID & "'))"
            .DataLoad()
        End With
        Dim mode2 As New CL_slkItemIEmode
        With mode2
            .Search = slkIEmodeID2
            .Where = " WHERE ((I.IsLocked=0)" & _
                    "  AND (I.iIEMode=1)" & _
                    " AND (I.TransID='" & MenuAllow.MenuID & "'))"
            .DataLoad()
        End With
        Dim Truck As New CL_slkTruckList
        With Truck
            .Search = slkDevTruckID
            .Where = " WHERE (T.IsLocked=0)"
            .DataLoad()
        End With
        ' Each AP_cmbSystemList fills its combo with the system entries named by FilterID.
        Dim idata As New AP_cmbSystemList
        With idata
            .Combo = cmbiData
            .FilterID = "iData"
            .DataLoad()
        End With
        Dim iOffset As New AP_cmbSystemList
        With iOffset
            .Combo = cmbiOffset
            .FilterID = "iOffsetIA"
            .DataLoad()
        End With
        Dim iapp As New AP_cmbSystemList
        With iapp
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With
        Dim iclosed As New AP_cmbSystemList
        With iclosed
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With

        With Frw
            .TransID = MenuAllow.MenuID
            .DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' Binds each header control to a column of List.ListBind with formatting enabled. Adding a
    ''' second binding to the same control property throws, so this must run only once.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        txtDocumentID.DataBindings.Add(New Binding("Text", List.ListBind, "DocumentID", True))
        cldDocumentDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DocumentDate", True))
        cldEntryTime.DataBindings.Add(New Binding("Time", List.ListBind, "EntryTime", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        slkObjectID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID", True))
        slkIEmodeID1.DataBindings.Add(New Binding("Text", List.ListBind, "IEModeID1", True))
        slkIEmodeID2.DataBindings.Add(New Binding("Text", List.ListBind, "IEModeID2", True))
        cmbiOffset.DataBindings.Add(New Binding("Text", List.ListBind, "iOffset", True))
        cmbiData.DataBindings.Add(New Binding("Text", List.ListBind, "iData", True))
        cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        txtSysID.DataBindings.Add(New Binding("Text", List.ListBind, "SysID", True))

        slkDevTruckID.DataBindings.Add(New Binding("Text", List.ListBind, "DevTruckID", True))
        txtDevShipper.DataBindings.Add(New Binding("Text", List.ListBind, "DevShipper", True))
        txtDevReceiver.DataBindings.Add(New Binding("Text", List.ListBind, "DevReceiver", True))
        txtDevDriver.DataBindings.Add(New Binding("Text", List.ListBind, "DevDriver", True))
        txtDevAddr.DataBindings.Add(New Binding("Text", List.ListBind, "DevAddr", True))
        txtDevTel.DataBindings.Add(New Binding("Text", List.ListBind, "DevTel", True))
        txtDevWeigh.DataBindings.Add(New Binding("Text", List.ListBind, "DevWeigh", True))
    End Sub
#End Region

#Region "DATA BIND"
    ''' <summary>
    ''' Reloads the header list with the given filter. It gives the same List.ListBind object to
    ''' both the list grid and the action bar.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    ''' <summary>
    ''' Does nothing until IsShowed is true. Otherwise it reloads the detail rows, passing isTemp
    ''' through, and rebinds both detail grids to the refreshed tables.
    ''' </summary>
    Private Sub DetailLoad(Optional isTemp As Boolean = False)
        If Not IsShowed Then Exit Sub
        With List
            .ItemLoad(isTemp)
            dgcExp.DataSource = .ItemExp
            dgcImp.DataSource = .ItemImp
        End With
    End Sub
    ''' <summary>
    ''' Switches to the document tab and copies the current status, TransID, MRowID, branch and date
    ''' into the action bar. ActionBarGet then works from these values.
    ''' </summary>
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc
        With JS_ActionBar1
            .iRange = 1
            .IsAllow = True
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = CStr(txtMRowID.Text)
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = cldDocumentDate.DateTime
            .ActionBarGet()
        End With
    End Sub
    ''' <summary>
    ''' Builds the numbering request from the form's header. CByte throws if cmbiData.Text is not a
    ''' whole number from 0 to 255.
    ''' </summary>
    Private Sub SetAutoID(ByVal isGetID As Boolean)
        Dim code As New AD_clsTransCode
        With code
            .TransID = MenuAllow.MenuID
            .EntryDate = cldDocumentDate.DateTime
            .DataID = CByte(cmbiData.Text)
            .BranchID = cmbBranchID.Text
            .BankAcnoID = ""
            .ObjectID = slkObjectID.Text
        End With
        ' With isGetID, the next number is written into txtDocumentID, and ListWrite pushes it
        ' back into List. Otherwise GetFixedID runs and the whole code object is handed to
        ' List.Code for the save.
        If isGetID Then
            With code
                .GetNextID()
                txtDocumentID.Text = .NextID
                List.ListWrite()
            End With
        Else
            With code
                .GetFixedID()
                List.Code = code
            End With
        End If
    End Sub
    ''' <summary>
    ''' Returns True when the document may be saved, and shows the ErrorSave alert otherwise. Form
    ''' values are written into List before any check runs.
    ''' </summary>
    Private Function BefSave(ByVal iStep As Byte) As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = Me.iStatus
        Dim isSave As Boolean = False

        ' Or, not OrElse, is used so that every control is validated and each one that fails gets
        ' its own error mark, not only the first.
        Dim isError As Boolean = False
        isError = isError Or JS_ErrorValidate(cmbiData, "")
        isError = isError Or JS_ErrorValidate(cmbBranchID, "")
        isError = isError Or JS_ErrorValidate(cmbiOffset, "")
        isError = isError Or JS_ErrorValidate(slkObjectID, "")
        isError = isError Or JS_ErrorValidate(slkIEmodeID1, "")
        isError = isError Or JS_ErrorValidate(slkIEmodeID2, "")
        If isError Then GoTo Found
        ' Step 1 stops after the header checks and returns True without the date, detail or number
        ' checks.
        If iStep = 1 Then GoTo Skip

        txtMemo2.Focus()

        If JS_ErrorValidate(txtMemo1, "") Then GoTo Found
        ' DateDiff counts whole days from today to the document date. A date 7 days ahead passes;
        ' one 8 days ahead gives 8 and is rejected. Past dates always pass.
        If DateDiff(DateInterval.Day, Today, cldDocumentDate.DateTime) > 7 Then
            JS_ErrorPro.SetError(cldDocumentDate, "Ngày sai sai: Bạn đi đến tương lai xa quá rồi.")
            GoTo Found
        End If
        If Not IsCheckDetail() Then GoTo Found

        ' Auto-numbered transactions with iStatus 2 get a fixed code through SetAutoID(False). In
        ' every other case the typed document number must be filled in and must not already exist.
        If List.Trans.IsAuto AndAlso iStatus = 2 Then
            SetAutoID(False)
        Else
            If JS_ErrorValidate(txtDocumentID, "") Then GoTo Found
            If List.ListExists() Then
                JS_ErrorPro.SetIconAlignment(txtDocumentID, ErrorIconAlignment.MiddleLeft)
                JS_ErrorPro.SetError(txtDocumentID, "Số chứng từ bị trùng.")
                GoTo Found
            End If
        End If
Skip:
        isSave = True
Found:
        If Not isSave Then Welvotro.AP.Func.AP_ShowAlertPanel("ErrorSave")
        Return isSave
    End Function
    ''' <summary>
    ''' Returns False when the QtyUM1 total in either detail grid is zero or less, or when any row
    ''' of List.ItemData fails a check. Failing rows are marked with column and row errors.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim t As Decimal = CDec(dgvExp.Columns("QtyUM1").SummaryItem.SummaryValue)
        If t <= 0 Then
            With JS_Msg
                .Msg1 = "Anh/Chị chưa nhập dữ liệu chi tiết."
                .Msg2 = "Please input detail data"
            End With
            JS_ActionBar1.Msg = JS_Msg
            Return False
        End If
        t = CDec(dgvImp.Columns("QtyUM1").SummaryItem.SummaryValue)
        If t <= 0 Then
            With JS_Msg
                .Msg1 = "Anh/Chị chưa nhập dữ liệu chi tiết."
                .Msg2 = "Please input detail data"
            End With
            JS_ActionBar1.Msg = JS_Msg
            Return False
        End If
        Dim isCheck As Boolean = True

        dgvExp.ErrorReset()
        dgvImp.ErrorReset()

        With List.ItemData
            ' ClearErrors removes marks from earlier runs, so only this run's faults remain when
            ' HasErrors is read at the end.
            For i As Integer = 0 To .Rows.Count - 1
                .Rows(i).ClearErrors()
                ' Rows with an empty ItemID and a zero QtyUM1 are treated as blank and skipped.
                If .Rows(i)("ItemID").Equals("") AndAlso .Rows(i)("QtyUM1") = 0 Then Continue For
                ' Each required column that is empty is flagged and made visible in both grids, so
                ' a hidden column still shows its error.
                If .Rows(i)("OffsetID").Equals("") Then
                    .Rows(i).SetColumnError("OffsetID", "Ô (Cell) này bắt buộc nhập.")
                    dgvExp.Columns("OffsetID").Visible = True
                    dgvImp.Columns("OffsetID").Visible = True
                End If
                If .Rows(i)("IvmAcctID").Equals("") Then
                    .Rows(i).SetColumnError("IvmAcctID", "Ô (Cell) này bắt buộc nhập.")
                    dgvExp.Columns("IvmAcctID").Visible = True
                    dgvImp.Columns("IvmAcctID").Visible = True
                End If
                If .Rows(i)("OffAcctID").Equals("") Then
                    .Rows(i).SetColumnError("OffAcctID", "Ô (Cell) này bắt buộc nhập.")
                    dgvExp.Columns("OffAcctID").Visible = True
                    dgvImp.Columns("OffAcctID").Visible = True
                End If
                If .Rows(i)("StoreID").Equals("") Then
                    .Rows(i).SetColumnError("StoreID", "Ô (Cell) này bắt buộc nhập.")
                    dgvExp.Columns("StoreID").Visible = True
                    dgvImp.Columns("StoreID").Visible = True
                End If
                If .Rows(i)("QtyUM1") <= 0 Then .Rows(i).SetColumnError("QtyUM1", "Ô (Cell) này bắt buộc nhập.")

                ' A negative product means the two quantities have opposite signs. For example,
                ' QtyUM1 5 and QtyUM2 -2 give -10, and both cells are flagged. A zero quantity
                ' gives 0 and passes this check.
                If .Rows(i)("QtyUM1") * .Rows(i)("QtyUM2") < 0 Then
                    .Rows(i).SetColumnError("QtyUM1", "Dữ liệu sai sai rồi.")
                    .Rows(i).SetColumnError("QtyUM2", "Dữ liệu sai sai rồi.")
                End If
                If .Rows(i)("QtyUM1") * .Rows(i)("QtyUM3") < 0 Then
                    .Rows(i).SetColumnError("QtyUM1", "Dữ liệu sai sai rồi.")
                    .Rows(i).SetColumnError("QtyUM3", "Dữ liệu sai sai rồi.")
                End If

                If .Rows(i).HasErrors Then .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next
            ' DataTable.HasErrors is True if any row still carries an error after the loop.
            If .HasErrors Then isCheck = False
        End With
        Return isCheck
    End Function
#End Region

End Class
