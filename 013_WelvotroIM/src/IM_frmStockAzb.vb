' Builds and saves an inventory adjustment of transaction type IE that brings the stock of one
' store to zero. Load wires the grid editors and header combos, and Shown creates an empty header
' row and an empty item table bound to the controls. Add checks store, iData and mode, then fills
' the grid from the stored procedure IM_spInsideItem_Izb and stamps the mode's defaults onto each
' row. Save validates header and rows, saves items, Dev entries and the header in that order, then
' posts through the background worker and resets the form. Option Compare Text makes the = and <>
' operators on strings in this file case-insensitive.
Option Compare Text

#Region "Imports"

Imports Welvotro.Libs
Imports Welvotro.SS
Imports Welvotro.CL
Imports Welvotro.SVR
Imports DevExpress.XtraEditors.Repository

#End Region ' Imports

Public Class IM_frmStockAzb

#Region "Objects"

    ''' <summary>
    ''' Adj holds the header list, the item table and their binding sources; every method here reads
    ''' or replaces its state.
    ''' </summary>
    Private Property Adj As New IM_clsInside
    ''' <summary>
    ''' Dev is saved under the same SessionID as Adj and later posted by CallPost.
    ''' </summary>
    Private Property Dev As New AP.GA_clsEntryDev
    ''' <summary>
    ''' PostBranchID and PostDate are set in ClickSave just before the worker starts and are read
    ''' only by CallPost.
    ''' </summary>
    Private PostBranchID As String = ""
    Private PostDate As Date

#End Region ' Objects

#Region "Ini Grid"

    ' Khởi tạo Grid
    Private Sub IniGrid()
        ' Chứng từ
        JS_ActionBar1.Info.Trans.DataGet("IE")
        ' Adj takes the IE transaction info loaded on the action bar; this runs on Load, before
        ' IniAdj on Shown uses Adj.
        Adj.Trans = JS_ActionBar1.Info.Trans


        dgcDetail.Dock = DockStyle.Fill
        Dim ObjGridLayout As New Libs.JS_GridLayout
        With ObjGridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvDetail
            .Layout()
        End With

        Dim objcmbAccountList As New CL.CL_cmbAccountList
        Dim cmbOffAcctX As JS_ComboX = TryCast(dgvDetail.Columns("OffAcctID").ColumnEdit, JS_ComboX)
        ' Keeps accounts starting with 6 except those starting with 622, plus any starting with
        ' 1381, 3381, 7 or 8; for example "6421" passes, "6221" is dropped and "1381" passes.
        Dim rowAcct = From row In JS_dtAcct Where _
            (row.Field(Of String)("AccountID").StartsWith("6") AndAlso Not row.Field(Of String)("AccountID").StartsWith("622")) _
            OrElse row.Field(Of String)("AccountID").StartsWith("1381") _
            OrElse row.Field(Of String)("AccountID").StartsWith("3381") _
            OrElse row.Field(Of String)("AccountID").StartsWith("7") _
            OrElse row.Field(Of String)("AccountID").StartsWith("8") Select row
        With objcmbAccountList
            .ComboX = cmbOffAcctX
            .DataSet(JS_Linq2Table(rowAcct, JS_dtAcct))
        End With

        Dim slkProjX As JS_SearchX = TryCast(dgvDetail.Columns("ProjID").ColumnEdit, JS_SearchX)
        Dim objslkProjList As New CL_slkProjList
        With objslkProjList
            .SearchX = slkProjX
            .DataSet(JS_dtProj.Copy)
        End With

        Dim slkJobX As JS_SearchX = TryCast(dgvDetail.Columns("JobID").ColumnEdit, JS_SearchX)
        Dim objslkJobList As New CL_slkJobList
        With objslkJobList
            .SearchX = slkJobX
            .DataSet(JS_dtJob.Copy)
        End With

        Dim slkCostX As JS_SearchX = TryCast(dgvDetail.Columns("CostID").ColumnEdit, JS_SearchX)
        Dim objslkCostList As New CL_slkCostList
        With objslkCostList
            .SearchX = slkCostX
            .DataSet(JS_dtCost.Copy)
        End With


        Dim objcmbBranchList As New CL.AD_cmbBranchList
        With objcmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim objslkObjectList As New CL.CL_slkObjectList
        With objslkObjectList
            .Search = slkObjectID
            .DataSet(JS_dtObject.Copy)
        End With

        Dim objcmbModeList As New CL_cmbItemIEMode
        With objcmbModeList
            .Combo = cmbIEModeID
            .Where = " WHERE ((I.IsLocked=0) AND (I.TransID='IE'))"
            .DataLoad()
        End With

        Dim objcmbStoreList As New CL_cmbStoreList
        ' Stores whose iStore is 2, 3 or 4 are left out of the store combo.
        Dim rowStore = From row In JS_dtStore Where _
            Not {2, 3, 4}.Contains(CInt(row.Field(Of Byte)("iStore"))) Select row
        With objcmbStoreList
            .IsAllow = True
            .Combo = cmbStoreID
            .DataSet(JS_Linq2Table(rowStore, JS_dtStore))
        End With

        Dim objcmbSystemList As New AP_cmbSystemList
        With objcmbSystemList
            .Combo = cmbiData
            .FilterID = "iData"
            .DataLoad()

            ' Which iData rows stay depends on IsDual; when it is False, Me_Shown also hides the
            ' iData label, combo and name box.
            If JS_SetupAP.IsDual = True Then
                .RowRemove(1)
            Else
                .RowRemove(0)
                .RowRemove(2)
            End If
        End With
    End Sub

#End Region ' Ini Grid

#Region "Ini Binding"

    ' Thiết lập List Bind
    Private Sub ListBind()

        ' IniAdj runs again after every save, and adding a second binding to the same control
        ' property throws, so binding happens only once.
        If cldDocumentDate.DataBindings.Count > 0 Then Exit Sub

        cldDocumentDate.DataBindings.Add( _
            New Binding("DateTime", Adj.ListBind, "DocumentDate", True))

        cldEntryTime.DataBindings.Add( _
            New Binding("Time", Adj.ListBind, "EntryTime", True))

        cmbBranchID.DataBindings.Add( _
            New Binding("Text", Adj.ListBind, "BranchID", True))

        slkObjectID.DataBindings.Add( _
            New Binding("Text", Adj.ListBind, "ObjectID", True))

        cmbIEModeID.DataBindings.Add( _
            New Binding("Text", Adj.ListBind, "IEModeID", True))

        cmbiData.DataBindings.Add( _
            New Binding("Text", Adj.ListBind, "iData", True))

        txtMemo1.DataBindings.Add( _
            New Binding("Text", Adj.ListBind, "Memo1", True))

        txtMemo2.DataBindings.Add( _
            New Binding("Text", Adj.ListBind, "Memo2", True))

    End Sub

    ' Thiết lập Item Bind
    Private Sub ItemBind()

        ' Same one-time guard as ListBind, because IZB_Load and IniAdj both call ItemBind.
        If txtItemID.DataBindings.Count > 0 Then Exit Sub

        txtItemID.DataBindings.Add( _
            New Binding("Text", Adj.ItemBind, "ItemID", True))

        txtUMID1.DataBindings.Add( _
            New Binding("Text", Adj.ItemBind, "UMID1", True))

        txtUMID2.DataBindings.Add( _
            New Binding("Text", Adj.ItemBind, "UMID2", True))

        txtUMID3.DataBindings.Add( _
            New Binding("Text", Adj.ItemBind, "UMID3", True))

        nudFactor1.DataBindings.Add( _
            New Binding("Value", Adj.ItemBind, "Factor1", True))

    End Sub

#End Region ' Ini Binding

#Region "Ini Adjust"

    ''' <summary>
    ''' Called on Shown and again after each successful save, so each run appends a fresh blank
    ''' header row and an empty item table.
    ''' </summary>
    Private Sub IniAdj()
        Dim sWhere As String = " WHERE (G.MRowID='')"
        Adj.ListLoad(sWhere) ' Tạo thông tin ADJUST và lấy DataTable trống của nó
        ListBind()
        Adj.ListAdd()

        ' Thêm một dữ liệu trống của ADJUST vào ADJUST->LisMT
        iStatus = 2

        Adj.ItemLoad(False) ' Tạo thông tin ItemMT và lấy DataTable trống của nó
        ' Starting with the empty item table means the grid has no rows until IZB_Load fills it.
        dgcDetail.DataSource = Adj.ItemBind
        ItemBind()

        ' Truy xuất chi tiết
        With dgvDetail
            .OptionsBehavior.ReadOnly = False
            ' Rows can't be added or deleted by hand; the grid only holds what IZB_Load returns.
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = True
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        cldEntryTime.Enabled = AP.AP_Shared.SetupIM.IsEntryTime

        ' Truy xuất Chứng từ
        With JS_ActionBar1
            .AddEnable = MenuAllow.IsAdd
            ' Save stays disabled until IZB_Load returns at least one row.
            .SaveEnable = False
            .CloseEnable = True
        End With

        CanClose = True
        cmbStoreID.Focus()
    End Sub

#End Region ' Ini Adjust

#Region "Set Action Bar"

    ' Thiết lập Action Bar
    Private Sub SetActionBar()
        With JS_ActionBar1
            ' Called through ClickSaveBef, so the action bar gets the current iStatus, branch and
            ' document date just before saving.
            .iRange = 1
            .IsAllow = True
            .Info.iSave = iStatus
            .Info.Trans.TransID = "IE"
            .Info.MRowID = ""
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = cldDocumentDate.DateTime
            .ActionBarGet()
        End With
    End Sub

#End Region ' Set Action Bar

#Region "IZB_Load"

    Private Sub IZB_Load()
        ' Combines the document date with the hour and minute of the entry time and zero seconds;
        ' a time of 14:37:52 becomes 14:37:00 on the document date.
        Dim Date2 As New Date(cldDocumentDate.DateTime.Year, cldDocumentDate.DateTime.Month, cldDocumentDate.DateTime.Day, cldEntryTime.Time.Hour, cldEntryTime.Time.Minute, 0)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spInsideItem_Izb"
            .SqlParaClear()
            .SqlParaAdd("@StoreID", cmbStoreID.Text)
            .SqlParaAdd("@Date2", Date2)
            .SqlParaAdd("@iData", cmbiData.Text)
            .SqlParaAdd("@IsNoneAmt", chkIsNoneAmt.Checked)

            .SqlParaAdd("@OutputName", JS_OutputName)
            ' The result replaces ItemData entirely, so clicking Add again discards the earlier
            ' rows and reloads them.
            Adj.ItemData = .ReturnDataTable
            Adj.ItemBind.DataSource = Adj.ItemData
            ' Because of ItemBind's guard this adds nothing once IniAdj has bound the controls.
            ItemBind()

            txtMemo1.Text = "Điều chỉnh tồn = 0, kho: " & cmbStoreID.Text
            txtMemo2.Text = cmbStoreID.Text

            ' With a mode chosen, ProjID and CostID are always overwritten, even with an empty
            ' value, while JobID and OffAcctID change only when the mode supplies a non-empty one.
            If cmbIEModeID.Text.Equals("") = False Then
                For Each row As DataRow In Adj.ItemData.Rows
                    With row
                        !ProjID = cmbIEModeID.GetColumnValue("ProjID", "")
                        !CostID = cmbIEModeID.GetColumnValue("CostID", "")

                        If cmbIEModeID.GetColumnValue("JobID", "").Equals("") = False Then
                            !JobID = cmbIEModeID.GetColumnValue("JobID", "")
                        End If

                        If cmbIEModeID.GetColumnValue("OffAcctID", "").Equals("") = False Then
                            !OffAcctID = cmbIEModeID.GetColumnValue("OffAcctID", "")
                        End If

                        ' Accepting each row keeps the mode defaults from showing as pending
                        ' edits.
                        .AcceptChanges()
                    End With
                Next
            End If

            JS_ActionBar1.SaveEnable = dgvDetail.RowCount > 0
        End With
    End Sub

#End Region ' IZB_Load

#Region "Check Valid"

    ''' <summary>
    ''' With iStep = 1 only the three fields needed to load the stock are checked; any other value
    ''' goes on to the full save check and, on success, sets the document code.
    ''' </summary>
    Private Function BefSave(ByVal iStep As Byte) As Boolean
        JS_ActionBar1.MsgClear()
        JS_ErrorPro.Clear()
        Dim isError As Boolean = JS_ErrorValidate(cmbiData, "")
        ' Or rather than OrElse makes every validation run, so each empty control is flagged in
        ' one pass.
        isError = JS_ErrorValidate(cmbIEModeID, "") Or isError
        isError = JS_ErrorValidate(cmbStoreID, "") Or isError

        If isError = True Then
            Return False
        End If

        If iStep = 1 Then Return True

        isError = JS_ErrorValidate(slkObjectID, "") Or isError

        isError = JS_ErrorValidate(txtMemo1, "") Or isError

        isError = JS_ErrorValidate(cmbBranchID, "") Or isError

        If isError = True Then
            Return False
        End If

        txtMemo2.Focus()

        ' Chi tiết
        If dgvDetail.RowCount <= 0 Then
            With JS_Msg
                .Msg1 = "Anh/Chị chưa nhập dữ liệu chi tiết."
                .Msg2 = "Please input detail data"
                JS_ActionBar1.Msg = JS_Msg
            End With
            Return False
        End If

        If IsCheckDetail() = False Then
            Return False
        End If

        ' The code is built only after all checks pass, from the branch, date, iData and object
        ' they confirmed.
        SetAutoID()
        Return True
    End Function

    ' Thiết lập AutoID
    Private Sub SetAutoID()
        ' Builds the document code for IE from the entry date, iData, branch and object with an
        ' empty bank account, and hands it to Adj.
        Dim Code As New AP.AD_clsTransCode
        With Code
            .TransID = "IE"
            .EntryDate = cldDocumentDate.DateTime
            .DataID = cmbiData.Text
            .BranchID = cmbBranchID.Text
            .BankAcnoID = ""
            .ObjectID = slkObjectID.Text
            .GetFixedID()
        End With
        Adj.Code = Code
    End Sub

    ' Check Valid Detail
    Private Function IsCheckDetail() As Boolean
        Dim isQty As Boolean = False
        Dim isValid As Boolean = True

        dgvDetail.ErrorReset()

        ' Accepting first lets HasErrors below reflect only the column errors set in this loop.
        Adj.ItemData.AcceptChanges()

        With Adj.ItemData
            For Each row As DataRow In Adj.ItemData.Rows
                row.ClearErrors()

                ' A single non-zero quantity in any unit marks the batch as adjustable; rows with
                ' QtyUM2 = -5 and all zeros give isQty = True.
                If row("QtyUM1") <> 0 OrElse row("QtyUM2") <> 0 _
                    OrElse row("QtyUM3") <> 0 _
                    Then isQty = True

                If row("OffAcctID").Equals("") Then
                    row.SetColumnError("OffAcctID", "Ô (Cell) này bắt buộc nhập.")
                    ' The column is forced visible so the flagged cell can be seen even if the
                    ' layout hid it.
                    dgvDetail.Columns("OffAcctID").Visible = True
                End If

                If row.HasErrors Then row.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next
        End With

        ' Any row with an empty OffAcctID makes the detail invalid, and so does having no quantity
        ' at all.
        If Adj.ItemData.HasErrors Then
            isValid = False
        End If

        If isQty = False Then
            With JS_Msg
                .Msg1 = "Không có mặt hàng nào để điều chỉnh."
                .Msg2 = "No item have quantity need adjust."
                JS_ActionBar1.Msg = JS_Msg
            End With
            isValid = False
        End If

        Return isValid
    End Function

#End Region ' Check Valid

#Region "Click Action Bar 1"

    ' Click New
    Private Sub JS_ActionBar1_ClickAdd(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd

        ' Add stays enabled so the stock can be reloaded after changing the store, mode or date.
        JS_ActionBar1.AddEnable = True

        If BefSave(1) = False Then Exit Sub

        ' Load dữ liệu tồn kho
        IZB_Load()
    End Sub

    ' Thực hiện lưu
    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave

        ' Step 0 runs the full check, including detail rows and SetAutoID.
        If BefSave(0) = False Then Exit Sub

        ' List Save
        Dim ListRow As DataRow = Adj.ListPosition
        ' The current header row takes the form values; MRowID starts blank before saving.
        With ListRow
            !MRowID = ""
            !SysID = "IST"
            !DocumentDate = cldDocumentDate.DateTime
            !EntryTime = cldEntryTime.Time
            !ObjectID = slkObjectID.Text
            !BranchID = cmbBranchID.Text
            !iData = cmbiData.Text
            !IEModeID = cmbIEModeID.Text
            !Memo1 = txtMemo1.Text
            !Memo2 = txtMemo2.Text
        End With

        Dim mList As IM_clsInside = Adj
        With mList
            ' A new session ID links this save; Dev reuses it below.
            .SessionID = JS_NewID()
            .iSave = iStatus
            If .ItemSave() = False Then Exit Sub
        End With

        Dim mList2 As AP.GA_clsEntryDev = Dev
        With mList2
            .SessionID = Adj.SessionID
            .TransID = "IE"
            .iSave = iStatus
            If .DevSave() = False Then Exit Sub
        End With

        Dim mTask As IM_clsInside = Adj
        ' The header is saved last, only after ItemSave and DevSave both succeed; a failure in
        ' either leaves the form as it is.
        If mTask.ListSave = True Then
            Try
                ' MRowID is read from the header row only after ListSave has returned True, and
                ' CallPost posts with it.
                Dev.MRowID = ListRow("MRowID")
                PostBranchID = cmbBranchID.Text : PostDate = cldDocumentDate.DateTime

                ' RunWorkerAsync throws InvalidOperationException if the worker is still busy; the
                ' catch then reports failure although the document was already saved.
                bgrWorker.RunWorkerAsync()

                ' Clearing rows and rerunning IniAdj readies the form for the next adjustment
                ' while posting is still pending.
                Adj.ItemData.Rows.Clear()
                JS_ActionBar1.MsgSet = "Điều chỉnh tồn = 0 thành công."
                IniAdj()
            Catch ex As Exception
                JS_ActionBar1.MsgSet = "Điều chỉnh tồn = 0 gặp lỗi."
            Finally
            End Try
        End If
    End Sub

    ' Set JS_ActionBar1 before edit/save
    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub

#End Region ' Click Action Bar 1

#Region "State Form"

    ' Khi Load
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Load comes before Shown, so the grid layout, combo sources and Adj.Trans are ready
        ' before IniAdj binds data.
        IniGrid()
    End Sub

    ' Khi Shown
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        IniAdj()

        lbliData.Visible = JS_SetupAP.IsDual
        cmbiData.Visible = JS_SetupAP.IsDual
        txtiDataName.Visible = JS_SetupAP.IsDual
    End Sub

#End Region ' State Form

#Region "Event Control"

    Private Sub cmbiData_TextChanged(sender As Object, e As EventArgs) Handles cmbiData.TextChanged
        ' Shows the name for the selected iData code.
        txtiDataName.Text = cmbiData.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbIEModeID_TextChanged(sender As Object, e As EventArgs) Handles cmbIEModeID.TextChanged
        txtIEModeName.Text = cmbIEModeID.GetColumnValue("IEModeName1")
    End Sub

    Private Sub slkObjectID_TextChanged(sender As Object, e As EventArgs) Handles slkObjectID.TextChanged
        txtObjectName.Text = slkObjectID.GetColumnValue("ObjectName1", "")
    End Sub

#End Region ' Event Control

#Region "Event BG Worker"

    Private Sub RunWorkerStart(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgrWorker.DoWork
        ' The worker only starts CallPost, which moves back to the UI thread itself.
        CallPost()
    End Sub

    ''' <summary>
    ''' Parameterless, matching CallPost so it can be passed to Invoke.
    ''' </summary>
    Public Delegate Sub CallBack()

    ''' <summary>
    ''' BackgroundWorker raises DoWork on a worker thread, so this re-enters itself through Invoke
    ''' and the whole posting runs on the UI thread. The worker thread only waits for it. The Invoke
    ''' cannot run until ClickSave has returned, which means after IniAdj has already reset the
    ''' form, so the branch and date kept at the save are posted.
    ''' </summary>
    Private Sub CallPost()
        ' On the worker thread this is True, so the call is marshalled to the UI thread and this
        ' copy returns once it finishes.
        If Me.InvokeRequired Then
            Dim d = New CallBack(AddressOf CallPost)
            If d Is Nothing Then Exit Sub
            Me.Invoke(d, New Object() {})
            Exit Sub
        End If

        JS_WaitFormClose()
        Try
            ' The document is already saved when this runs. A posting exception is caught here and
            ' shown to the user.
            Dev.EntryPost(PostBranchID, Dev.MRowID, PostDate)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

#End Region ' Event BG Worker

End Class
