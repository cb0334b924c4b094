' Loads, binds, checks and defaults the fields of the item list form, with the shared List object
' holding the rows and the current item throughout. The find bar gets default filters, DataFind
' reloads List for a filter and points the grid and action bar at List.ListBind, and DataBind ties
' every detail control to the current row of that same source. LoadCombo fills the lookup combos,
' and ItemGrpChanged pushes a chosen group's defaults into the controls and back into List.
' BefSave copies the form into List, then runs its checks in a fixed order and returns False at
' the first failing stage, leaving an error icon on the offending control. Option Compare Text
' makes `=` string comparisons case-insensitive, but the `.Equals` checks used here are not
' governed by it and stay exact.
Option Compare Text
Imports Welvotro.AD
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.Libs
Partial Public Class CL_frmItemList
    Inherits Welvotro.Libs.JS_Form
#Region "Methods"
    ''' <summary>
    ''' Builds two default criteria, an ItemID pattern and an IsLocked = 0 filter, registers them on
    ''' the find bar and runs the first search.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim _F1 As Welvotro.Libs.JS_Find = New JS_Find
        With _F1
            .DataField = "ItemID"
            .DataFunc = "Like"
            ' With full load on, "*" matches every ItemID. Otherwise the default pattern is "A",
            ' so the first search is narrowed. IIf evaluates both branches, which is harmless here
            ' because both are constants.
            .DataValue = IIf(AP_Shared.SetupCL.IsFullLoad, "*", "A")
        End With
        Dim _F2 As Welvotro.Libs.JS_Find = New JS_Find
        With _F2
            .DataField = "IsLocked"
            .DataFunc = "="
            ' The default filter hides locked items unless the user changes it.
            .DataValue = 0
        End With
        With JS_FindBar1
            .IsExcelUpdate = True
            .DockPanel = DockPanel1
            ' The Excel file is named after the menu, so each menu keeps its own sheet.
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindDefaultAdd(_F1)
            .FindDefaultAdd(_F2)
            ' The defaults are added before FindLoad and Find, so they are in place when the saved
            ' settings for this menu load and the first search runs.
            .FindLoad(MenuAllow.MenuID)
            .Find()
            ' This runs only after the initial Find. It switches the bar into IsLockNoneFind mode
            ' and reloads its fields when the list is not fully loaded.
            If Not AP_Shared.SetupCL.IsFullLoad Then
                .IsLockNoneFind = True
                .FieldLoad()
            End If
        End With
    End Sub
    ''' <summary>
    ''' _Where is passed to List.ListLoad unchanged. The grid and action bar are then pointed at the
    ''' reloaded ListBind, so both show the new rows.
    ''' </summary>
    Private Sub DataFind(_Where As String)

        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        ' FactorText runs last, after the grid is rebound to the new data.
        FactorText()
    End Sub
    ''' <summary>
    ''' Each binding uses formatting and reads from the current row of List.ListBind, so the detail
    ''' controls follow the grid's position. ControlBindingsCollection throws if the same control
    ''' property is bound twice, so this must run only once per form.
    ''' </summary>
    Private Sub DataBind()
        '-Thẻ Thông tin cơ bản
        txtItemID.DataBindings.Add(New Binding("Text", List.ListBind, "ItemID", True))
        txtItemName1.DataBindings.Add(New Binding("Text", List.ListBind, "ItemName1", True))
        txtItemName2.DataBindings.Add(New Binding("Text", List.ListBind, "ItemName2", True))

        cmbItemGrpID.DataBindings.Add(New Binding("Text", List.ListBind, "ItemGrpID", True))

        cmbUMID.DataBindings.Add(New Binding("Text", List.ListBind, "UMID", True))

        cmbUMID1.DataBindings.Add(New Binding("Text", List.ListBind, "UMID1", True))
        cmbUMID2.DataBindings.Add(New Binding("Text", List.ListBind, "UMID2", True))
        cmbUMID3.DataBindings.Add(New Binding("Text", List.ListBind, "UMID3", True))

        ' The NumericUpDown controls bind Value rather than Text, and the check boxes further down
        ' bind Checked.
        nudiDecUM.DataBindings.Add(New Binding("Value", List.ListBind, "iDecUM", True))
        nudiDecUM1.DataBindings.Add(New Binding("Value", List.ListBind, "iDecUM1", True))
        nudiDecUM2.DataBindings.Add(New Binding("Value", List.ListBind, "iDecUM2", True))
        nudiDecUM3.DataBindings.Add(New Binding("Value", List.ListBind, "iDecUM3", True))

        nudFactor.DataBindings.Add(New Binding("Value", List.ListBind, "Factor", True))
        nudFactor1.DataBindings.Add(New Binding("Value", List.ListBind, "Factor1", True))
        nudFactor3.DataBindings.Add(New Binding("Value", List.ListBind, "Factor3", True))

        cmbiItem.DataBindings.Add(New Binding("Text", List.ListBind, "iItem", True))

        cmbStoreID.DataBindings.Add(New Binding("Text", List.ListBind, "StoreID", True))
        cmbIvmAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "IvmAcctID", True))
        cmbOffAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "OffAcctID", True))
        cmbCostAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "CostAcctID", True))
        cmbSaleAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "SaleAcctID", True))
        cmbVatID1.DataBindings.Add(New Binding("Text", List.ListBind, "VatID1", True))
        cmbVatID2.DataBindings.Add(New Binding("Text", List.ListBind, "VatID2", True))

        cmbStageID.DataBindings.Add(New Binding("Text", List.ListBind, "StageID", True))
        cmbJobID.DataBindings.Add(New Binding("Text", List.ListBind, "JobID", True))

        chkIsColor.DataBindings.Add(New Binding("Checked", List.ListBind, "IsColor", True))
        chkIsSize.DataBindings.Add(New Binding("Checked", List.ListBind, "IsSize", True))
        chkIsAbc.DataBindings.Add(New Binding("Checked", List.ListBind, "IsAbc", True))
        chkIsLotSeri.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLotSeri", True))

        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))

        txtOrigin.DataBindings.Add(New Binding("Text", List.ListBind, "Origin", True))
        txtRemark.DataBindings.Add(New Binding("Text", List.ListBind, "Remark", True))
        txtOldcode.DataBindings.Add(New Binding("Text", List.ListBind, "Oldcode", True))
        ' Both barcode boxes bind the same Barcode column, so an edit in one shows in the other.
        ' BefSave checks the text of txtBarcode2.
        txtBarcode1.DataBindings.Add(New Binding("Text", List.ListBind, "Barcode", True))
        txtBarcode2.DataBindings.Add(New Binding("Text", List.ListBind, "Barcode", True))
        cmbItemPlanID.DataBindings.Add(New Binding("Text", List.ListBind, "ItemPlanID", True))
        cmbSeriesID.DataBindings.Add(New Binding("Text", List.ListBind, "SeriesID", True))


    End Sub
    ''' <summary>
    ''' Kiểm tra dữ liệu nhập trước khi thêm vào cơ sở DL
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function BefSave() As Boolean

        ' _Return stays False throughout and is the result of every early exit. Only the final
        ' line returns True.
        Dim _Return As Boolean = False
        JS_Common.JS_ErrorPro.Clear()

        '-Gán dữ liệu cho đối tượng
        List.SessionID = JS_NewID()
        ' iSave takes the form's iStatus. SessionID, iSave and ListWrite all run before any check,
        ' so they take effect even when BefSave returns False.
        List.iSave = iStatus
        List.ListWrite()

        '-Kiểm tra
        txtItemName2.Focus()
        ' Focus leaves the edit box, and the basic tab is shown before validation, so error icons
        ' on that page are visible.
        tabItem.SelectedTabPage = pageBasic
        ' Or, not OrElse, is used here, so every validator runs and all empty required fields get
        ' flagged at once. The later checks stop at the first failure.
        If JS_Funs.JS_ErrorValidate(txtItemID) Or
            JS_Funs.JS_ErrorValidate(txtItemName1) Or
            JS_Funs.JS_ErrorValidate(cmbItemGrpID) Or
            JS_Funs.JS_ErrorValidate(cmbUMID) Or
            JS_Funs.JS_ErrorValidate(cmbUMID1) Or
            JS_Funs.JS_ErrorValidate(cmbUMID2) Or
            JS_Funs.JS_ErrorValidate(cmbUMID3) Or
            JS_Funs.JS_ErrorValidate(nudFactor) Or
            JS_Funs.JS_ErrorValidate(nudFactor1) Or
            JS_Funs.JS_ErrorValidate(nudFactor3) Or
            JS_Funs.JS_ErrorValidate(cmbStoreID) Or
            JS_Funs.JS_ErrorValidate(cmbIvmAcctID) Or
            JS_Funs.JS_ErrorValidate(cmbOffAcctID) Or
            JS_Funs.JS_ErrorValidate(cmbCostAcctID) Or
            JS_Funs.JS_ErrorValidate(cmbSaleAcctID) Or
            JS_Funs.JS_ErrorValidate(cmbVatID1) Or
            JS_Funs.JS_ErrorValidate(cmbVatID2) _
            Then Return _Return

        '-Kiểm tra Mã nhóm mã hàng
        If Not cmbSeriesID.Text.Equals("") Then
            ' A chosen series must belong to the same item group as the item, for example series
            ' group G1 with item group G2 fails. The exact .Equals comparison means a case
            ' difference also fails.
            If Not cmbItemGrpID.Text.Equals(cmbSeriesID.GetColumnValue("ItemGrpID")) Then
                JS_Common.JS_ErrorPro.SetError(cmbSeriesID, "Mã hàng và Mã dòng hàng phải cùng Mã nhóm hàng.")
                Return _Return
            End If
        End If

        '-Kiểm tra đơn vị tính 1 và 2 của Mã hàng và Mã hàng kế hoạch
        If Not cmbItemPlanID.Text.Equals("") Then
            ' The planning item's unit must match unit 1 or unit 2. If the plan's UMID is "Box",
            ' either cmbUMID1 or cmbUMID2 must read exactly "Box".
            If {cmbUMID1.Text, cmbUMID2.Text}.Contains(cmbItemPlanID.GetColumnValue("UMID")) = False Then
                JS_Common.JS_ErrorPro.SetError(cmbItemPlanID, "Đvt (1,2) của Mã hàng không tương thích với Đvt của Mã hàng kế hoạch.")
                Return _Return
            End If
        End If


        '-Kiểm tra công đoạn và công việc nếu Mã hàng là Bán thành phẩm
        If {7, 8}.Contains(cmbiItem.Text) Then
            ' For item types 7 and 8, a stage and a job are both required. OrElse is not used, so
            ' both controls get flagged.
            If JS_Funs.JS_ErrorValidate(cmbStageID) Or
                JS_Funs.JS_ErrorValidate(cmbJobID) _
                Then Return _Return
        End If

        '-Bắt 
        If Not {7, 8}.Contains(cmbiItem.Text) Then
            ' For any other item type, choosing a stage whose iStage is above 0 is rejected. A
            ' stage with iStage 0 passes.
            If cmbStageID.GetColumnValue("iStage") > 0 Then
                JS_Common.JS_ErrorPro.SetIconAlignment(cmbStageID, ErrorIconAlignment.MiddleLeft)
                JS_Common.JS_ErrorPro.SetError(cmbStageID, "Chỉ mã Bán (thành) phẩm mới được chọn công đoạn SX.")
                Return _Return
            End If
        End If

        '-Kiểm tra quy đổi nếu quy khác nhau
        'UM1=UM2
        'UM1=UM3
        'UM1<UM Mua bán
        ' UM2=UM3 >> Factor1=Factor3
        '       Factor1<>Factor3>> LỖI
        ' UM2=UM Mua bán >> Factor11=Factor mua bán 
        '       Factor1<>Factor mua bán>> LỖI
        ' UM3=UM Mua bán >> Factor3=Factor mua bán 
        '       Factor3<>Factor mua bán>> LỖI
        '-Kiểm tra quy đổi nếu quy khác nhau
        If Not cmbUMID1.Text.Equals(cmbUMID2.Text) Then
            ' A unit that differs from unit 1 cannot keep the factor 1. For example, unit 1
            ' "Piece" and unit 2 "Box" with Factor1 = 1 fails. Unit names are compared exactly, so
            ' "box" and "Box" count as different units.
            If nudFactor1.Value = 1 Then
                JS_Common.JS_ErrorPro.SetIconAlignment(nudFactor1, ErrorIconAlignment.MiddleLeft)
                JS_Common.JS_ErrorPro.SetError(nudFactor1, "Hệ số quy đổi phải khác 1 (do ĐVT 1 <> ĐVT 2).")
                Return _Return
            End If
        End If
        ' The same rule applies to unit 3 and Factor3.
        If Not cmbUMID1.Text.Equals(cmbUMID3.Text) Then
            If nudFactor3.Value = 1 Then
                JS_Common.JS_ErrorPro.SetIconAlignment(nudFactor3, ErrorIconAlignment.MiddleLeft)
                JS_Common.JS_ErrorPro.SetError(nudFactor3, "Hệ số quy đổi phải khác 1 (do ĐVT 1 <> ĐVT 3).")
                Return _Return
            End If
        End If

        ' The same rule applies to the purchase/sale unit (cmbUMID) and Factor.
        If Not cmbUMID1.Text.Equals(cmbUMID.Text) Then
            If nudFactor.Value = 1 Then
                JS_Common.JS_ErrorPro.SetIconAlignment(nudFactor, ErrorIconAlignment.MiddleLeft)
                JS_Common.JS_ErrorPro.SetError(nudFactor, "Hệ số quy đổi phải khác 1 (do ĐVT 1 <> ĐVT mua bán).")
                Return _Return
            End If
        End If

        ' When two units name the same unit, their factors from unit 1 must agree. With unit 2 =
        ' unit 3 = "Box", Factor1 = 12 and Factor3 = 10 fails, and both fields are flagged.
        If cmbUMID2.Text.Equals(cmbUMID3.Text) Then
            If Not nudFactor1.Value = nudFactor3.Value Then
                JS_Common.JS_ErrorPro.SetIconAlignment(nudFactor1, ErrorIconAlignment.MiddleLeft)
                JS_Common.JS_ErrorPro.SetIconAlignment(nudFactor3, ErrorIconAlignment.MiddleLeft)
                JS_Common.JS_ErrorPro.SetError(nudFactor1, "ĐVT2 = ĐVT3 nhưng Hệ số (1->2) <> Hệ số (1->3).")
                JS_Common.JS_ErrorPro.SetError(nudFactor3, "ĐVT2 = ĐVT3 nhưng Hệ số (1->2) <> Hệ số (1->3).")
                Return _Return
            End If
        End If

        ' The same consistency rule applies when unit 2 equals the purchase/sale unit: Factor1
        ' must equal Factor.
        If cmbUMID2.Text.Equals(cmbUMID.Text) Then
            If Not nudFactor1.Value = nudFactor.Value Then
                JS_Common.JS_ErrorPro.SetIconAlignment(nudFactor1, ErrorIconAlignment.MiddleLeft)
                JS_Common.JS_ErrorPro.SetIconAlignment(nudFactor, ErrorIconAlignment.MiddleLeft)
                JS_Common.JS_ErrorPro.SetError(nudFactor, "ĐVT2 = ĐVT mua bán nhưng Hệ số (1->2) <> Hệ số (1->0).")
                JS_Common.JS_ErrorPro.SetError(nudFactor1, "ĐVT2 = ĐVT mua bán nhưng Hệ số (1->2) <> Hệ số (1->0).")
                Return _Return
            End If
        End If
        ' The same consistency rule applies when unit 3 equals the purchase/sale unit: Factor3
        ' must equal Factor.
        If cmbUMID3.Text.Equals(cmbUMID.Text) Then
            If Not nudFactor3.Value = nudFactor.Value Then
                JS_Common.JS_ErrorPro.SetIconAlignment(nudFactor3, ErrorIconAlignment.MiddleLeft)
                JS_Common.JS_ErrorPro.SetIconAlignment(nudFactor, ErrorIconAlignment.MiddleLeft)
                JS_Common.JS_ErrorPro.SetError(nudFactor, "ĐVT3 = ĐVT mua bán nhưng Hệ số (1->3) <> Hệ số (1->0).")
                JS_Common.JS_ErrorPro.SetError(nudFactor3, "ĐVT3 = ĐVT mua bán nhưng Hệ số (1->3) <> Hệ số (1->0).")
                Return _Return
            End If
        End If

        '-Kiểm tra Barcode
        BindingContext(List.PropData).EndCurrentEdit()
        ' EndCurrentEdit on the PropData binding commits any pending property edit before the
        ' barcode and property checks read it. A True result from BarChk means the barcode fails.
        If List.BarChk(txtBarcode2.Text) Then Return _Return

        ' IsCheckProp must return True for the save to go on.
        If Not IsCheckProp() Then Return _Return

        '-Kiểm tra trước khi lưu
        '1. Tồn tại Mã hàng
        If List.ListExists() Then
            ' The duplicate ItemID check runs last, after every local check has passed.
            JS_Common.JS_ErrorPro.SetIconAlignment(txtItemID, ErrorIconAlignment.MiddleLeft)
            JS_Common.JS_ErrorPro.SetError(txtItemID, "Mã hàng bị trùng.")
            Return _Return
        End If

        ' True is reached only when every check has passed.
        Return True

    End Function
    ''' <summary>
    ''' Load Combo, gọi lần đầu
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadCombo()

        '1.Thông tin cơ bản
        Dim cmbUMID As New CL_cmbItemUM With {.Combo = Me.cmbUMID, .Where = " WHERE (IsLocked=0)"}
        ' Each local loader has the same name as its control, so inside this method the bare name
        ' means the loader and Me. is needed to reach the control. Each DataLoad fills its combo
        ' from rows that match its Where.
        cmbUMID.DataLoad()

        Dim cmbUMID1 As New CL_cmbItemUM With {.Combo = Me.cmbUMID1, .Where = " WHERE (IsLocked=0)"}
        cmbUMID1.DataLoad()

        Dim cmbUMID2 As New CL_cmbItemUM With {.Combo = Me.cmbUMID2, .Where = " WHERE (IsLocked=0)"}
        cmbUMID2.DataLoad()

        Dim cmbUMID3 As New CL_cmbItemUM With {.Combo = Me.cmbUMID3, .Where = " WHERE (IsLocked=0)"}
        cmbUMID3.DataLoad()
        ' The two VAT combos load the same list split by IsOutput: 0 goes to VatID1 and 1 goes to
        ' VatID2.
        Dim cmbVatID1 As New CL_cmbVatList With {.Combo = Me.cmbVatID1, .Where = " WHERE (IsOutput=0) AND (IsLocked=0)"}
        cmbVatID1.DataLoad()
        Dim cmbVatID2 As New CL_cmbVatList With {.Combo = Me.cmbVatID2, .Where = " WHERE (IsOutput=1) AND (IsLocked=0)"}
        cmbVatID2.DataLoad()
        '2.Thông tin hạch toán
        Dim cmbIvmAcctID As New CL_cmbAccountList With {.Combo = Me.cmbIvmAcctID, .Where = " WHERE (IsLocked=0) AND (IsParent=0) AND (iAccount IN (0,5,7))"}
        ' The account combos offer only unlocked accounts with IsParent=0. Each one then narrows
        ' by its own iAccount set.
        cmbIvmAcctID.DataLoad()
        Dim cmbOffAcctID As New CL_cmbAccountList With {.Combo = Me.cmbOffAcctID, .Where = " WHERE (IsLocked=0) AND (IsParent=0) AND (iAccount IN (0,7))"}
        cmbOffAcctID.DataLoad()
        Dim cmbCostAcctID As New CL_cmbAccountList With {.Combo = Me.cmbCostAcctID, .Where = " WHERE (IsLocked=0) AND (IsParent=0) AND (iAccount IN (0,7))"}
        cmbCostAcctID.DataLoad()
        Dim cmbSaleAcctID As New CL_cmbAccountList With {.Combo = Me.cmbSaleAcctID, .Where = " WHERE (IsLocked=0) AND (IsParent=0) AND (iAccount IN (6,7))"}
        cmbSaleAcctID.DataLoad()
        '4.Thông tin sản xuất
        Dim cmbStageID As New CL_cmbPMStage With {.Combo = Me.cmbStageID, .Where = " WHERE (IsLocked=0)"}
        cmbStageID.DataLoad()
        ' Jobs are limited to unlocked rows with IsProduct=1.
        Dim cmbJobID As New CL_cmbJobList With {.Combo = Me.cmbJobID, .Where = " WHERE ((IsLocked=0) AND (IsProduct=1))"}
        cmbJobID.DataLoad()

        'Khác
        Dim cmbStoreID As New CL_cmbStoreList With {.IsAllow = False, .Combo = Me.cmbStoreID, .Where = "((IsLocked=0) AND (iStore NOT IN (2,3,4)))"}
        ' Unlike the other combos, the store filter is given without the WHERE keyword, is loaded
        ' through DataGet, and sets IsAllow to False.
        cmbStoreID.DataGet()

        Dim cmbItemGrpID As New CL_cmbItemGrp With {.Combo = Me.cmbItemGrpID, .Where = " WHERE (IsLocked=0)"}
        cmbItemGrpID.DataLoad()

        Dim cmbSeriesID As New CL_cmbItemSeries With {.Combo = Me.cmbSeriesID, .Where = " WHERE (IsLocked=0)"}
        cmbSeriesID.DataLoad()

        Dim cmbItemPlanID As New CL_cmbItemPlan With {.Combo = Me.cmbItemPlanID, .Where = " WHERE (IsLocked=0)"}
        cmbItemPlanID.DataLoad()

        'System
        Dim cmbiItem As New Welvotro.CL.AP_cmbSystemList With {.Combo = Me.cmbiItem, .FilterID = "iItem"}
        ' Item types come from the system list filtered by FilterID "iItem", so BefSave's type
        ' checks read their values from this combo.
        cmbiItem.DataLoad()


    End Sub
    ''' <summary>
    ''' Copies the defaults stored on the selected item group's row into the detail controls, then
    ''' syncs List and reloads the properties.
    ''' </summary>
    Private Sub ItemGrpChanged()

        'Thông tin cơ bản

        cmbItemGrpID.Text = cmbItemGrpID.GetColumnValue("ItemGrpID")

        ' Item type, store, accounts, VAT, stage, job and the four flags are always replaced by
        ' the group's values, which overwrites any earlier entry.
        cmbiItem.Text = cmbItemGrpID.GetColumnValue("iItem")

        'Hạch toán
        cmbStoreID.Text = cmbItemGrpID.GetColumnValue("StoreID")
        cmbIvmAcctID.Text = cmbItemGrpID.GetColumnValue("IvmAcctID")
        cmbOffAcctID.Text = cmbItemGrpID.GetColumnValue("OffAcctID")
        cmbCostAcctID.Text = cmbItemGrpID.GetColumnValue("CostAcctID")
        cmbSaleAcctID.Text = cmbItemGrpID.GetColumnValue("SaleAcctID")
        cmbVatID1.Text = cmbItemGrpID.GetColumnValue("VatID1")
        cmbVatID2.Text = cmbItemGrpID.GetColumnValue("VatID2")

        'Sản xuất
        cmbStageID.Text = cmbItemGrpID.GetColumnValue("StageID")
        cmbJobID.Text = cmbItemGrpID.GetColumnValue("JobID")

        ' Each Checked value is an implicit conversion of the group's column value to Boolean.
        chkIsColor.Checked = cmbItemGrpID.GetColumnValue("IsColor")
        chkIsSize.Checked = cmbItemGrpID.GetColumnValue("IsSize")
        chkIsAbc.Checked = cmbItemGrpID.GetColumnValue("IsAbc")
        chkIsLotSeri.Checked = cmbItemGrpID.GetColumnValue("IsLotSeri")

        ' Units and their decimal places are copied only while cmbUMID1 is enabled, so an item
        ' whose units are locked keeps its current units.
        If cmbUMID1.Enabled Then

            cmbUMID.Text = cmbItemGrpID.GetColumnValue("UMID")
            cmbUMID1.Text = cmbItemGrpID.GetColumnValue("UMID1")
            cmbUMID2.Text = cmbItemGrpID.GetColumnValue("UMID2")
            cmbUMID3.Text = cmbItemGrpID.GetColumnValue("UMID3")

            nudiDecUM.Value = cmbItemGrpID.GetColumnValue("iDecUM")
            nudiDecUM1.Value = cmbItemGrpID.GetColumnValue("iDecUM1")
            nudiDecUM2.Value = cmbItemGrpID.GetColumnValue("iDecUM2")
            nudiDecUM3.Value = cmbItemGrpID.GetColumnValue("iDecUM3")

        End If

        ' ListWrite runs after the controls are set, so List holds the group defaults before
        ' PropLoad runs.
        List.ListWrite()
        PropLoad()


    End Sub

#End Region


End Class
