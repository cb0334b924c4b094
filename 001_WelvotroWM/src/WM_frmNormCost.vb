Option Compare Text

Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs

''' <summary>
''' Material price list (WMU): OM_frmOutsidePrice's screen on WM_clsNormCost. A list has its key in
''' MatrixID, may apply to its own branch only (IsBranch) and prices each material by CostUM1; its
''' vendors also come from Excel, and the ticked lists print.
''' </summary>
Public Class WM_frmNormCost

    Public Sub New()
        InitializeComponent()
        ' The two added controls sit beside OM's, as they were laid out (scaled) by OM's designer.
        chkIsBranch.Location = New Point(cmbBranchID.Right + 6, cmbBranchID.Top)
        btnExcel2.Bounds = New Rectangle(btnMulti.Left, btnMulti.Bottom + btnMulti.Top - btnExcel.Bottom, btnMulti.Width, btnMulti.Height)
        List = New WM_clsNormCost
    End Sub

    Protected Overrides Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        txtPriceID.DataBindings.Add(New Binding("Text", List.ListBind, "MatrixID", True))
        chkIsBranch.DataBindings.Add(New Binding("Checked", List.ListBind, "IsBranch", True))
        cldDate1.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date1", True))
        cldDate2.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date2", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        cmbApplyID.DataBindings.Add(New Binding("Text", List.ListBind, "ApplyID", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))
    End Sub

    ''' <summary>The lines take materials (iItem 2, 7 or 9, as the norm lines do) and have no unit column.</summary>
    Protected Overrides Sub GridItem()
        dgcItem.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID & "I"
            .GridView = dgvItem
            .Layout()
        End With
        With dgvItem
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
        With New CL_slkItemList
            .SearchX = TryCast(dgvItem.Columns("ItemID").ColumnEdit, JS_SearchX)
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtItem Where {2, 7, 9}.Contains(row.Field(Of Byte)("iItem")) Select row), JS_Common.JS_dtItem))
        End With
        With New CL_slkItemColor
            .SearchX = TryCast(dgvItem.Columns("ColorID").ColumnEdit, JS_SearchX)
            .DataSet(JS_Common.JS_dtColor.Copy)
        End With
        With New CL_slkItemSize
            .SearchX = TryCast(dgvItem.Columns("SizeID").ColumnEdit, JS_SearchX)
            .DataSet(JS_Common.JS_dtSize.Copy)
        End With
    End Sub

    ''' <summary>Each line but the blank last one needs a material and its price.</summary>
    Protected Overrides Function IsCheckDetail() As Boolean
        dgvItem.ErrorReset()
        dgvObj.ErrorReset()
        If dgvItem.RowCount <= 0 Then
            JS_Common.JS_Msg.Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
            JS_Common.JS_Msg.Msg2 = "Please input detail"
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If
        Dim dt As DataTable = List.ItemData
        dt.AcceptChanges()
        For J = 0 To dt.Rows.Count - 1
            Dim r As DataRow = dt.Rows(J)
            r.ClearErrors()
            If r("ItemID").Equals("") AndAlso J = dt.Rows.Count - 1 Then Continue For
            If r("ItemID").Equals("") Then
                r.SetColumnError("ItemID", "Ô (Cell) này bắt buộc nhập.")
                dgvItem.Columns("ItemID").Visible = True
            End If
            If r("CostUM1") = 0 Then
                r.SetColumnError("CostUM1", "Anh/Chị phải nhập Giá nguyên liệu")
                dgvItem.Columns("CostUM1").Visible = True
            End If
            If r.HasErrors Then r.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next
        Return Not dt.HasErrors
    End Function

    ''' <summary>A picked material brings its name and units.</summary>
    Protected Overrides Sub dgvItem_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs)
        If iStatus <= 1 OrElse e.Column.Name <> "ItemID" Then Exit Sub
        Dim _DRow As DataRow = dgvItem.GetDataRow(e.RowHandle)
        Dim _SearchX As JS_SearchX = TryCast(dgvItem.Columns("ItemID").ColumnEdit, JS_SearchX)
        If _DRow Is Nothing OrElse _SearchX Is Nothing Then Exit Sub
        Dim _Row As Object = _SearchX.GetRowByKeyValue(dgvItem.GetRowCellValue(e.RowHandle, "ItemID"))
        If _Row Is Nothing Then Exit Sub
        _DRow("ItemName1") = _Row.Item("ItemName1")
        _DRow("UMID1") = _Row.Item("UMID1")
        _DRow("UMID2") = _Row.Item("UMID2")
        ItemAddRow()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim _Filter As String = ""
        ' With at most one row ticked, or from the sheet page, only the shown sheet is printed.
        If dgvList.GetSelectedRows.Count <= 1 OrElse tabList.SelectedTabPage Is pageDoc Then _Filter = txtMRowID.Text
        List.SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, _Filter, "MRowID")
        List.ListPrint()
    End Sub

    Private Sub tabDetail_CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        btnExcel2.Enabled = (iStatus > 1)
    End Sub

    Private Sub btnExcel2_Click(sender As Object, e As EventArgs) Handles btnExcel2.Click
        If Not BefSave(1) Then Exit Sub
        tabDetail.SelectedTabPage = pageObj
        flpTools.Options.CloseOnOuterClick = False
        With New AP_ImportExcel
            ' The vendor template is the menu ID plus "O".
            .Excel = MenuAllow.MenuID & "O.xlsx"
            If .ShowDialog = DialogResult.OK Then
                JS_Funs.JS_WaitFormShow()
                Try
                    List.ObjExcel()
                    dgcObj.DataSource = List.ObjData
                    flpTools.HidePopup()
                Finally
                    JS_Funs.JS_WaitFormClose()
                End Try
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

End Class
