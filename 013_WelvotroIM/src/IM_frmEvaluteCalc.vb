' Revalues the stock of one store and records the result as a document whose accounting entries
' are then posted. On load, IniGrid fills the grid editors and header combos, and Reset sets the
' default values. The Add button runs BefSave(1), then StoreLoad, which asks List.ItemCalc for the
' item rows and applies the chosen IE mode's defaults to them. The Save button fills List, runs
' BefSave(0), then saves the items, Dev and the header in that order. It then starts bgrWorker,
' whose handler posts the entries through Dev on the UI thread.
Option Compare Text
#Region "Imports"
Imports Welvotro.Libs
Imports DevExpress.Utils
Imports Welvotro.AP
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.CL
#End Region
Public Class IM_frmEvaluteCalc
#Region "Form mothods"
    ''' <summary>
    ''' Holds the header values and the calculated item rows; ItemBind is the grid's data source and
    ''' ItemData is the table behind it.
    ''' </summary>
    Private Property List As New IM_clsEvaluteCalc
    Private Property Dev As New GA_clsEntryDev
    ''' <summary>
    ''' Shared by Reset, StoreLoad and ClickSave; each one rebuilds it before reading it.
    ''' </summary>
    Private Property EntryTime As Date
    ''' <summary>
    ''' Lets CallPost hand itself to Invoke when it runs off the UI thread.
    ''' </summary>
    Public Delegate Sub CallBack()
    Private Sub IniGrid()
        Dim Layout As JS_GridLayout
        dgcDetail.Dock = DockStyle.Fill
        'Tạo lưới cho hạch toán ---------*
        Layout = New JS_GridLayout With {
            .GridID = MenuAllow.MenuID,
            .GridView = dgvDetail
        }
        Layout.Layout()
        Layout = Nothing

        Dim clsAcct As New CL_cmbAccountList()
        clsAcct.ComboX = TryCast(dgvDetail.Columns("OffAcctID").ColumnEdit, JS_ComboX)
        ' Keeps accounts that start with 6 but not 622, or start with 1381, 3381, 7 or 8; for
        ' example 632 and 1381 stay, while 6221 and 331 are dropped.
        clsAcct.DataSet(js_dtAcct.AsEnumerable().
                        Where(Function(row) Not (Not (row.Field(Of String)("AccountID").StartsWith("6") AndAlso Not row.Field(Of String)("AccountID").StartsWith("622")) AndAlso
                                  Not row.Field(Of String)("AccountID").StartsWith("1381") AndAlso Not row.Field(Of String)("AccountID").StartsWith("3381") AndAlso Not row.Field(Of String)("AccountID").StartsWith("7")) OrElse
                                  row.Field(Of String)("AccountID").StartsWith("8")).
                                     Select(Function(row) row).JS_Linq2Table(js_dtAcct))

        Dim txtProjID As New CL_slkProjList() With {
            .SearchX = TryCast(dgvDetail.Columns("ProjID").ColumnEdit, JS_SearchX)
        }
        ' Each search editor gets a copy of the shared lookup table rather than the table itself.
        txtProjID.DataSet(js_dtProj.Copy)

        Dim txtJobID As New CL_slkJobList() With {
            .SearchX = TryCast(dgvDetail.Columns("JobID").ColumnEdit, JS_SearchX)
        }
        txtJobID.DataSet(js_dtJob.Copy)

        Dim txtCostID As New CL_slkCostList() With {
            .SearchX = TryCast(dgvDetail.Columns("CostID").ColumnEdit, JS_SearchX)
        }
        txtCostID.DataSet(js_dtCost.Copy)

        Dim clsBranch As New AD_cmbBranchList() With {
            .MenuID = MenuAllow.MenuID,
            .Combo = cmbBranchID,
            .IsAllow = True,
            .iMRP = 1,
            .Where = " WHERE (IsLocked=0)"
        }
        clsBranch.DataLoad()
        clsBranch = Nothing


        Dim objID As New CL_slkObjectList() With {
            .Search = slkObjectID
        }
        objID.DataSet(js_dtObject.Copy)
        objID = Nothing

        Dim clsIEModeID As New CL_cmbItemIEMode With {
            .Combo = cmbIEModeID,
            .Where = " WHERE ((I.IsLocked=0) AND (I.iIEMode=2) AND (I.TransID='IE'))"
        }
        clsIEModeID.DataLoad()
        clsIEModeID = Nothing

        Dim clsStore As New CL_cmbStoreList
        clsStore.IsAllow = True
        clsStore.Combo = cmbStoreID
        ' Stores whose iStore is 9 are left out of the store list.
        clsStore.DataSet(js_dtStore.AsEnumerable().Where(Function(row) Not (row.Field(Of Byte)("iStore") = 9)).Select(Function(row) row).JS_Linq2Table(js_dtStore))
        clsStore = Nothing

        Dim clsiData As New AP_cmbSystemList
        clsiData.Combo = cmbiData
        clsiData.FilterID = "iData"
        clsiData.DataLoad()
        ' Dual mode removes code 1 from the list; otherwise codes 0 and 2 are removed.
        If js_SetupAP.IsDual Then
            clsiData.RowRemove(CStr(1))
        Else
            clsiData.RowRemove(CStr(0))
            clsiData.RowRemove(CStr(2))
        End If
        clsiData = Nothing

    End Sub
    ''' <summary>
    ''' Ties the header item controls to List.ItemBind, so they follow the grid's current row.
    ''' </summary>
    Private Sub ItemBind()
        ' StoreLoad calls this on every Add, and WinForms throws if a second binding is added to
        ' the same property, so the controls are bound only once.
        If txtItemID.DataBindings.Count > 0 Then Exit Sub
        txtItemID.DataBindings.Add(New Binding("Text", List.ItemBind, "ItemID", True))
        txtUMID1.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID1", True))
        txtUMID2.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID2", True))
        txtUMID3.DataBindings.Add(New Binding("Text", List.ItemBind, "UMID3", True))
        nudFactor1.DataBindings.Add(New Binding("Value", List.ItemBind, "Factor1", True))
    End Sub
    ''' <summary>
    ''' Runs before each save, giving the action bar the current branch, date, menu ID and iStatus.
    ''' </summary>
    Private Sub SetActionBar()
        With JS_ActionBar1
            .iRange = 1
            .IsAllow = True
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = ""
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = cldDocumentDate.DateTime
            .ActionBarGet()
        End With
    End Sub
    ''' <summary>
    ''' Start-up defaults; Save stays disabled until StoreLoad produces rows.
    ''' </summary>
    Private Sub Reset()
        ' Defaults the entry time to the last second of the current day.
        EntryTime = New Date(js_CurrentDate.Year, js_CurrentDate.Month, js_CurrentDate.Day, 23, 59, 59) 'Reset lại ngày cho giá trị nhập cho ngày
        iStatus = 2

        cmbBranchID.Text = js_BranchID
        cmbiData.Text = CStr(1)
        cldDocumentDate.DateTime = js_CurrentDate
        cldEntryTime.Time = EntryTime
        txtMemo1.Text = ""
        txtMemo2.Text = ""
        cmbStoreID.Text = ""

        ' Rows can be deleted but not added, so the grid only ever holds rows produced by
        ' ItemCalc.
        With dgvDetail
            .OptionsBehavior.ReadOnly = False
            .OptionsBehavior.AllowAddRows = DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = True
            .ActiveFilter.Clear()
            .ClearSorting()
        End With


        With JS_ActionBar1
            .AddEnable = MenuAllow.IsAdd
            .SaveEnable = False
            .CloseEnable = True
        End With
        CanClose = True

        cmbStoreID.Focus()

    End Sub
    Private Sub StoreLoad()
        ' Joins the chosen date with the hour and minute of the time editor and drops the seconds,
        ' so 14:30 becomes 14:30:00 on that date.
        EntryTime = New Date(cldDocumentDate.DateTime.Year, cldDocumentDate.DateTime.Month, cldDocumentDate.DateTime.Day, cldEntryTime.Time.Hour, cldEntryTime.Time.Minute, 0)
        With List
            .iData = CByte(cmbiData.Text)
            .BranchID = cmbBranchID.Text
            .DocumentDate = EntryTime
            .StoreID = cmbStoreID.Text
            .IsOnlyEV = CBool(optIsOnlyEV.EditValue)
            .ItemCalc()
            ItemBind()
            cmbBranchID.Text = .BranchID
            txtMemo1.Text = "Đánh giá lại giá trị tồn kho: " & .StoreID
            txtMemo2.Text = .StoreID
            dgcDetail.DataSource = .ItemBind


            'set Defined value
            If Not cmbIEModeID.Text.Equals("") Then
                For Each Row As DataRow In List.ItemData.Rows
                    With Row
                        .Item("ProjID") = cmbIEModeID.GetColumnValue("ProjID", "")
                        .Item("CostID") = cmbIEModeID.GetColumnValue("CostID", "")
                        If Not cmbIEModeID.GetColumnValue("JobID", "").Equals("") Then
                            .Item("JobID") = cmbIEModeID.GetColumnValue("JobID", "")
                        End If
                        If Not cmbIEModeID.GetColumnValue("OffAcctID", "").Equals("") Then
                            .Item("OffAcctID") = cmbIEModeID.GetColumnValue("OffAcctID", "")
                        End If
                        ' Marks the defaulted values as unchanged, so the rows do not count as
                        ' user edits.
                        .AcceptChanges()
                    End With
                Next
            End If


        End With
        ' Save is possible only when the calculation returned at least one row.
        JS_ActionBar1.SaveEnable = (dgvDetail.RowCount > 0)
    End Sub
    ''' <summary>
    ''' iStep 1 checks only what the calculation needs; any other value also checks the header, the
    ''' detail rows and assigns IDs. A True result from js_ErrorValidate counts as a failure, so the
    ''' results are ORed together and the method stops on any failure.
    ''' </summary>
    Private Function BefSave(ByVal iStep As Byte) As Boolean
        JS_ActionBar1.MsgClear()

        js_ErrorPro.Clear()
        Dim blnIsValid As Boolean = js_ErrorValidate(cmbiData, "")
        blnIsValid = blnIsValid Or js_ErrorValidate(cmbIEModeID, "")
        blnIsValid = blnIsValid Or js_ErrorValidate(cmbStoreID, "")
        If blnIsValid Then Return False
        With List
            .DocumentDate = New Date(cldDocumentDate.DateTime.Year, cldDocumentDate.DateTime.Month, cldDocumentDate.DateTime.Day, cldEntryTime.Time.Hour, cldEntryTime.Time.Minute, 0)
            .StoreID = cmbStoreID.Text
        End With

        ' The Add path stops here, after copying the date and store into List.
        If iStep = 1 Then Return True

        blnIsValid = js_ErrorValidate(slkObjectID, "")
        blnIsValid = blnIsValid Or js_ErrorValidate(txtMemo1, "")
        blnIsValid = blnIsValid Or js_ErrorValidate(cmbBranchID, "")
        If blnIsValid Then Return False
        txtMemo2.Focus()

        If dgvDetail.RowCount <= 0 Then
            With js_Msg
                .Msg1 = "Anh/Chị chưa nhập dữ liệu chi tiết."
                .Msg2 = "Please input detail data"
            End With
            JS_ActionBar1.Msg = js_Msg
            Return False
        End If

        If Not IsCheckDetail() Then Return False

        ' IDs are assigned only after every check has passed.
        List.SetAutoID()
        Return True
    End Function
    ''' <summary>
    ''' Flags each row with an empty offset account, and fails when no row has a non-zero CostAmt.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim blnIsValue As Boolean = False
        Dim blnIsValid As Boolean = True
        dgvDetail.ErrorReset()
        ' Commits pending grid edits to ItemData before the rows are checked.
        List.ItemData.AcceptChanges()
        With List.ItemData
            For Each row As DataRow In .Rows
                row.ClearErrors()
                ' All three tests read CostAmt, so a row counts as a value row only when CostAmt
                ' is non-zero.
                If (row.Item("CostAmt") <> 0 OrElse row.Item("CostAmt") <> 0) OrElse row.Item("CostAmt") <> 0 Then
                    blnIsValue = True
                End If
                If row.Item("OffAcctID").Equals("") Then
                    row.SetColumnError("OffAcctID", "Ô (Cell) này bắt buộc nhập.")
                    ' Shows the column so the error marker can be seen even when the layout hides
                    ' it.
                    dgvDetail.Columns("OffAcctID").Visible = True
                End If
                If row.HasErrors Then row.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next
            If .HasErrors Then blnIsValid = False
        End With
        If Not blnIsValue Then
            With js_Msg
                .Msg1 = "Không có mặt hàng nào có giá trị điều chỉnh cả."
                .Msg2 = "No item have quantity need adjust."
            End With
            JS_ActionBar1.Msg = js_Msg
            blnIsValid = False
        End If
        Return blnIsValid
    End Function
