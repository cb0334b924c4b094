Option Compare Text

Imports DevExpress.XtraBars
Imports DevExpress.Data
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraCharts
Imports Welvotro.Libs
Imports Welvotro.CL
Imports Welvotro.AP
Imports Welvotro.MM
Imports Welvotro.FR

Partial Public Class OM_frmMaterialOI
    Inherits JS_Form

#Region "Action Bar Control"
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc
        With JS_ActionBar1
            .iRange = 1
            .IsAllow = True

            ' Thiết lập các dữ liệu cơ bản
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = txtMRowID.Text
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = cldDocumentDate.DateTime

            ' Load thông tin
            .ActionBarGet()

        End With
    End Sub
#End Region

#Region "Common function"
    Private Sub SetAutoID(ByVal isGetID As Boolean)
        Dim ACode As New Welvotro.AP.AD_clsTransCode
        With ACode
            .TransID = MenuAllow.MenuID
            .EntryDate = cldDocumentDate.DateTime
            .DataID = cmbiData.Text
            .BranchID = cmbBranchID.Text
            .BankAcnoID = ""
            .ObjectID = slkObjectID.Text

            ' True takes the next number into the text box and copies it into List. False leaves
            ' the text box alone and gives List the code object.
            If isGetID Then
                ' Lấy số mới
                .GetNextID()
                txtDocumentID.Text = ACode.NextID

                ' Write the value to List Class
                List.BindWrite()
            Else
                ' Xác định số ID cố định vào List Class
                .GetFixedID()
                List.Code = ACode
            End If

        End With
    End Sub

    ' Kiểm tra các dữ liệu cần phải nhập trước khi lưu bút toán vào hệ thống
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        Dim IsOK As Boolean = False

        ' Xóa bỏ các thông báo lỗi
        JS_ErrorPro.Clear()

        ' Write the value to List Class
        List.BindWrite()
        List.iSave = iStatus

        ' Or, not OrElse, evaluates all four checks, so every missing header field gets its error
        ' icon at once, not just the first one.
        If JS_Funs.JS_ErrorValidate(cmbiData, "") Or
            JS_Funs.JS_ErrorValidate(cmbBranchID, "") Or
            JS_Funs.JS_ErrorValidate(cmbIEModeID, "") Or
            JS_Funs.JS_ErrorValidate(slkObjectID, "") Then GoTo ShowResult
        ' Step 1 comes from btnAutoID_Click before a number is taken, so only the header fields
        ' needed for numbering are checked. Other steps also check memo, stage, lines and the
        ' document number.
        If _Step = 1 Then
        Else
            txtMemo2.Focus()
            ' Or evaluates both checks, so memo and stage errors show together.
            If JS_Funs.JS_ErrorValidate(txtMemo1, "") Or
                JS_Funs.JS_ErrorValidate(cmbStageID, "") Then GoTo ShowResult

            ' Kiểm tra Detail
            If Not IsCheckDetail() Then GoTo ShowResult

            ' Kiểm tra văn bản DocumentID đã tồn tại
            If List.Trans.IsAuto AndAlso iStatus = 2 Then
                SetAutoID(False)
            Else
                If JS_Funs.JS_ErrorValidate(txtDocumentID, "") Then GoTo ShowResult
                If List.ListExists Then
                    JS_ErrorPro.SetIconAlignment(txtDocumentID, ErrorIconAlignment.MiddleLeft)
                    JS_ErrorPro.SetError(txtDocumentID, "Số chứng từ bị trùng.")
                    GoTo ShowResult
                End If
            End If
        End If

        IsOK = True

ShowResult:
        If Not IsOK Then
            AP_ShowAlertPanel("ErrorSave")
        End If

        Return IsOK
    End Function


#End Region

