<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EV_frmInvList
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EV_frmInvList))
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.nudLastNo = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label6 = New Welvotro.Libs.JS_Label()
        Me.txtInvType = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.chkIsSplit = New Welvotro.Libs.JS_CheckBox()
        Me.cldBegDate = New Welvotro.Libs.JS_DateEdit()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.nudInvNo2 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.nudInvNo1 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.cmbBranchID = New Welvotro.Libs.JS_Combo()
        Me.txtInvSeri = New Welvotro.Libs.JS_TextBox()
        Me.chkIsLocked = New Welvotro.Libs.JS_CheckBox()
        Me.txtInvForm = New Welvotro.Libs.JS_TextBox()
        Me.lbCostName1 = New Welvotro.Libs.JS_Label()
        Me.lbCostID = New Welvotro.Libs.JS_Label()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.JS_Label7 = New Welvotro.Libs.JS_Label()
        Me.txtInvID = New Welvotro.Libs.JS_TextBox()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.nudLastNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInvType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsSplit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldBegDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldBegDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudInvNo2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudInvNo1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInvSeri.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInvForm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInvID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SplitContainerControl1.Appearance.Options.UseFont = True
        Me.SplitContainerControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SplitContainerControl1.AppearanceCaption.Options.UseFont = True
        Me.SplitContainerControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.SplitContainerControl1.CaptionImageOptions.Image = CType(resources.GetObject("SplitContainerControl1.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.SplitContainerControl1.CaptionImageOptions.Location = DevExpress.Utils.GroupElementLocation.AfterText
        Me.SplitContainerControl1.CollapsePanel = DevExpress.XtraEditors.SplitCollapsePanel.Panel2
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControl1.InvertTouchScroll = True
        Me.SplitContainerControl1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.dgcList)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.JS_ActionBar1)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.JS_PanelControl1)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.JS_FindBar1)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.ShowCaption = True
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1078, 555)
        Me.SplitContainerControl1.SplitterPosition = 265
        Me.SplitContainerControl1.TabIndex = 0
        Me.SplitContainerControl1.Text = "PHÂN PHỐI HÓA ĐƠN"
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(0, 197)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(804, 326)
        Me.dgcList.TabIndex = 2
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.CheckSelection = Nothing
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.GridID = Nothing
        Me.dgvList.IsCopyRight = False
        Me.dgvList.IsCustomSelection = False
        Me.dgvList.IsEnterFocus = False
        Me.dgvList.IsRowHeader = True
        Me.dgvList.MenuID = ""
        Me.dgvList.MouseMoving = False
        Me.dgvList.Name = "dgvList"
        Me.dgvList.SetFocusCol = 0
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText = "Thêm"
        Me.JS_ActionBar1.AddVisible = True
        Me.JS_ActionBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_ActionBar1.Appearance.Options.UseFont = True
        Me.JS_ActionBar1.CloseEnable = True
        Me.JS_ActionBar1.CloseImage = CType(resources.GetObject("JS_ActionBar1.CloseImage"), System.Drawing.Image)
        Me.JS_ActionBar1.CloseText = "Đóng"
        Me.JS_ActionBar1.CloseVisible = True
        Me.JS_ActionBar1.DelEnable = True
        Me.JS_ActionBar1.DelImage = CType(resources.GetObject("JS_ActionBar1.DelImage"), System.Drawing.Image)
        Me.JS_ActionBar1.DelText = "Xóa"
        Me.JS_ActionBar1.DelVisible = True
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsAllow = False
        Me.JS_ActionBar1.IsLockControl = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(0, 159)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintVisible = True
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText = "Lưu"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(804, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.txtInvID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label7)
        Me.JS_PanelControl1.Controls.Add(Me.nudLastNo)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label6)
        Me.JS_PanelControl1.Controls.Add(Me.txtInvType)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label5)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsSplit)
        Me.JS_PanelControl1.Controls.Add(Me.cldBegDate)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label4)
        Me.JS_PanelControl1.Controls.Add(Me.nudInvNo2)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Controls.Add(Me.nudInvNo1)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.cmbBranchID)
        Me.JS_PanelControl1.Controls.Add(Me.txtInvSeri)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsLocked)
        Me.JS_PanelControl1.Controls.Add(Me.txtInvForm)
        Me.JS_PanelControl1.Controls.Add(Me.lbCostName1)
        Me.JS_PanelControl1.Controls.Add(Me.lbCostID)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 10)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(804, 159)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'nudLastNo
        '
        Me.nudLastNo.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudLastNo.Enabled = False
        Me.nudLastNo.EnterMoveNextControl = True
        Me.nudLastNo.FormatString = "N0"
        Me.nudLastNo.IsCanEdit = False
        Me.nudLastNo.Location = New System.Drawing.Point(190, 126)
        Me.nudLastNo.MaxValue = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.nudLastNo.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLastNo.Name = "nudLastNo"
        Me.nudLastNo.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudLastNo.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLastNo.Properties.Appearance.Options.UseFont = True
        Me.nudLastNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudLastNo.Properties.DisplayFormat.FormatString = "N0"
        Me.nudLastNo.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudLastNo.Properties.EditFormat.FormatString = "N0"
        Me.nudLastNo.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudLastNo.Properties.ShowCloseButton = True
        Me.nudLastNo.Size = New System.Drawing.Size(81, 20)
        Me.nudLastNo.TabIndex = 18
        '
        'JS_Label6
        '
        Me.JS_Label6.Location = New System.Drawing.Point(16, 129)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(168, 14)
        Me.JS_Label6.TabIndex = 17
        Me.JS_Label6.Text = "Đã phát hành hóa đơn đến số:"
        '
        'txtInvType
        '
        Me.txtInvType.EditValue = ""
        Me.txtInvType.EnterMoveNextControl = True
        Me.txtInvType.IsASCII = False
        Me.txtInvType.IsCanEdit = True
        Me.txtInvType.Location = New System.Drawing.Point(115, 103)
        Me.txtInvType.Name = "txtInvType"
        Me.txtInvType.Properties.MaxLength = 100
        Me.txtInvType.Size = New System.Drawing.Size(262, 20)
        Me.txtInvType.TabIndex = 16
        '
        'JS_Label5
        '
        Me.JS_Label5.Location = New System.Drawing.Point(16, 106)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(96, 14)
        Me.JS_Label5.TabIndex = 15
        Me.JS_Label5.Text = "Tên loại hóa đơn:"
        '
        'chkIsSplit
        '
        Me.chkIsSplit.EnterMoveNextControl = True
        Me.chkIsSplit.IsCanEdit = True
        Me.chkIsSplit.Location = New System.Drawing.Point(221, 10)
        Me.chkIsSplit.Name = "chkIsSplit"
        Me.chkIsSplit.Properties.AutoHeight = False
        Me.chkIsSplit.Properties.AutoWidth = True
        Me.chkIsSplit.Properties.Caption = "Dãy hóa đơn chia riêng."
        Me.chkIsSplit.Size = New System.Drawing.Size(151, 20)
        Me.chkIsSplit.TabIndex = 2
        Me.chkIsSplit.Value = 0
        '
        'cldBegDate
        '
        Me.cldBegDate.EditValue = Nothing
        Me.cldBegDate.EnterMoveNextControl = True
        Me.cldBegDate.IsCanEdit = True
        Me.cldBegDate.Location = New System.Drawing.Point(277, 80)
        Me.cldBegDate.Name = "cldBegDate"
        Me.cldBegDate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldBegDate.Properties.Appearance.Options.UseFont = True
        Me.cldBegDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldBegDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldBegDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldBegDate.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldBegDate.Size = New System.Drawing.Size(100, 20)
        Me.cldBegDate.TabIndex = 14
        '
        'JS_Label4
        '
        Me.JS_Label4.Location = New System.Drawing.Point(221, 83)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(50, 14)
        Me.JS_Label4.TabIndex = 13
        Me.JS_Label4.Text = "Từ ngày:"
        '
        'nudInvNo2
        '
        Me.nudInvNo2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudInvNo2.EnterMoveNextControl = True
        Me.nudInvNo2.FormatString = "N0"
        Me.nudInvNo2.IsCanEdit = True
        Me.nudInvNo2.Location = New System.Drawing.Point(277, 57)
        Me.nudInvNo2.MaxValue = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.nudInvNo2.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudInvNo2.Name = "nudInvNo2"
        Me.nudInvNo2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudInvNo2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudInvNo2.Properties.Appearance.Options.UseFont = True
        Me.nudInvNo2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudInvNo2.Properties.DisplayFormat.FormatString = "N0"
        Me.nudInvNo2.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudInvNo2.Properties.EditFormat.FormatString = "N0"
        Me.nudInvNo2.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudInvNo2.Properties.ShowCloseButton = True
        Me.nudInvNo2.Size = New System.Drawing.Size(100, 20)
        Me.nudInvNo2.TabIndex = 10
        '
        'JS_Label3
        '
        Me.JS_Label3.Location = New System.Drawing.Point(221, 60)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(42, 14)
        Me.JS_Label3.TabIndex = 9
        Me.JS_Label3.Text = "Đến số:"
        '
        'nudInvNo1
        '
        Me.nudInvNo1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudInvNo1.EnterMoveNextControl = True
        Me.nudInvNo1.FormatString = "N0"
        Me.nudInvNo1.IsCanEdit = True
        Me.nudInvNo1.Location = New System.Drawing.Point(277, 34)
        Me.nudInvNo1.MaxValue = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.nudInvNo1.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudInvNo1.Name = "nudInvNo1"
        Me.nudInvNo1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudInvNo1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudInvNo1.Properties.Appearance.Options.UseFont = True
        Me.nudInvNo1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudInvNo1.Properties.DisplayFormat.FormatString = "N0"
        Me.nudInvNo1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudInvNo1.Properties.EditFormat.FormatString = "N0"
        Me.nudInvNo1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudInvNo1.Properties.ShowCloseButton = True
        Me.nudInvNo1.Size = New System.Drawing.Size(100, 20)
        Me.nudInvNo1.TabIndex = 6
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(221, 37)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(36, 14)
        Me.JS_Label2.TabIndex = 5
        Me.JS_Label2.Text = "Từ số:"
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(16, 83)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(93, 14)
        Me.JS_Label1.TabIndex = 11
        Me.JS_Label1.Text = "Ký hiệu hóa đơn:"
        '
        'cmbBranchID
        '
        Me.cmbBranchID.ComboID = ""
        Me.cmbBranchID.DataSource = Nothing
        Me.cmbBranchID.EditValue = ""
        Me.cmbBranchID.EnterMoveNextControl = True
        Me.cmbBranchID.IsCanEdit = True
        Me.cmbBranchID.IsMenuHide = False
        Me.cmbBranchID.Location = New System.Drawing.Point(115, 10)
        Me.cmbBranchID.MenuID = ""
        Me.cmbBranchID.Name = "cmbBranchID"
        Me.cmbBranchID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbBranchID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBranchID.Properties.Appearance.Options.UseFont = True
        Me.cmbBranchID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbBranchID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbBranchID.Properties.DropDownRows = 10
        Me.cmbBranchID.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbBranchID.Size = New System.Drawing.Size(100, 20)
        Me.cmbBranchID.TabIndex = 1
        '
        'txtInvSeri
        '
        Me.txtInvSeri.EditValue = ""
        Me.txtInvSeri.EnterMoveNextControl = True
        Me.txtInvSeri.IsASCII = True
        Me.txtInvSeri.IsCanEdit = True
        Me.txtInvSeri.Location = New System.Drawing.Point(115, 80)
        Me.txtInvSeri.Name = "txtInvSeri"
        Me.txtInvSeri.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtInvSeri.Properties.MaxLength = 20
        Me.txtInvSeri.Size = New System.Drawing.Size(100, 20)
        Me.txtInvSeri.TabIndex = 12
        '
        'chkIsLocked
        '
        Me.chkIsLocked.EnterMoveNextControl = True
        Me.chkIsLocked.IsCanEdit = True
        Me.chkIsLocked.Location = New System.Drawing.Point(328, 126)
        Me.chkIsLocked.Name = "chkIsLocked"
        Me.chkIsLocked.Properties.AutoHeight = False
        Me.chkIsLocked.Properties.AutoWidth = True
        Me.chkIsLocked.Properties.Caption = "Khóa"
        Me.chkIsLocked.Size = New System.Drawing.Size(49, 20)
        Me.chkIsLocked.TabIndex = 19
        Me.chkIsLocked.Value = 0
        '
        'txtInvForm
        '
        Me.txtInvForm.EditValue = ""
        Me.txtInvForm.EnterMoveNextControl = True
        Me.txtInvForm.IsASCII = True
        Me.txtInvForm.IsCanEdit = True
        Me.txtInvForm.Location = New System.Drawing.Point(115, 57)
        Me.txtInvForm.Name = "txtInvForm"
        Me.txtInvForm.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtInvForm.Properties.MaxLength = 20
        Me.txtInvForm.Size = New System.Drawing.Size(100, 20)
        Me.txtInvForm.TabIndex = 8
        '
        'lbCostName1
        '
        Me.lbCostName1.Location = New System.Drawing.Point(16, 60)
        Me.lbCostName1.Name = "lbCostName1"
        Me.lbCostName1.Size = New System.Drawing.Size(75, 14)
        Me.lbCostName1.TabIndex = 7
        Me.lbCostName1.Text = "Mẫu hóa đơn:"
        '
        'lbCostID
        '
        Me.lbCostID.Location = New System.Drawing.Point(16, 13)
        Me.lbCostID.Name = "lbCostID"
        Me.lbCostID.Size = New System.Drawing.Size(38, 14)
        Me.lbCostID.TabIndex = 0
        Me.lbCostID.Text = "Đơn vị:"
        '
        'JS_FindBar1
        '
        Me.JS_FindBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_FindBar1.IsCustomImp = False
        Me.JS_FindBar1.Location = New System.Drawing.Point(0, 0)
        Me.JS_FindBar1.Name = "JS_FindBar1"
        Me.JS_FindBar1.SelectedVisible = False
        Me.JS_FindBar1.Size = New System.Drawing.Size(265, 523)
        Me.JS_FindBar1.TabIndex = 0
        '
        'JS_Label7
        '
        Me.JS_Label7.Location = New System.Drawing.Point(16, 37)
        Me.JS_Label7.Name = "JS_Label7"
        Me.JS_Label7.Size = New System.Drawing.Size(79, 14)
        Me.JS_Label7.TabIndex = 3
        Me.JS_Label7.Text = "Mã phát hành:"
        '
        'txtInvID
        '
        Me.txtInvID.EditValue = ""
        Me.txtInvID.EnterMoveNextControl = True
        Me.txtInvID.IsASCII = True
        Me.txtInvID.IsCanEdit = True
        Me.txtInvID.Location = New System.Drawing.Point(115, 34)
        Me.txtInvID.Name = "txtInvID"
        Me.txtInvID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtInvID.Properties.MaxLength = 10
        Me.txtInvID.Size = New System.Drawing.Size(100, 20)
        Me.txtInvID.TabIndex = 4
        '
        'EV_frmInvList
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 561)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Name = "EV_frmInvList"
        Me.Text = "Phân phối hóa đơn"
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.nudLastNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInvType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsSplit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldBegDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldBegDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudInvNo2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudInvNo1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInvSeri.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInvForm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInvID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents dgcList As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvList As Welvotro.Libs.JS_GridView
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents JS_FindBar1 As Welvotro.Libs.JS_FindBar
    Friend WithEvents txtInvForm As Welvotro.Libs.JS_TextBox
    Friend WithEvents lbCostName1 As Welvotro.Libs.JS_Label
    Friend WithEvents chkIsLocked As Welvotro.Libs.JS_CheckBox
    Friend WithEvents txtInvSeri As Welvotro.Libs.JS_TextBox
    Friend WithEvents cldBegDate As Welvotro.Libs.JS_DateEdit
    Friend WithEvents JS_Label4 As Welvotro.Libs.JS_Label
    Friend WithEvents nudInvNo2 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
    Friend WithEvents nudInvNo1 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbBranchID As Welvotro.Libs.JS_Combo
    Friend WithEvents lbCostID As Welvotro.Libs.JS_Label
    Friend WithEvents chkIsSplit As Welvotro.Libs.JS_CheckBox
    Friend WithEvents txtInvType As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label5 As Welvotro.Libs.JS_Label
    Friend WithEvents nudLastNo As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label6 As Welvotro.Libs.JS_Label
    Friend WithEvents txtInvID As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label7 As Welvotro.Libs.JS_Label
End Class
