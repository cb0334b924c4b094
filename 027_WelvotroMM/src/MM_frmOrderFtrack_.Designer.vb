<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MM_frmOrderFtrack_
    Inherits Welvotro.Libs.JS_Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MM_frmOrderFtrack_))
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.dgcDetail = New Welvotro.Libs.JS_GridControl()
        Me.dgvDetail = New Welvotro.Libs.JS_GridView()
        Me.flpOption = New DevExpress.Utils.FlyoutPanel()
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.AP_ItemListed1 = New Welvotro.AP.AP_PrintListed()
        Me.AP_StageList1 = New Welvotro.AP.AP_PrintListed()
        Me.AP_MOListed1 = New Welvotro.AP.AP_PrintListed()
        Me.AP_ObjListed1 = New Welvotro.AP.AP_PrintListed()
        Me.AP_Branch1 = New Welvotro.AP.AP_Branch()
        Me.AP_PeriodDate1 = New Welvotro.AP.AP_PeriodDate()
        Me.grpLeft = New Welvotro.Libs.JS_GroupControl()
        Me.optMO = New Welvotro.AP.AP_Option3Chk()
        CType(Me.dgcDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flpOption, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpOption.SuspendLayout()
        CType(Me.grpLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText1 = "Đọc dữ liệu"
        Me.JS_ActionBar1.AddText2 = "Add"
        Me.JS_ActionBar1.AddVisible = False
        Me.JS_ActionBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_ActionBar1.Appearance.Options.UseFont = True
        Me.JS_ActionBar1.CloseEnable = True
        Me.JS_ActionBar1.CloseImage = CType(resources.GetObject("JS_ActionBar1.CloseImage"), System.Drawing.Image)
        Me.JS_ActionBar1.CloseText1 = "Đóng"
        Me.JS_ActionBar1.CloseText2 = "Close"
        Me.JS_ActionBar1.CloseVisible = True
        Me.JS_ActionBar1.DelEnable = True
        Me.JS_ActionBar1.DelImage = CType(resources.GetObject("JS_ActionBar1.DelImage"), System.Drawing.Image)
        Me.JS_ActionBar1.DelText1 = "Xóa"
        Me.JS_ActionBar1.DelText2 = "Del"
        Me.JS_ActionBar1.DelVisible = False
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText1 = "Sửa"
        Me.JS_ActionBar1.EditText2 = "Edit"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsAllow = False
        Me.JS_ActionBar1.IsLockControl = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 699)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText1 = "Xem/In"
        Me.JS_ActionBar1.PrintText2 = "Print"
        Me.JS_ActionBar1.PrintVisible = True
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText1 = "Lưu"
        Me.JS_ActionBar1.SaveText2 = "Save"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(864, 38)
        Me.JS_ActionBar1.TabIndex = 2
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText1 = "Khôi phục"
        Me.JS_ActionBar1.UndoText2 = "UnSave"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'dgcDetail
        '
        Me.dgcDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcDetail.Location = New System.Drawing.Point(29, 3)
        Me.dgcDetail.MainView = Me.dgvDetail
        Me.dgcDetail.Name = "dgcDetail"
        Me.dgcDetail.Size = New System.Drawing.Size(838, 696)
        Me.dgcDetail.TabIndex = 1
        Me.dgcDetail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvDetail})
        '
        'dgvDetail
        '
        Me.dgvDetail.CheckSelection = CType(Nothing, Welvotro.Libs.JS_GridViewSelect)
        Me.dgvDetail.ColumnCheck = CType(resources.GetObject("dgvDetail.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvDetail.GridControl = Me.dgcDetail
        Me.dgvDetail.GridID = ""
        Me.dgvDetail.IsCopyRight = False
        Me.dgvDetail.IsCustomSelection = False
        Me.dgvDetail.IsEnterFocus = False
        Me.dgvDetail.IsRowHeader = True
        Me.dgvDetail.MenuID = ""
        Me.dgvDetail.MouseMoving = False
        Me.dgvDetail.Name = "dgvDetail"
        Me.dgvDetail.SetFocusCol = 0
        '
        'flpOption
        '
        Me.flpOption.Controls.Add(Me.JS_PrintBar1)
        Me.flpOption.Controls.Add(Me.AP_ItemListed1)
        Me.flpOption.Controls.Add(Me.AP_StageList1)
        Me.flpOption.Controls.Add(Me.AP_MOListed1)
        Me.flpOption.Controls.Add(Me.AP_ObjListed1)
        Me.flpOption.Controls.Add(Me.AP_Branch1)
        Me.flpOption.Controls.Add(Me.optMO)
        Me.flpOption.Controls.Add(Me.AP_PeriodDate1)
        Me.flpOption.Location = New System.Drawing.Point(251, 27)
        Me.flpOption.Name = "flpOption"
        Me.flpOption.Options.AnchorType = CType(4, DevExpress.Utils.Win.PopupToolWindowAnchor)
        Me.flpOption.Options.AnimationType = CType(0, DevExpress.Utils.Win.PopupToolWindowAnimation)
        Me.flpOption.Options.CloseOnOuterClick = True
        Me.flpOption.OwnerControl = Me.grpLeft
        Me.flpOption.ParentForm = Me
        Me.flpOption.Size = New System.Drawing.Size(365, 643)
        Me.flpOption.TabIndex = 4
        '
        'JS_PrintBar1
        '
        Me.JS_PrintBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_PrintBar1.Appearance.Options.UseFont = True
        Me.JS_PrintBar1.CloseEnable = True
        Me.JS_PrintBar1.CloseImage = CType(resources.GetObject("JS_PrintBar1.CloseImage"), System.Drawing.Image)
        Me.JS_PrintBar1.CloseText1 = "Đóng"
        Me.JS_PrintBar1.CloseText2 = "Close"
        Me.JS_PrintBar1.CloseVisible = True
        Me.JS_PrintBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PrintBar1.GridEnable = True
        Me.JS_PrintBar1.GridImage = CType(resources.GetObject("JS_PrintBar1.GridImage"), System.Drawing.Image)
        Me.JS_PrintBar1.GridText1 = "Xem lưới"
        Me.JS_PrintBar1.GridText2 = "Grid"
        Me.JS_PrintBar1.GridVisible = True
        Me.JS_PrintBar1.Location = New System.Drawing.Point(0, 416)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotText2 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = True
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintImage = CType(resources.GetObject("JS_PrintBar1.PrintImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PrintText1 = "Xem In"
        Me.JS_PrintBar1.PrintText2 = "Print"
        Me.JS_PrintBar1.PrintVisible = False
        Me.JS_PrintBar1.Size = New System.Drawing.Size(365, 38)
        Me.JS_PrintBar1.TabIndex = 7
        '
        'AP_ItemListed1
        '
        Me.AP_ItemListed1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_ItemListed1.Appearance.Options.UseFont = True
        Me.AP_ItemListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_ItemListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_ItemListed1.IsAllowListed = True
        Me.AP_ItemListed1.Location = New System.Drawing.Point(0, 360)
        Me.AP_ItemListed1.Name = "AP_ItemListed1"
        Me.AP_ItemListed1.Size = New System.Drawing.Size(365, 56)
        Me.AP_ItemListed1.TabIndex = 6
        Me.AP_ItemListed1.Text1Name = "Chọn sản phẩm:"
        Me.AP_ItemListed1.Text1Title = "Sản phẩm"
        Me.AP_ItemListed1.Text2Name = Nothing
        Me.AP_ItemListed1.Text2Title = Nothing
        '
        'AP_StageList1
        '
        Me.AP_StageList1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_StageList1.Appearance.Options.UseFont = True
        Me.AP_StageList1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_StageList1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_StageList1.IsAllowListed = True
        Me.AP_StageList1.Location = New System.Drawing.Point(0, 304)
        Me.AP_StageList1.Name = "AP_StageList1"
        Me.AP_StageList1.Size = New System.Drawing.Size(365, 56)
        Me.AP_StageList1.TabIndex = 5
        Me.AP_StageList1.Text1Name = "Chọn công đoạn:"
        Me.AP_StageList1.Text1Title = "Công đoạn"
        Me.AP_StageList1.Text2Name = Nothing
        Me.AP_StageList1.Text2Title = Nothing
        '
        'AP_MOListed1
        '
        Me.AP_MOListed1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_MOListed1.Appearance.Options.UseFont = True
        Me.AP_MOListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_MOListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_MOListed1.IsAllowListed = True
        Me.AP_MOListed1.Location = New System.Drawing.Point(0, 248)
        Me.AP_MOListed1.Name = "AP_MOListed1"
        Me.AP_MOListed1.Size = New System.Drawing.Size(365, 56)
        Me.AP_MOListed1.TabIndex = 4
        Me.AP_MOListed1.Text1Name = "Chọn lệnh SX/GC"
        Me.AP_MOListed1.Text1Title = "Lệnh SX\GC"
        Me.AP_MOListed1.Text2Name = Nothing
        Me.AP_MOListed1.Text2Title = Nothing
        '
        'AP_ObjListed1
        '
        Me.AP_ObjListed1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_ObjListed1.Appearance.Options.UseFont = True
        Me.AP_ObjListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_ObjListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_ObjListed1.IsAllowListed = True
        Me.AP_ObjListed1.Location = New System.Drawing.Point(0, 192)
        Me.AP_ObjListed1.Name = "AP_ObjListed1"
        Me.AP_ObjListed1.Size = New System.Drawing.Size(365, 56)
        Me.AP_ObjListed1.TabIndex = 3
        Me.AP_ObjListed1.Text1Name = "Chọn đối tượng:"
        Me.AP_ObjListed1.Text1Title = "Đối tượng sản xuất"
        Me.AP_ObjListed1.Text2Name = Nothing
        Me.AP_ObjListed1.Text2Title = Nothing
        '
        'AP_Branch1
        '
        Me.AP_Branch1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_Branch1.Appearance.Options.UseFont = True
        Me.AP_Branch1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Branch1.IsBranch = False
        Me.AP_Branch1.IsBranchEnable = True
        Me.AP_Branch1.Location = New System.Drawing.Point(0, 112)
        Me.AP_Branch1.Name = "AP_Branch1"
        Me.AP_Branch1.Size = New System.Drawing.Size(365, 80)
        Me.AP_Branch1.TabIndex = 2
        Me.AP_Branch1.TextCheck = "In nhóm theo từng Đơn vị"
        Me.AP_Branch1.TextName = "Chọn đơn vị:"
        Me.AP_Branch1.TextTitle = "Đơn vị"
        '
        'AP_PeriodDate1
        '
        Me.AP_PeriodDate1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_PeriodDate1.Appearance.Options.UseFont = True
        Me.AP_PeriodDate1.Date1Enable = True
        Me.AP_PeriodDate1.Date2Enable = True
        Me.AP_PeriodDate1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_PeriodDate1.iPeriodic = CType(0, Byte)
        Me.AP_PeriodDate1.iRange = CType(0, Byte)
        Me.AP_PeriodDate1.Location = New System.Drawing.Point(0, 0)
        Me.AP_PeriodDate1.Name = "AP_PeriodDate1"
        Me.AP_PeriodDate1.PeriodIDEnable = True
        Me.AP_PeriodDate1.Size = New System.Drawing.Size(365, 58)
        Me.AP_PeriodDate1.TabIndex = 0
        '
        'grpLeft
        '
        Me.grpLeft.CaptionLocation = DevExpress.Utils.Locations.Left
        ButtonImageOptions1.Image = Global.Welvotro.MM.My.Resources.Resources.down_16x16
        Me.grpLeft.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("", False, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, Nothing, -1)})
        Me.grpLeft.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grpLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.grpLeft.IsCanEdit = False
        Me.grpLeft.Location = New System.Drawing.Point(3, 3)
        Me.grpLeft.Name = "grpLeft"
        Me.grpLeft.Size = New System.Drawing.Size(26, 696)
        Me.grpLeft.TabIndex = 0
        Me.grpLeft.Text = "Điều kiện tải dữ liệu"
        Me.grpLeft.Text1 = Nothing
        Me.grpLeft.Text2 = Nothing
        Me.grpLeft.Value = CType(0, Byte)
        '
        'optMO
        '
        Me.optMO.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optMO.Appearance.Options.UseFont = True
        Me.optMO.Dock = System.Windows.Forms.DockStyle.Top
        Me.optMO.EnabledChk = True
        Me.optMO.IsChecked = False
        Me.optMO.ItemsLayout = DevExpress.XtraEditors.RadioGroupItemsLayout.[Default]
        Me.optMO.Location = New System.Drawing.Point(0, 58)
        Me.optMO.Name = "optMO"
        Me.optMO.Size = New System.Drawing.Size(365, 54)
        Me.optMO.TabIndex = 1
        Me.optMO.Text1Chk = "Chưa đủ"
        Me.optMO.Text1Opt1 = "Chưa đóng t.kỳ"
        Me.optMO.Text1Opt2 = "Lập mới t.kỳ"
        Me.optMO.Text1Opt3 = "Đang hoạt động"
        Me.optMO.Text1Title = "Lệnh SX/GC"
        Me.optMO.Text2Chk = Nothing
        Me.optMO.Text2Opt1 = ""
        Me.optMO.Text2Opt2 = ""
        Me.optMO.Text2Opt3 = ""
        Me.optMO.Text2Title = Nothing
        Me.optMO.TooltipChk = "Chỉ in những sản phẩm chưa SX đủ"
        Me.optMO.Value = CType(1, Byte)
        '
        'MM_frmOrderFtrack_
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(870, 740)
        Me.Controls.Add(Me.flpOption)
        Me.Controls.Add(Me.dgcDetail)
        Me.Controls.Add(Me.grpLeft)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Name = "MM_frmOrderFtrack_"
        Me.Text = "Giám sát tiến độ sản xuất"
        CType(Me.dgcDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flpOption, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpOption.ResumeLayout(False)
        CType(Me.grpLeft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents dgcDetail As Libs.JS_GridControl
    Friend WithEvents dgvDetail As Libs.JS_GridView
    Friend WithEvents flpOption As DevExpress.Utils.FlyoutPanel
    Friend WithEvents grpLeft As Libs.JS_GroupControl
    Friend WithEvents JS_PrintBar1 As Libs.JS_PrintBar
    Friend WithEvents AP_ItemListed1 As AP.AP_PrintListed
    Friend WithEvents AP_StageList1 As AP.AP_PrintListed
    Friend WithEvents AP_MOListed1 As AP.AP_PrintListed
    Friend WithEvents AP_ObjListed1 As AP.AP_PrintListed
    Friend WithEvents AP_Branch1 As AP.AP_Branch
    Friend WithEvents AP_PeriodDate1 As AP.AP_PeriodDate
    Friend WithEvents optMO As AP.AP_Option3Chk
End Class