#Region "Item"

    ' Modify Grid
    Private Sub GridItem()

        ' Khai báo Lub hiển thị giá trị báo trên lưới
        With dgcItem
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "ItemName1"
        End With

        ' 3. Call Layout of dgv
        Dim Objects As New JS_GridLayout
        With Objects
            ' The "D" suffix keeps this grid's saved layout apart from the layout stored under the
            ' plain menu ID.
            .GridID = MenuAllow.MenuID + "D"
            .GridView = dgvItem
            .Layout()
        End With

        ' 5. Định dạng các cột
        With dgvItem
            .MenuID = "MFM"
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsSelection.MultiSelect = True
            .OptionsCustomization.AllowSort = False

            ' Hiển thị cột IdentityID nếu thuộc tính này được kích hoạt 
            .Columns("IdentityID").Visible = AP_Shared.SetupIM.IsStoredSS
        End With

        ' 7. Khởi tạo các bảng
        Dim AL As New Welvotro.CL.CL_cmbAccountList
        With AL
            .ComboX = TryCast(dgvItem.Columns("IvmAcctID").ColumnEdit, JS_ComboX)
            ' Only accounts with iAccount 0 or 5 are offered.
            .DataSet(JS_Data.JS_Linq2Table _
                    ((From row In JS_dtAcct Where {0, 5}.Contains(row.Field(Of Byte)("iAccount")) Select row), JS_dtAcct))
        End With

        Dim StoreList1 As New CL_cmbStoreList
        Dim StoreList2 As New CL_cmbStoreList
        Dim StoreCombo1 = TryCast(dgvItem.Columns("StoreID1").ColumnEdit, JS_ComboX)
        Dim StoreCombo2 = TryCast(dgvItem.Columns("StoreID2").ColumnEdit, JS_ComboX)
        With StoreList1
            .IsAllow = True
            .ComboX = StoreCombo1
            ' StoreID1 offers only stores with iStore 2. StoreID2 offers stores with iStore 0, 1,
            ' 6, 7 or 8.
            .DataSet(JS_Data.JS_Linq2Table _
                    ((From row In JS_dtStore Where row.Field(Of Byte)("iStore") = 2 Select row), JS_dtStore))
        End With
        With StoreList2
            .IsAllow = True
            .ComboX = StoreCombo2
            .DataSet(JS_Data.JS_Linq2Table _
                    ((From row In JS_dtStore Where {0, 1, 6, 7, 8}.Contains(row.Field(Of Byte)("iStore")) Select row), JS_dtStore))
        End With

    End Sub

    Private Sub ItemBind()
        'Kiểm tra dữ liệu đã Binding chưa ,Có rồi thì Thoát
        If (txtItemID.DataBindings.Count > 0) Then
            Exit Sub
        End If
        ''Nếu chưa có dữ liệu thì bắt đầu Binding dữ liệu ở BindingSource
        txtItemID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ItemBind, "ItemID", True))
        txtUMID1.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ItemBind, "UMID1", True))
        txtUMID2.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ItemBind, "UMID2", True))
        txtUMID3.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ItemBind, "UMID3", True))
        nudFactor1.DataBindings.Add(New System.Windows.Forms.Binding("Value", List.ItemBind, "Factor1", True))
    End Sub

    Private Sub DetailLoad(ByVal IsTemp As Boolean)
        ' Nothing is loaded before the form has been shown.
        If Not IsShowed Then Exit Sub

        ' Tải dữ liệu chi tiết Grid
        List.ItemLoad(IsTemp)

        ' Bind các thành phần nhập liệu với List Class
        ItemBind()
        dgcItem.DataSource = List.ItemBind

    End Sub

    Private Function IsCheckDetail() As Boolean
        Dim IsOK As Boolean = True


        ' Reset Error 
        dgvItem.ErrorReset()

        ' 1. Kiểm tra nếu không có dữ liệu chi tiết
        If dgvItem.RowCount <= 0 Then
            With JS_Msg
                .Msg1 = "Anh/Chị chưa nhập dữ liệu chi tiết."
                .Msg2 = "Please input detail data"
            End With
            JS_ActionBar1.Msg = JS_Msg
            Return False
        End If

        ' 2. Kiểm tra dữ liệu chi tiết
        With List.ItemData
            .AcceptChanges()
            For I = 0 To .Rows.Count - 1
                .Rows(I).ClearErrors()
                ' Kiểm tra dữ liệu nhập vào
                If .Rows(I)("IvmAcctID").Equals("") Then
                    .Rows(I).SetColumnError("IvmAcctID", "Ô (Cell) này bắt buộc nhập.")

                    ' ép dữ liệu phải hiện cột phục vụ cho việc báo lỗi 
                    dgvItem.Columns("IvmAcctID").Visible = True
                End If
                If .Rows(I)("StoreID1").Equals("") Then
                    .Rows(I).SetColumnError("StoreID1", "Ô (Cell) này bắt buộc nhập.")

                    ' ép dữ liệu phải hiện cột phục vụ cho việc báo lỗi 
                    dgvItem.Columns("StoreID1").Visible = True
                End If
                If .Rows(I)("StoreID2").Equals("") Then
                    .Rows(I).SetColumnError("StoreID2", "Ô (Cell) này bắt buộc nhập.")

                    ' ép dữ liệu phải hiện cột phục vụ cho việc báo lỗi 
                    dgvItem.Columns("StoreID2").Visible = True
                End If
                If .Rows(I)("QtyUM1") <= 0 Then
                    .Rows(I).SetColumnError("QtyUM1", "Ô (Cell) này bắt buộc nhập.")

                    ' ép dữ liệu phải hiện cột phục vụ cho việc báo lỗi 
                    dgvItem.Columns("QtyUM1").Visible = True
                End If

                ' Kiểm tra số lượng phải có giá trị 
                If (.Rows(I)("QtyUM1") * .Rows(I)("QtyUM2") < 0) Then
                    .Rows(I).SetColumnError("QtyUM1", "Dữ liệu sai sai rồi.")
                    .Rows(I).SetColumnError("QtyUM2", "Dữ liệu sai sai rồi.")
                End If
                If (.Rows(I)("QtyUM1") * .Rows(I)("QtyUM3") < 0) Then
                    .Rows(I).SetColumnError("QtyUM1", "Dữ liệu sai sai rồi.")
                    .Rows(I).SetColumnError("QtyUM3", "Dữ liệu sai sai rồi.")
                End If

                ' Đánh dấu lỗi cho dòng đó
                If .Rows(I).HasErrors Then .Rows(I).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next

            ' True if any line was given an error above.
            If .HasErrors Then IsOK = False
        End With

        Return IsOK
    End Function

    Private Sub dgvItem_ButtonEditClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles dgvItem.ButtonEditClick

        Dim Row = dgvItem.GetDataRow(dgvItem.FocusedRowHandle)
        If Row Is Nothing Then Exit Sub

        ' The LotNo button opens the lot picker. Every other button column is edited as free text
        ' stored under the column's own name.
        If dgvItem.FocusedColumn.Name.Equals("LotNo") Then
            ' Check something before input data
            If Row("ItemID").Equals("") Then Exit Sub
            If Row("IvmAcctID").Equals("") Then Exit Sub

            ' Input Data
            Dim AF As New AP_frmLotBal
            With AF
                .List.IsBal = True
                .List.BranchID = cmbBranchID.Text
                .List.iData = cmbiData.Text
                .List.ItemID = CType(Row("ItemID"), String)
                .ItemName1 = CType(Row("ItemName1"), String)
                .UMID1 = CType(Row("UMID1"), String)
                .UMID2 = CType(Row("UMID2"), String)
                If .ShowDialog() Then
                    Dim R = .SelectedRow
                    If R Is Nothing Then Exit Sub

                    ' Du lieu thay doi
                    Row("LotID") = R("LotID")
                    Row("LotNo") = R("LotNo")

                    ' View
                    dgvItem.SetFocusedValue(R("LotNo"))
                End If
            End With
        Else
            ' Edit remark data
            Dim AL As New AP_Remark
            With AL
                .Remark = CType(Row(dgvItem.FocusedColumn.Name), String)
                If .ShowDialog() = DialogResult.OK Then
                    dgvItem.SetFocusedValue(.Remark)
                    ' Written to the editor and to the row, so both show the new remark.
                    Row(dgvItem.FocusedColumn.Name) = .Remark
                End If
            End With
        End If

    End Sub

    Private Sub dgvItem_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
        ' States above 1 are the editing states. States 0 and 1 are set from the list count in
        ' dgvList_DataSourceChanged.
        If iStatus > 1 Then
            ' Xử lý tính toán liên quan đến việc thay đổi giá trị nhập liệu
            Dim Row = dgvItem.GetDataRow(e.RowHandle)
            If Row Is Nothing Then Exit Sub

            Select Case (e.Column.Name)
                Case "QtyUM1", "QtyUM2", "QtyUM3", "CostUM1", "CostUM2", "CostAmt"
                    ' The error handler jumps to L0 so the flag is cleared even when CalcQty
                    ' fails. Without it, a failure would leave the flag set and every later edit
                    ' would be ignored.
                    On Error GoTo L0
                    ' A calculation is already running, for example the loop in btnCalc_Click, so
                    ' this change is not recalculated. Exiting here skips L0, which leaves the
                    ' flag to whoever set it.
                    If CalcIM.QtyCalc.IsCalculating Then Exit Sub
                    CalcIM.QtyCalc.IsCalculating = True
                    CalcIM.CalcQty(Row, e.Column.Name)
                    dgvItem.UpdateSummary()
