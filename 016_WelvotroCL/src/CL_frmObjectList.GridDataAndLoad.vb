' Lists business objects such as customers, vendors, banks, employees and departments in a grid
' and edits the current row through detail controls bound to List.ListBind. Me_Load prepares the
' grid layout, fills the lookup combos, runs the find bar with a default unlocked-only filter and
' then binds the detail controls. DataFind reloads List from a WHERE clause and points the grid
' and action bar at the same binding source, so all views follow one current row. iStatus is
' shared state: it is reset when the grid's data source changes, passed to List in BefSave and
' read by Thrilldown. BefSave returns False at the first failing check, after marking the faulty
' control through JS_ErrorPro.
Imports Welvotro.Libs
Imports Welvotro.AD
Imports Welvotro.AP
Imports DevExpress.XtraEditors
Imports Welvotro.SVR

Partial Public Class CL_frmObjectList
    Inherits Welvotro.Libs.JS_Form

#Region "Khai báo"
#End Region 'Khai báo

#Region "Grid"

    ''' <summary>
    ''' Applies the grid layout stored under the menu ID, then turns on cell-level multi-selection.
    ''' </summary>
    Private Sub GridList()
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
        'MultiSelect
        dgvList.OptionsSelection.MultiSelect = True
        dgvList.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        dgvList.IsCustomSelection = True
    End Sub

#End Region 'Grid

#Region "Functions"

    ''' <summary>
    ''' The default filter IsLocked = 0 means the first search shows only unlocked objects. The
    ''' Excel file name is the menu ID plus ".xlsx".
    ''' </summary>
    Private Sub FindBarLoad()
        Dim fin As New JS_Find
        With fin
            .DataField = "IsLocked"
            .DataFunc = "="
            .DataValue = 0
        End With
        With JS_FindBar1
            .IsExcelUpdate = True
            .DockPanel = DockPanel1
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindDefaultAdd(fin)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        ' After the search, the filter panel auto-hides when rows were found so the grid gets the
        ' space, and stays open when the result is empty so the user can change the criteria.
        If dgvList.RowCount > 0 Then
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        Else
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
        End If
    End Sub

    ''' <summary>
    ''' iSPC is copied from the menu permissions before ListLoad so the load uses it. Giving the
    ''' grid and the action bar the same ListBind keeps their current row in step. Columns are
    ''' re-fitted to the new data.
    ''' </summary>
    Private Sub DataFind(_Where As String)
        List.iSPC = MenuAllow.iSPC
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        dgvList.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Each binding has formatting enabled and ties one control property to a column of the current
    ''' ListBind row, so moving in the grid refreshes the fields and edits flow back. Check boxes
    ''' bind Checked and combos bind Text, so combos hold the ID value. Running this twice would
    ''' bind the same properties again, which Windows Forms rejects with an exception.
    ''' </summary>
    Private Sub DataBind()
        txtObjectID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "ObjectID", True))
        txtObjectName1.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "ObjectName1", True))
        txtObjectName2.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "ObjectName2", True))
        txtAddress1.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "Address1", True))
        txtAddress2.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "Address2", True))
        txtTaxCode.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "TaxCode", True))
        txtTel.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "Tel", True))
        txtFax.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "Fax", True))
        txtEmail.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "Email", True))
        txtContact.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "Contact", True))
        txtTitle.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "Title", True))
        txtMobile.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "Mobile", True))
        cmbOrglID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "OrglID", True))
        cmbDebtRecAcctID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "DebtRecAcctID", True))
        cmbDebtPayAcctID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "DebtPayAcctID", True))
        chkIsCustomer.DataBindings.Add(New System.Windows.Forms.Binding("Checked", List.ListBind, "IsCustomer", True))
        chkIsVendor.DataBindings.Add(New System.Windows.Forms.Binding("Checked", List.ListBind, "IsVendor", True))
        chkIsBank.DataBindings.Add(New System.Windows.Forms.Binding("Checked", List.ListBind, "IsBank", True))
        chkIsEmployee.DataBindings.Add(New System.Windows.Forms.Binding("Checked", List.ListBind, "IsEmployee", True))
        chkIsDepartment.DataBindings.Add(New System.Windows.Forms.Binding("Checked", List.ListBind, "IsDepartment", True))
        cmbStaffID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "StaffID", True))
        cmbPaymentID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "PaymentID", True))
        cmbDistrictID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "DistrictID", True))
        cmbProvinceID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "ProvinceID", True))
        cmbZoneID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "ZoneID", True))
        cmbNationID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "NationID", True))
        cmbObjGrpID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "ObjGrpID", True))
        txtInvForm.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "InvForm", True))
        txtInvSeri.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "InvSeri", True))
        txtBuyer.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "Buyer", True))
        txtBuyMobile.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "BuyMobile", True))
        txtBuyEmail.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "BuyEmail", True))
        txtRemark.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "Remark", True))
        txtCodeID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "CodeID", True))
        chkIsDenyPayment.DataBindings.Add(New System.Windows.Forms.Binding("Checked", List.ListBind, "IsDenyPayment", True))
        chkIsDenySelling.DataBindings.Add(New System.Windows.Forms.Binding("Checked", List.ListBind, "IsDenySelling", True))
        chkIsOversea.DataBindings.Add(New System.Windows.Forms.Binding("Checked", List.ListBind, "IsOversea", True))
        chkIsNoneVat.DataBindings.Add(New System.Windows.Forms.Binding("Checked", List.ListBind, "IsNoneVat", True))
        chkIsBorrow.DataBindings.Add(New System.Windows.Forms.Binding("Checked", List.ListBind, "IsBorrow", True))
        chkIsLocked.DataBindings.Add(New System.Windows.Forms.Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub

    ''' <summary>
    ''' Clears old error icons, then calls ListWrite and sets iSave from iStatus before any check,
    ''' so List has the current status when the duplicate checks below run.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        txtObjectName2.Focus()

        'Sửa rưng buộc
        If _
        JS_Funs.JS_ErrorValidate(txtObjectID, "") Or
        JS_Funs.JS_ErrorValidate(cmbDebtPayAcctID, "") Or
        JS_Funs.JS_ErrorValidate(cmbDebtRecAcctID, "") Or
        JS_Funs.JS_ErrorValidate(txtObjectName1, "") Then
            ' The non-short-circuit Or above evaluates all four validations, so every empty
            ' required field is marked in one pass instead of only the first.
            Return False
        End If

        ' Customers and vendors also need a payment entry and an OrglID value. Both are checked
        ' with Or so both can be flagged together.
        If chkIsCustomer.Checked OrElse chkIsVendor.Checked Then
            'DK 
            If JS_Funs.JS_ErrorValidate(cmbPaymentID, "") Or
                JS_Funs.JS_ErrorValidate(cmbOrglID, "") Then
                Return False
            End If
        End If


        'Sinh mã đánh số chứng từ
        If ((txtCodeID.Text).ToString <> "") Then
            ' CodeID is optional, but when filled it must be exactly 3 characters: "AB" and "ABCD"
            ' fail, while an empty value skips this check.
            If ((txtCodeID.Text).ToString.Length <> 3) Then
                JS_ErrorPro.SetIconAlignment(txtCodeID, ErrorIconAlignment.MiddleRight)
                JS_ErrorPro.SetError(txtCodeID, "Mã đánh số chứng từ phải đúng 3 ký tự.")
                Return False
            End If
        End If

        ' The duplicate checks run only after the field checks pass. They run in this order: code,
        ' tax code, then object ID. Only the first duplicate found is reported.
        If List.CodeExists Then
            JS_ErrorPro.SetIconAlignment(txtCodeID, ErrorIconAlignment.MiddleRight)
            JS_ErrorPro.SetError(txtCodeID, "Mã đánh số chứng từ bị trùng.")
            Return False
        End If

        'Kiểm tra MST đã sử dụng chưa?
        If List.TaxCodeExists Then
            JS_ErrorPro.SetIconAlignment(txtTaxCode, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtTaxCode, "MST này đã sử dụng.")
            Return False
        End If

        If List.ListExists Then
            JS_ErrorPro.SetIconAlignment(txtObjectID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtObjectID, "Mã đối tượng bị trùng.")
            Return False
        End If

        ' Reached only when every check passed.
        Return True
    End Function

    ''' <summary>
    ''' When another entry screen opens this form with an EntryID, replaces the default filter with
    ''' ObjectID Like EntryID and runs the search again. Nothing happens when EntryID is empty or
    ''' when iStatus is above 1.
    ''' </summary>
    Private Sub Thrilldown()
        'Nếu không phải gọi từ phiếu nhập kho, phiếu Chi,...VV....thì thoát
        If MenuAllow.EntryID.Equals("") Then Exit Sub
        'Kiểm tra trạng thái Editmode thì thoát
        If iStatus > 1 Then Exit Sub

        Dim fin As New JS_Find
        With fin
            .DataField = "ObjectID"
            .DataFunc = "Like"
            .DataValue = MenuAllow.EntryID
        End With

        With JS_FindBar1
            .FindDefaultClear()
            .FindDefaultAdd(fin)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

        ' Clearing EntryID stops later calls from repeating the drill-down.
        MenuAllow.EntryID = ""
    End Sub

#End Region 'Functions

#Region "Combo"
    ''' <summary>
    ''' Each lookup helper gets its target combo and a WHERE clause before DataLoad. Most filter on
    ''' IsLocked=0, but the staff combo filters only on IsEmployee=1 and so also lists locked
    ''' employees.
    ''' </summary>
    Private Sub LoadCombo()
        Dim cmbObjectGrpID As New CL_cmbObjectGrp
        With cmbObjectGrpID
            .Combo = cmbObjGrpID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        ' Both debt account combos allow only non-parent, unlocked accounts whose iAccount is 2 or
        ' 3.
        Dim cmbDebtPayAcctIDD As New CL_cmbAccountList
        With cmbDebtPayAcctIDD
            .Combo = cmbDebtPayAcctID
            .Where = " WHERE (iAccount IN (2,3)) AND (IsParent=0) AND (IsLocked=0)"
            .DataLoad()
        End With
        Dim cmbDebtRecAcctIDD As New CL_cmbAccountList
        With cmbDebtRecAcctIDD
            .Combo = cmbDebtRecAcctID
            .Where = " WHERE (iAccount IN (2,3)) AND (IsParent=0) AND (IsLocked=0)"
            .DataLoad()
        End With
        Dim cmbStaffIDD As New CL_cmbObjectList
        With cmbStaffIDD
            .Combo = cmbStaffID
            .Where = " WHERE (IsEmployee=1)"
            .DataLoad()
        End With
        Dim cmbOrglIDD As New CL_cmbForgList
        With cmbOrglIDD
            .Combo = cmbOrglID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        Dim cmbPaymentIDD As New CL_cmbPaymentList
        With cmbPaymentIDD
            .Combo = cmbPaymentID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        Dim cmbDistrictIDD As New CL_cmbDistrictList
        With cmbDistrictIDD
            .Combo = cmbDistrictID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        Dim cmbProvinceIDD As New CL_cmbProvinceList
        With cmbProvinceIDD
            .Combo = cmbProvinceID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        Dim mbZoneIDD As New CL_cmbZoneList
        With mbZoneIDD
            .Combo = cmbZoneID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        Dim cmbNationIDD As New CL_cmbNationList
        With cmbNationIDD
            .Combo = cmbNationID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

    End Sub
#End Region 'Combo

#Region "Main"

    ''' <summary>
    ''' Does nothing once IsShowed is set. Otherwise it selects every tab page once, from the last
    ''' to the first, so the form ends on page 0.
    ''' </summary>
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If IsShowed Then Exit Sub
        For I As Integer = tabControl.TabPages.Count - 1 To 0 Step -1
            tabControl.SelectedTabPageIndex = I
        Next
        ' Only a modal instance applies the drill-down filter and then moves focus into the grid
        ' view.
        If Me.Modal Then
            'Focus grid
            Thrilldown()
            dgcList.Focus()
            dgcList.MainView.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The order is fixed: grid layout, then combo data, then the initial search, then control
    ''' bindings, then the extra menu item.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GridList()
        LoadCombo()
        FindBarLoad()
        DataBind()
        ' Adds a Copy item with its Ctrl+N caption under the existing btnAdd entry of the action
        ' bar.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", Nothing)
    End Sub

    ''' <summary>
    ''' iStatus becomes 1 when the reloaded list has rows and 0 when it is empty. The Object
    ''' returned by IIf is converted on assignment.
    ''' </summary>
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

#End Region 'Main

End Class