#End Region
#Region "Actionbar events"
    Private Sub JS_ActionBar1_ClickAdd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        If Not BefSave(1) Then Exit Sub
        'Nạp thông tin khi nhập giá trị từ ngày 
        StoreLoad()
        ' Add stays enabled, so another store or date can be loaded over the current rows.
        JS_ActionBar1.AddEnable = True
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        'Save parent
        EntryTime = New Date(cldDocumentDate.DateTime.Year, cldDocumentDate.DateTime.Month, cldDocumentDate.DateTime.Day, cldEntryTime.Time.Hour, cldEntryTime.Time.Minute, 0)
        With List
            ' Each save gets a new session ID, which Dev uses to link its entries to this
            ' document.
            .SessionID = js_NewID()
            .DocumentDate = EntryTime
            .BranchID = cmbBranchID.Text
            .iData = CByte(cmbiData.EditValue)
            .ObjectID = slkObjectID.Text
            .IEModeID = cmbIEModeID.Text
            .Memo1 = CStr(txtMemo1.Text)
            .Memo2 = CStr(txtMemo2.Text)

            ' BefSave runs after the header is copied into List, so it checks and extends these
            ' values.
            If Not BefSave(0) Then Exit Sub
            If Not .ItemSave() Then Exit Sub
            If .ItemErrors Then Exit Sub
        End With
        With Dev
            .SessionID = List.SessionID
            .TransID = MenuAllow.MenuID
            .iSave = iStatus
            .MRowID = ""

            ' Save order is items, then Dev, then the header row from ListSave; a failure at any
            ' step stops the save, and the grid is not cleared.
            If Not .DevSave Then Exit Sub
        End With

        Dim Row As DataRow = List.ListSave
        If Row Is Nothing Then Exit Sub
        Try
            ' Posting needs the MRowID of the saved header row.
            Dev.MRowID = CStr(Row("MRowID"))
            bgrWorker.RunWorkerAsync()
        Catch ex As Exception
        Finally
            ' Runs even when starting the worker throws, so the form is cleared and the alert
            ' appears before posting has finished.
            List.ItemData.Rows.Clear()
            JS_ActionBar1.SaveEnable = False
            js_ShowAlert(Me, "Đã tạo phiếu đánh giá thành công.", "Thông báo . . .")
        End Try
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub
#End Region
#Region "Me events"
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        IniGrid()
        Reset()

    End Sub
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The data-type controls are shown only in dual mode.
        lbliData.Visible = js_SetupAP.IsDual
        cmbiData.Visible = js_SetupAP.IsDual
        txtiDataName.Visible = js_SetupAP.IsDual
    End Sub
    Private Sub cmbiData_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbiData.TextChanged
        txtiDataName.Text = cmbiData.GetColumnValue("CodeName")
    End Sub
    Private Sub cmbIEModeID_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbIEModeID.TextChanged
        txtIEModeName.Text = cmbIEModeID.GetColumnValue("IEModeName1")
    End Sub
    Private Sub slkObjectID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles slkObjectID.TextChanged
        txtObjectName.Text = CStr(slkObjectID.GetColumnValue("ObjectName1", ""))
    End Sub

#End Region
#Region "Background Worker events"
    ''' <summary>
    ''' Runs on a worker thread; the posting itself is pushed back to the UI thread.
    ''' </summary>
    Private Sub RunWorkerStart(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgrWorker.DoWork
        CallPost()
    End Sub
    Private Sub CallPost()
        ' From the worker thread this call goes through Invoke, which makes the UI thread call the
        ' method again and take the Else branch.
        If Me.InvokeRequired Then
            Dim PostCall As New CallBack(AddressOf CallPost)
            If PostCall Is Nothing Then Exit Sub
            Me.Invoke(PostCall)
        Else
            JS_WaitFormClose()
            Try
                ' Exceptions from posting are shown to the user; the document stays saved even when
                ' its entries fail to post.
                Dev.EntryPost(cmbBranchID.Text, Dev.MRowID, cldDocumentDate.DateTime)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End Try
        End If
    End Sub
#End Region
End Class