L0:
                    CalcIM.QtyCalc.IsCalculating = False
            End Select
        End If
    End Sub

    Private Sub dgvItem_RowCopied(sender As Object, e As EventArgs) Handles dgvItem.RowCopied
        ' Xử lý thay đổi các giá trị
        Dim Row = TryCast(sender, DataRow)
        With Row
            ' The copy gets an empty RowID and is unlocked, so it saves as a new line, not as the
            ' source line.
            .Item("RowID") = ""
            .Item("iLocked") = 0
        End With
    End Sub

    Private Sub dgvItem_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dgvItem.ShowingEditor
        ' Thay đổi dữ liệu nguồn khi mới bắt đầu Edit
        Dim Row = dgvItem.GetDataRow(dgvItem.FocusedRowHandle)
        If Row Is Nothing Then Exit Sub

        Select Case dgvItem.FocusedColumn.Name
            Case "LocalID2"
                Dim CS = TryCast(dgvItem.Columns("LocalID2").ColumnEdit, JS_SearchX)
                ' Only locations of the line's StoreID2 are offered, plus locations with an empty
                ' StoreID.
                CS.Filter = New InOperator("StoreID", {"", CStr(Row("StoreID2"))})
            Case "AbcID"
                Dim CS = TryCast(dgvItem.Columns("AbcID").ColumnEdit, JS_SearchX)
                ' Only codes of the line's item are offered, plus codes with an empty ItemID.
                CS.Filter = New InOperator("ItemID", {"", CStr(Row("ItemID"))})
        End Select
    End Sub

#End Region

#Region "Form Event"
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Thrilldown()
    End Sub
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Selects every page once, from last to first, so each tab ends on its first page.
        For I As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = I
        Next

        For I As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
            tabDetail.SelectedTabPageIndex = I
        Next
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Load thông tin cơ bản về giao dịch
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        ' List.Trans must be set before saving, because BefSave reads List.Trans.IsAuto.
        List.Trans = JS_ActionBar1.Info.Trans

        GridViewList()
        GridItem()
        Object_DataLoad()
        Local_DataLoad()
        Abc_DataLoad()
        ComboLoad()
        FindBarLoad()
        DataBind()

        ' Sửa thuộc tính Form
        txtMRowID.Width = 0

        ' Execute Custom Menu
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Resources.Notes2)
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case (e.KeyData)
            Case Keys.F10
                SB_Form("SS")
            Case Keys.F11
                SB_Form("SB")
        End Select
    End Sub

    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        ' Changing the current record reloads the lines only while browsing on the document page.
        ' Otherwise a document being edited would have its lines reloaded.
        If iStatus > 1 Then Exit Sub
        If Not (tabList.SelectedTabPage Is pageDoc) Then Exit Sub

        ' Tải dữ liệu chi tiết ở Grid
        DetailLoad(False)

        ' Mở khóa các thành phần nhập liệu
        LockControl()

    End Sub

    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                ' The list filter is active only when no document is being edited.
                dgvList.ActiveFilterEnabled = iStatus <= 1

            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub

                ' Tải dữ liệu chi tiết ở Grid
                DetailLoad(False)

                ' Mở khóa các thành phần nhập liệu
                LockControl()

        End Select
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' The state is 1 when the list has rows and 0 when it is empty.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_DoubleClick(sender As Object, e As System.EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As System.EventArgs) Handles JS_FindBar1.FindClick
        ' Thực hiện việc tìm kiếm theo yêu cầu
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub slkDevTruckID_EditValueChanged(sender As Object, e As EventArgs) Handles slkDevTruckID.EditValueChanged
        ' The driver is copied only while editing, so showing a saved document keeps its stored
        ' driver.
        If iStatus <= 1 Then Exit Sub
        txtDevDriver.Text = slkDevTruckID.GetColumnValue("Driver", "")
    End Sub

    Private Sub cmbiData_TextChanged(sender As Object, e As EventArgs) Handles cmbiData.TextChanged
        txtiDataName.Text = cmbiData.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbiApp_TextChanged(sender As Object, e As EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbiClosed_TextChanged(sender As Object, e As EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub

    Private Sub btnAutoID_Click(sender As Object, e As EventArgs) Handles btnAutoID.Click
        ' A saved document in state 1 is renumbered through AP_frmReID. Any other state validates
        ' the header first and takes the next number.
        If iStatus = 1 Then

            Dim AF As New AP_frmReID
            With AF
                .TransID = MenuAllow.MenuID
                .TransName = Me.Text
                .MRowID = txtMRowID.Text
                .BranchID = cmbBranchID.Text
                .ObjectID = slkObjectID.Text
                .BankAcnoID = ""
                .DataID = cmbiData.Text
                .IsParent = False
                .EntryDate = cldDocumentDate.DateTime
                .EntryID1 = txtDocumentID.Text
                .IsAuto = List.Trans.IsAuto

                If .ShowDialog() = DialogResult.OK Then
                    txtDocumentID.Text = .EntryID2
                End If
            End With
        Else
            If Not BefSave(1) Then Exit Sub

            ' Get ID.Auto
            SetAutoID(True)
        End If
    End Sub

    Private Sub btnWeigh_Click(sender As Object, e As EventArgs) Handles btnWeigh.Click
        MenuAllow.ParaFR.MRowID = txtMRowID.Text
        MenuAllow.ParaFR.Date1 = cldDocumentDate.DateTime

        ' Input the RowID
        Dim R = AP.Func.AP_Weigh(MenuAllow)
        ' Nothing means no weighing result was returned, so the document is left unchanged.
        If R Is Nothing Then Exit Sub

        ' Binding dữ liệu vào Form và Grid
        List.ListEdit()
    End Sub

    Private Sub btnCalc_Click(sender As Object, e As EventArgs) Handles btnCalc.Click
        If iStatus <= 1 Then Exit Sub

        List.ItemData.AcceptChanges()

        ' Tính toán lại số liệu 

        ' Bật cờ đang tính toán trong lúc xử lý
        CalcIM.QtyCalc.IsCalculating = True
        For Each Row As DataRow In List.ItemData.Rows
            ' Bắt đầu tính toán số liệu tương ứng
            CalcIM.CalcQty(Row, "QtyUM1")
        Next
        CalcIM.QtyCalc.IsCalculating = False

        ' Cập nhật dòng tổng cộng
        dgvItem.UpdateSummary()
    End Sub

#End Region

End Class
