<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SS_frmScalePackage
    Inherits Libs.JS_Form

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
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim EditorButtonImageOptions9 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject17 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject18 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject19 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject20 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.grbOrder = New Welvotro.Libs.JS_GroupControl()
        Me.slkContNo = New Welvotro.Libs.JS_Search()
        Me.dgvContNo = New Welvotro.Libs.JS_GridView()
        Me.JS_Label14 = New Welvotro.Libs.JS_Label()
        Me.slkEmp4ID = New Welvotro.Libs.JS_Search()
        Me.JS_GridView4 = New Welvotro.Libs.JS_GridView()
        Me.slkEmp3ID = New Welvotro.Libs.JS_Search()
        Me.JS_GridView3 = New Welvotro.Libs.JS_GridView()
        Me.slkEmp2ID = New Welvotro.Libs.JS_Search()
        Me.JS_GridView1 = New Welvotro.Libs.JS_GridView()
        Me.txtMachineID = New Welvotro.Libs.JS_TextBox()
        Me.txtItemID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label12 = New Welvotro.Libs.JS_Label()
        Me.slkMachineID2 = New Welvotro.Libs.JS_Search()
        Me.JS_GridView2 = New Welvotro.Libs.JS_GridView()
        Me.JS_Label11 = New Welvotro.Libs.JS_Label()
        Me.nudQtyQC = New Welvotro.Libs.JS_CalcEdit()
        Me.nudQuantitative = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label9 = New Welvotro.Libs.JS_Label()
        Me.JS_Label6 = New Welvotro.Libs.JS_Label()
        Me.JS_Label7 = New Welvotro.Libs.JS_Label()
        Me.nudKgPack1 = New Welvotro.Libs.JS_CalcEdit()
        Me.nudKgPack2 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label8 = New Welvotro.Libs.JS_Label()
        Me.nudKgPack = New Welvotro.Libs.JS_CalcEdit()
        Me.optShift = New Welvotro.Libs.JS_RadioGroup()
        Me.slkAbcID = New Welvotro.Libs.JS_Search()
        Me.dgvAbcID = New Welvotro.Libs.JS_GridView()
        Me.cldWorkDate = New Welvotro.Libs.JS_DateEdit()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.btnStop = New Welvotro.Libs.JS_Button()
        Me.chkIsAbc = New Welvotro.Libs.JS_CheckBox()
        Me.slkEmp1ID = New Welvotro.Libs.JS_Search()
        Me.dgvEmpID = New Welvotro.Libs.JS_GridView()
        Me.btnCalc = New Welvotro.Libs.JS_Button()
        Me.lblUMID3 = New Welvotro.Libs.JS_Label()
        Me.lblUMID2 = New Welvotro.Libs.JS_Label()
        Me.lblUMID1 = New Welvotro.Libs.JS_Label()
        Me.nudQtyUM3 = New Welvotro.Libs.JS_CalcEdit()
        Me.nudQtyUM2 = New Welvotro.Libs.JS_CalcEdit()
        Me.nudQtyUM1 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.btnRun = New Welvotro.Libs.JS_Button()
        Me.nudKgGross = New Welvotro.Libs.JS_CalcEdit()
        Me.txtItemName1 = New Welvotro.Libs.JS_MemoText()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        CType(Me.grbOrder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbOrder.SuspendLayout()
        CType(Me.slkContNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvContNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkEmp4ID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkEmp3ID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkEmp2ID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMachineID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkMachineID2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudQtyQC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudQuantitative.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKgPack1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKgPack2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKgPack.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optShift.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkAbcID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvAbcID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldWorkDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldWorkDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsAbc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkEmp1ID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvEmpID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudQtyUM3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudQtyUM2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudQtyUM1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKgGross.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grbOrder
        '
        Me.grbOrder.Controls.Add(Me.slkContNo)
        Me.grbOrder.Controls.Add(Me.JS_Label14)
        Me.grbOrder.Controls.Add(Me.slkEmp4ID)
        Me.grbOrder.Controls.Add(Me.slkEmp3ID)
        Me.grbOrder.Controls.Add(Me.slkEmp2ID)
        Me.grbOrder.Controls.Add(Me.txtMachineID)
        Me.grbOrder.Controls.Add(Me.txtItemID)
        Me.grbOrder.Controls.Add(Me.JS_Label12)
        Me.grbOrder.Controls.Add(Me.slkMachineID2)
        Me.grbOrder.Controls.Add(Me.JS_Label11)
        Me.grbOrder.Controls.Add(Me.nudQtyQC)
        Me.grbOrder.Controls.Add(Me.nudQuantitative)
        Me.grbOrder.Controls.Add(Me.JS_Label9)
        Me.grbOrder.Controls.Add(Me.JS_Label6)
        Me.grbOrder.Controls.Add(Me.JS_Label7)
        Me.grbOrder.Controls.Add(Me.nudKgPack1)
        Me.grbOrder.Controls.Add(Me.nudKgPack2)
        Me.grbOrder.Controls.Add(Me.JS_Label8)
        Me.grbOrder.Controls.Add(Me.nudKgPack)
        Me.grbOrder.Controls.Add(Me.optShift)
        Me.grbOrder.Controls.Add(Me.slkAbcID)
        Me.grbOrder.Controls.Add(Me.cldWorkDate)
        Me.grbOrder.Controls.Add(Me.JS_Label2)
        Me.grbOrder.Controls.Add(Me.btnStop)
        Me.grbOrder.Controls.Add(Me.chkIsAbc)
        Me.grbOrder.Controls.Add(Me.slkEmp1ID)
        Me.grbOrder.Controls.Add(Me.btnCalc)
        Me.grbOrder.Controls.Add(Me.lblUMID3)
        Me.grbOrder.Controls.Add(Me.lblUMID2)
        Me.grbOrder.Controls.Add(Me.lblUMID1)
        Me.grbOrder.Controls.Add(Me.nudQtyUM3)
        Me.grbOrder.Controls.Add(Me.nudQtyUM2)
        Me.grbOrder.Controls.Add(Me.nudQtyUM1)
        Me.grbOrder.Controls.Add(Me.JS_Label5)
        Me.grbOrder.Controls.Add(Me.btnRun)
        Me.grbOrder.Controls.Add(Me.nudKgGross)
        Me.grbOrder.Controls.Add(Me.txtItemName1)
        Me.grbOrder.Controls.Add(Me.JS_Label3)
        ButtonImageOptions1.Image = My.Resources.Resources.viewsetting_16x16
        Me.grbOrder.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("", True, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, "Setup", -1)})
        Me.grbOrder.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbOrder.Dock = System.Windows.Forms.DockStyle.Top
        Me.grbOrder.IsCanEdit = False
        Me.grbOrder.Location = New System.Drawing.Point(3, 3)
        Me.grbOrder.Name = "grbOrder"
        Me.grbOrder.Size = New System.Drawing.Size(595, 280)
        Me.grbOrder.TabIndex = 0
        Me.grbOrder.Text = "Đơn/lệnh"
        Me.grbOrder.Value = CType(0, Byte)
        '
        'slkContNo
        '
        Me.slkContNo.EnterMoveNextControl = True
        Me.slkContNo.IsCanEdit = False
        Me.slkContNo.IsMenuHide = False
        Me.slkContNo.Location = New System.Drawing.Point(79, 125)
        Me.slkContNo.Name = "slkContNo"
        Me.slkContNo.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkContNo.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkContNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkContNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkContNo.Properties.NullText = ""
        Me.slkContNo.Properties.PopupView = Me.dgvContNo
        Me.slkContNo.Properties.ShowClearButton = False
        Me.slkContNo.Properties.ValidateOnEnterKey = True
        Me.slkContNo.Size = New System.Drawing.Size(131, 20)
        Me.slkContNo.TabIndex = 22
        Me.slkContNo.ToolTip = "Máy sản xuất (Phụ)"
        '
        'dgvContNo
        '
        Me.dgvContNo.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvContNo.Name = "dgvContNo"
        Me.dgvContNo.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvContNo.OptionsView.ShowGroupPanel = False
        '
        'JS_Label14
        '
        Me.JS_Label14.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label14.Appearance.Options.UseFont = True
        Me.JS_Label14.Location = New System.Drawing.Point(15, 128)
        Me.JS_Label14.Name = "JS_Label14"
        Me.JS_Label14.Size = New System.Drawing.Size(48, 14)
        Me.JS_Label14.TabIndex = 21
        Me.JS_Label14.Text = "Số Cont:"
        '
        'slkEmp4ID
        '
        Me.slkEmp4ID.EnterMoveNextControl = True
        Me.slkEmp4ID.IsCanEdit = False
        Me.slkEmp4ID.IsMenuHide = False
        Me.slkEmp4ID.Location = New System.Drawing.Point(453, 246)
        Me.slkEmp4ID.Name = "slkEmp4ID"
        Me.slkEmp4ID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkEmp4ID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkEmp4ID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkEmp4ID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkEmp4ID.Properties.NullText = ""
        Me.slkEmp4ID.Properties.PopupView = Me.JS_GridView4
        Me.slkEmp4ID.Properties.ShowClearButton = False
        Me.slkEmp4ID.Properties.ValidateOnEnterKey = True
        Me.slkEmp4ID.Size = New System.Drawing.Size(120, 20)
        Me.slkEmp4ID.TabIndex = 37
        Me.slkEmp4ID.ToolTip = "Nhân viên sản xuất"
        '
        'JS_GridView4
        '
        Me.JS_GridView4.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.JS_GridView4.Name = "JS_GridView4"
        Me.JS_GridView4.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.JS_GridView4.OptionsView.ShowGroupPanel = False
        '
        'slkEmp3ID
        '
        Me.slkEmp3ID.EnterMoveNextControl = True
        Me.slkEmp3ID.IsCanEdit = False
        Me.slkEmp3ID.IsMenuHide = False
        Me.slkEmp3ID.Location = New System.Drawing.Point(329, 246)
        Me.slkEmp3ID.Name = "slkEmp3ID"
        Me.slkEmp3ID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkEmp3ID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkEmp3ID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkEmp3ID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkEmp3ID.Properties.NullText = ""
        Me.slkEmp3ID.Properties.PopupView = Me.JS_GridView3
        Me.slkEmp3ID.Properties.ShowClearButton = False
        Me.slkEmp3ID.Properties.ValidateOnEnterKey = True
        Me.slkEmp3ID.Size = New System.Drawing.Size(120, 20)
        Me.slkEmp3ID.TabIndex = 36
        Me.slkEmp3ID.ToolTip = "Nhân viên sản xuất"
        '
        'JS_GridView3
        '
        Me.JS_GridView3.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.JS_GridView3.Name = "JS_GridView3"
        Me.JS_GridView3.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.JS_GridView3.OptionsView.ShowGroupPanel = False
        '
        'slkEmp2ID
        '
        Me.slkEmp2ID.EnterMoveNextControl = True
        Me.slkEmp2ID.IsCanEdit = False
        Me.slkEmp2ID.IsMenuHide = False
        Me.slkEmp2ID.Location = New System.Drawing.Point(203, 246)
        Me.slkEmp2ID.Name = "slkEmp2ID"
        Me.slkEmp2ID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkEmp2ID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkEmp2ID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkEmp2ID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkEmp2ID.Properties.NullText = ""
        Me.slkEmp2ID.Properties.PopupView = Me.JS_GridView1
        Me.slkEmp2ID.Properties.ShowClearButton = False
        Me.slkEmp2ID.Properties.ValidateOnEnterKey = True
        Me.slkEmp2ID.Size = New System.Drawing.Size(120, 20)
        Me.slkEmp2ID.TabIndex = 35
        Me.slkEmp2ID.ToolTip = "Nhân viên sản xuất"
        '
        'JS_GridView1
        '
        Me.JS_GridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.JS_GridView1.Name = "JS_GridView1"
        Me.JS_GridView1.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.JS_GridView1.OptionsView.ShowGroupPanel = False
        '
        'txtMachineID
        '
        Me.txtMachineID.EditValue = ""
        Me.txtMachineID.Enabled = False
        Me.txtMachineID.EnterMoveNextControl = True
        Me.txtMachineID.IsASCII = False
        Me.txtMachineID.IsCanEdit = False
        Me.txtMachineID.Location = New System.Drawing.Point(79, 148)
        Me.txtMachineID.Name = "txtMachineID"
        Me.txtMachineID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMachineID.Properties.Appearance.Options.UseFont = True
        Me.txtMachineID.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtMachineID.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtMachineID.Size = New System.Drawing.Size(131, 20)
        Me.txtMachineID.TabIndex = 24
        '
        'txtItemID
        '
        Me.txtItemID.EditValue = ""
        Me.txtItemID.Enabled = False
        Me.txtItemID.EnterMoveNextControl = True
        Me.txtItemID.IsASCII = False
        Me.txtItemID.IsCanEdit = False
        Me.txtItemID.Location = New System.Drawing.Point(79, 33)
        Me.txtItemID.Name = "txtItemID"
        Me.txtItemID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemID.Properties.Appearance.Options.UseFont = True
        Me.txtItemID.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtItemID.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtItemID.Size = New System.Drawing.Size(174, 20)
        Me.txtItemID.TabIndex = 1
        '
        'JS_Label12
        '
        Me.JS_Label12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label12.Appearance.Options.UseFont = True
        Me.JS_Label12.Location = New System.Drawing.Point(15, 249)
        Me.JS_Label12.Name = "JS_Label12"
        Me.JS_Label12.Size = New System.Drawing.Size(58, 14)
        Me.JS_Label12.TabIndex = 33
        Me.JS_Label12.Text = "Nhân viên:"
        '
        'slkMachineID2
        '
        Me.slkMachineID2.EnterMoveNextControl = True
        Me.slkMachineID2.IsCanEdit = False
        Me.slkMachineID2.IsMenuHide = False
        Me.slkMachineID2.Location = New System.Drawing.Point(216, 148)
        Me.slkMachineID2.Name = "slkMachineID2"
        Me.slkMachineID2.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkMachineID2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkMachineID2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkMachineID2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkMachineID2.Properties.NullText = ""
        Me.slkMachineID2.Properties.PopupView = Me.JS_GridView2
        Me.slkMachineID2.Properties.ShowClearButton = False
        Me.slkMachineID2.Properties.ValidateOnEnterKey = True
        Me.slkMachineID2.Size = New System.Drawing.Size(131, 20)
        Me.slkMachineID2.TabIndex = 25
        Me.slkMachineID2.ToolTip = "Máy sản xuất (Phụ)"
        '
        'JS_GridView2
        '
        Me.JS_GridView2.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.JS_GridView2.Name = "JS_GridView2"
        Me.JS_GridView2.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.JS_GridView2.OptionsView.ShowGroupPanel = False
        '
        'JS_Label11
        '
        Me.JS_Label11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label11.Appearance.Options.UseFont = True
        Me.JS_Label11.Location = New System.Drawing.Point(232, 197)
        Me.JS_Label11.Name = "JS_Label11"
        Me.JS_Label11.Size = New System.Drawing.Size(53, 14)
        Me.JS_Label11.TabIndex = 30
        Me.JS_Label11.Text = "Số lượng:"
        '
        'nudQtyQC
        '
        Me.nudQtyQC.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudQtyQC.Enabled = False
        Me.nudQtyQC.EnterMoveNextControl = True
        Me.nudQtyQC.FormatString = "N2"
        Me.nudQtyQC.IsCanEdit = False
        Me.nudQtyQC.Location = New System.Drawing.Point(291, 194)
        Me.nudQtyQC.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudQtyQC.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudQtyQC.Name = "nudQtyQC"
        Me.nudQtyQC.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudQtyQC.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudQtyQC.Properties.Appearance.Options.UseFont = True
        Me.nudQtyQC.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudQtyQC.Properties.DisplayFormat.FormatString = "N2"
        Me.nudQtyQC.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQtyQC.Properties.EditFormat.FormatString = "N2"
        Me.nudQtyQC.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQtyQC.Properties.ShowCloseButton = True
        Me.nudQtyQC.Size = New System.Drawing.Size(109, 20)
        Me.nudQtyQC.TabIndex = 31
        '
        'nudQuantitative
        '
        Me.nudQuantitative.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudQuantitative.EnterMoveNextControl = True
        Me.nudQuantitative.FormatString = "N2"
        Me.nudQuantitative.IsCanEdit = True
        Me.nudQuantitative.Location = New System.Drawing.Point(291, 171)
        Me.nudQuantitative.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nudQuantitative.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudQuantitative.Name = "nudQuantitative"
        Me.nudQuantitative.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudQuantitative.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudQuantitative.Properties.Appearance.Options.UseFont = True
        Me.nudQuantitative.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudQuantitative.Properties.DisplayFormat.FormatString = "N2"
        Me.nudQuantitative.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQuantitative.Properties.EditFormat.FormatString = "N2"
        Me.nudQuantitative.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQuantitative.Properties.ShowCloseButton = True
        Me.nudQuantitative.Size = New System.Drawing.Size(109, 20)
        Me.nudQuantitative.TabIndex = 27
        '
        'JS_Label9
        '
        Me.JS_Label9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label9.Appearance.Options.UseFont = True
        Me.JS_Label9.Location = New System.Drawing.Point(15, 174)
        Me.JS_Label9.Name = "JS_Label9"
        Me.JS_Label9.Size = New System.Drawing.Size(268, 14)
        Me.JS_Label9.TabIndex = 26
        Me.JS_Label9.Text = "Định lượng thực tế do QC ghi (g/(cái/bộ/m/...)):"
        '
        'JS_Label6
        '
        Me.JS_Label6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label6.Appearance.Options.UseFont = True
        Me.JS_Label6.Location = New System.Drawing.Point(407, 128)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(102, 14)
        Me.JS_Label6.TabIndex = 11
        Me.JS_Label6.Text = "Tổng T.lg b.b/p.k:"
        '
        'JS_Label7
        '
        Me.JS_Label7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label7.Appearance.Options.UseFont = True
        Me.JS_Label7.Location = New System.Drawing.Point(407, 105)
        Me.JS_Label7.Name = "JS_Label7"
        Me.JS_Label7.Size = New System.Drawing.Size(96, 14)
        Me.JS_Label7.TabIndex = 9
        Me.JS_Label7.Text = "T.lg phụ kiện v.c:"
        '
        'nudKgPack1
        '
        Me.nudKgPack1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudKgPack1.EnterMoveNextControl = True
        Me.nudKgPack1.FormatString = "N1"
        Me.nudKgPack1.IsCanEdit = False
        Me.nudKgPack1.Location = New System.Drawing.Point(513, 79)
        Me.nudKgPack1.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudKgPack1.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudKgPack1.Name = "nudKgPack1"
        Me.nudKgPack1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudKgPack1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudKgPack1.Properties.Appearance.Options.UseFont = True
        Me.nudKgPack1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudKgPack1.Properties.DisplayFormat.FormatString = "N1"
        Me.nudKgPack1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudKgPack1.Properties.EditFormat.FormatString = "N1"
        Me.nudKgPack1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudKgPack1.Properties.ShowCloseButton = True
        Me.nudKgPack1.Size = New System.Drawing.Size(60, 20)
        Me.nudKgPack1.TabIndex = 8
        Me.nudKgPack1.ToolTip = "Trọng lượng bao bì, phụ kiện luôn nhập/xuất kèm hàng"
        '
        'nudKgPack2
        '
        Me.nudKgPack2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudKgPack2.EnterMoveNextControl = True
        Me.nudKgPack2.FormatString = "N1"
        Me.nudKgPack2.IsCanEdit = False
        Me.nudKgPack2.Location = New System.Drawing.Point(513, 102)
        Me.nudKgPack2.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudKgPack2.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudKgPack2.Name = "nudKgPack2"
        Me.nudKgPack2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudKgPack2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudKgPack2.Properties.Appearance.Options.UseFont = True
        Me.nudKgPack2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudKgPack2.Properties.DisplayFormat.FormatString = "N1"
        Me.nudKgPack2.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudKgPack2.Properties.EditFormat.FormatString = "N1"
        Me.nudKgPack2.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudKgPack2.Properties.ShowCloseButton = True
        Me.nudKgPack2.Size = New System.Drawing.Size(60, 20)
        Me.nudKgPack2.TabIndex = 10
        Me.nudKgPack2.ToolTip = "Trọng lượng bao bì, phụ kiện chỉ sử dụng khi cân hàng" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(không xuất kèm hàng khi x" &
    "uất)"
        '
        'JS_Label8
        '
        Me.JS_Label8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label8.Appearance.Options.UseFont = True
        Me.JS_Label8.Location = New System.Drawing.Point(407, 82)
        Me.JS_Label8.Name = "JS_Label8"
        Me.JS_Label8.Size = New System.Drawing.Size(93, 14)
        Me.JS_Label8.TabIndex = 7
        Me.JS_Label8.Text = "T.lg bao bì đ.gói:"
        '
        'nudKgPack
        '
        Me.nudKgPack.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudKgPack.Enabled = False
        Me.nudKgPack.EnterMoveNextControl = True
        Me.nudKgPack.FormatString = "N1"
        Me.nudKgPack.IsCanEdit = False
        Me.nudKgPack.Location = New System.Drawing.Point(513, 125)
        Me.nudKgPack.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudKgPack.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudKgPack.Name = "nudKgPack"
        Me.nudKgPack.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudKgPack.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudKgPack.Properties.Appearance.Options.UseFont = True
        Me.nudKgPack.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudKgPack.Properties.DisplayFormat.FormatString = "N1"
        Me.nudKgPack.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudKgPack.Properties.EditFormat.FormatString = "N1"
        Me.nudKgPack.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudKgPack.Properties.ShowCloseButton = True
        Me.nudKgPack.Size = New System.Drawing.Size(60, 20)
        Me.nudKgPack.TabIndex = 12
        Me.nudKgPack.ToolTip = "Tổng trọng lượng bao bì, phụ kiện"
        '
        'optShift
        '
        Me.optShift.EditValue = ""
        Me.optShift.Enabled = False
        Me.optShift.EnterMoveNextControl = True
        Me.optShift.IsCanEdit = False
        Me.optShift.Location = New System.Drawing.Point(15, 217)
        Me.optShift.Name = "optShift"
        Me.optShift.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optShift.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optShift.Properties.Appearance.Options.UseBackColor = True
        Me.optShift.Properties.Appearance.Options.UseFont = True
        Me.optShift.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.optShift.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.optShift.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("1N1", "Ca ngày: Trong giờ"), New DevExpress.XtraEditors.Controls.RadioGroupItem("1N2", "Ca ngày: Ngoài giờ"), New DevExpress.XtraEditors.Controls.RadioGroupItem("2D1", "Ca đêm: Trong giờ"), New DevExpress.XtraEditors.Controls.RadioGroupItem("2D2", "Ca đêm: Ngoài giờ")})
        Me.optShift.Size = New System.Drawing.Size(558, 26)
        Me.optShift.TabIndex = 32
        '
        'slkAbcID
        '
        Me.slkAbcID.EnterMoveNextControl = True
        Me.slkAbcID.IsCanEdit = False
        Me.slkAbcID.IsMenuHide = False
        Me.slkAbcID.Location = New System.Drawing.Point(255, 33)
        Me.slkAbcID.Name = "slkAbcID"
        Me.slkAbcID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkAbcID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkAbcID.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.slkAbcID.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.slkAbcID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkAbcID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkAbcID.Properties.NullText = ""
        Me.slkAbcID.Properties.PopupView = Me.dgvAbcID
        Me.slkAbcID.Properties.ShowClearButton = False
        Me.slkAbcID.Properties.ShowNullValuePrompt = DevExpress.XtraEditors.ShowNullValuePromptOptions.EmptyValue Or DevExpress.XtraEditors.ShowNullValuePromptOptions.EditorReadOnly
        Me.slkAbcID.Properties.ValidateOnEnterKey = True
        Me.slkAbcID.Size = New System.Drawing.Size(119, 20)
        Me.slkAbcID.TabIndex = 2
        '
        'dgvAbcID
        '
        Me.dgvAbcID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvAbcID.Name = "dgvAbcID"
        Me.dgvAbcID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvAbcID.OptionsView.ShowGroupPanel = False
        '
        'cldWorkDate
        '
        Me.cldWorkDate.EditValue = Nothing
        Me.cldWorkDate.Enabled = False
        Me.cldWorkDate.EnterMoveNextControl = True
        Me.cldWorkDate.IsCanEdit = False
        Me.cldWorkDate.Location = New System.Drawing.Point(104, 194)
        Me.cldWorkDate.Name = "cldWorkDate"
        Me.cldWorkDate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldWorkDate.Properties.Appearance.Options.UseFont = True
        Me.cldWorkDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldWorkDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldWorkDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldWorkDate.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.DateTimeMaskManager))
        Me.cldWorkDate.Properties.MaskSettings.Set("useAdvancingCaret", True)
        Me.cldWorkDate.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldWorkDate.Size = New System.Drawing.Size(106, 20)
        Me.cldWorkDate.TabIndex = 29
        Me.cldWorkDate.ToolTip = "Nên nhập theo ngày tính/chấm công"
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(15, 197)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(81, 14)
        Me.JS_Label2.TabIndex = 28
        Me.JS_Label2.Text = "Ngày sản xuất:"
        '
        'btnStop
        '
        Me.btnStop.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStop.Appearance.Options.UseFont = True
        Me.btnStop.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnStop.ImageOptions.Image = My.Resources.Resources.pause_16x16
        Me.btnStop.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnStop.IsCanEdit = False
        Me.btnStop.Location = New System.Drawing.Point(543, 55)
        Me.btnStop.MenuStrip = Nothing
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(30, 20)
        Me.btnStop.TabIndex = 5
        Me.btnStop.TabStop = False
        Me.btnStop.ToolTip = "Tạm dừng (F3)"
        '
        'chkIsAbc
        '
        Me.chkIsAbc.Enabled = False
        Me.chkIsAbc.EnterMoveNextControl = True
        Me.chkIsAbc.IsCanEdit = False
        Me.chkIsAbc.Location = New System.Drawing.Point(380, 33)
        Me.chkIsAbc.Name = "chkIsAbc"
        Me.chkIsAbc.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsAbc.Properties.Appearance.Options.UseFont = True
        Me.chkIsAbc.Properties.AutoHeight = False
        Me.chkIsAbc.Properties.AutoWidth = True
        Me.chkIsAbc.Properties.Caption = ""
        Me.chkIsAbc.Size = New System.Drawing.Size(20, 20)
        Me.chkIsAbc.TabIndex = 3
        Me.chkIsAbc.TabStop = False
        Me.chkIsAbc.Value = 0
        '
        'slkEmp1ID
        '
        Me.slkEmp1ID.EnterMoveNextControl = True
        Me.slkEmp1ID.IsCanEdit = False
        Me.slkEmp1ID.IsMenuHide = False
        Me.slkEmp1ID.Location = New System.Drawing.Point(79, 246)
        Me.slkEmp1ID.Name = "slkEmp1ID"
        Me.slkEmp1ID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkEmp1ID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkEmp1ID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkEmp1ID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkEmp1ID.Properties.NullText = ""
        Me.slkEmp1ID.Properties.PopupView = Me.dgvEmpID
        Me.slkEmp1ID.Properties.ShowClearButton = False
        Me.slkEmp1ID.Properties.ValidateOnEnterKey = True
        Me.slkEmp1ID.Size = New System.Drawing.Size(120, 20)
        Me.slkEmp1ID.TabIndex = 34
        Me.slkEmp1ID.ToolTip = "Nhân viên sản xuất"
        '
        'dgvEmpID
        '
        Me.dgvEmpID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvEmpID.Name = "dgvEmpID"
        Me.dgvEmpID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvEmpID.OptionsView.ShowGroupPanel = False
        '
        'btnCalc
        '
        Me.btnCalc.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalc.Appearance.Options.UseFont = True
        Me.btnCalc.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnCalc.ImageOptions.Image = My.Resources.Resources.addcalculatedfield_16x16
        Me.btnCalc.IsCanEdit = False
        Me.btnCalc.Location = New System.Drawing.Point(407, 148)
        Me.btnCalc.MenuStrip = Nothing
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(24, 66)
        Me.btnCalc.TabIndex = 13
        Me.btnCalc.ToolTip = "Tính số lượng cho Đvt không phải là KG"
        '
        'lblUMID3
        '
        Me.lblUMID3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUMID3.Appearance.Options.UseFont = True
        Me.lblUMID3.Location = New System.Drawing.Point(543, 197)
        Me.lblUMID3.Name = "lblUMID3"
        Me.lblUMID3.Size = New System.Drawing.Size(30, 14)
        Me.lblUMID3.TabIndex = 19
        Me.lblUMID3.Text = "Đvt 3"
        '
        'lblUMID2
        '
        Me.lblUMID2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUMID2.Appearance.Options.UseFont = True
        Me.lblUMID2.Location = New System.Drawing.Point(543, 174)
        Me.lblUMID2.Name = "lblUMID2"
        Me.lblUMID2.Size = New System.Drawing.Size(30, 14)
        Me.lblUMID2.TabIndex = 17
        Me.lblUMID2.Text = "Đvt 2"
        '
        'lblUMID1
        '
        Me.lblUMID1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUMID1.Appearance.Options.UseFont = True
        Me.lblUMID1.Location = New System.Drawing.Point(543, 151)
        Me.lblUMID1.Name = "lblUMID1"
        Me.lblUMID1.Size = New System.Drawing.Size(30, 14)
        Me.lblUMID1.TabIndex = 15
        Me.lblUMID1.Text = "Đvt 1"
        '
        'nudQtyUM3
        '
        Me.nudQtyUM3.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudQtyUM3.Enabled = False
        Me.nudQtyUM3.EnterMoveNextControl = True
        Me.nudQtyUM3.FormatString = "N2"
        Me.nudQtyUM3.IsCanEdit = False
        Me.nudQtyUM3.Location = New System.Drawing.Point(437, 194)
        Me.nudQtyUM3.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudQtyUM3.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudQtyUM3.Name = "nudQtyUM3"
        Me.nudQtyUM3.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudQtyUM3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudQtyUM3.Properties.Appearance.Options.UseFont = True
        Me.nudQtyUM3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudQtyUM3.Properties.DisplayFormat.FormatString = "N2"
        Me.nudQtyUM3.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQtyUM3.Properties.EditFormat.FormatString = "N2"
        Me.nudQtyUM3.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQtyUM3.Properties.ShowCloseButton = True
        Me.nudQtyUM3.Size = New System.Drawing.Size(100, 20)
        Me.nudQtyUM3.TabIndex = 18
        '
        'nudQtyUM2
        '
        Me.nudQtyUM2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudQtyUM2.Enabled = False
        Me.nudQtyUM2.EnterMoveNextControl = True
        Me.nudQtyUM2.FormatString = "N2"
        Me.nudQtyUM2.IsCanEdit = False
        Me.nudQtyUM2.Location = New System.Drawing.Point(437, 171)
        Me.nudQtyUM2.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudQtyUM2.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudQtyUM2.Name = "nudQtyUM2"
        Me.nudQtyUM2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudQtyUM2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudQtyUM2.Properties.Appearance.Options.UseFont = True
        Me.nudQtyUM2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudQtyUM2.Properties.DisplayFormat.FormatString = "N2"
        Me.nudQtyUM2.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQtyUM2.Properties.EditFormat.FormatString = "N2"
        Me.nudQtyUM2.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQtyUM2.Properties.ShowCloseButton = True
        Me.nudQtyUM2.Size = New System.Drawing.Size(100, 20)
        Me.nudQtyUM2.TabIndex = 16
        '
        'nudQtyUM1
        '
        Me.nudQtyUM1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudQtyUM1.Enabled = False
        Me.nudQtyUM1.EnterMoveNextControl = True
        Me.nudQtyUM1.FormatString = "N2"
        Me.nudQtyUM1.IsCanEdit = False
        Me.nudQtyUM1.Location = New System.Drawing.Point(437, 148)
        Me.nudQtyUM1.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudQtyUM1.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudQtyUM1.Name = "nudQtyUM1"
        Me.nudQtyUM1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudQtyUM1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudQtyUM1.Properties.Appearance.Options.UseFont = True
        Me.nudQtyUM1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudQtyUM1.Properties.DisplayFormat.FormatString = "N2"
        Me.nudQtyUM1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQtyUM1.Properties.EditFormat.FormatString = "N2"
        Me.nudQtyUM1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQtyUM1.Properties.ShowCloseButton = True
        Me.nudQtyUM1.Size = New System.Drawing.Size(100, 20)
        Me.nudQtyUM1.TabIndex = 14
        '
        'JS_Label5
        '
        Me.JS_Label5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label5.Appearance.Options.UseFont = True
        Me.JS_Label5.Location = New System.Drawing.Point(15, 151)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(55, 14)
        Me.JS_Label5.TabIndex = 23
        Me.JS_Label5.Text = "Máy 1 - 2:"
        '
        'btnRun
        '
        Me.btnRun.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRun.Appearance.Options.UseFont = True
        Me.btnRun.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnRun.ImageOptions.Image = My.Resources.Resources.play_16x16
        Me.btnRun.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnRun.IsCanEdit = False
        Me.btnRun.Location = New System.Drawing.Point(543, 33)
        Me.btnRun.MenuStrip = Nothing
        Me.btnRun.Name = "btnRun"
        Me.btnRun.Size = New System.Drawing.Size(30, 20)
        Me.btnRun.TabIndex = 6
        Me.btnRun.TabStop = False
        Me.btnRun.ToolTip = "Lấy dữ liệu từ Cân (F2)"
        '
        'nudKgGross
        '
        Me.nudKgGross.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudKgGross.EnterMoveNextControl = True
        Me.nudKgGross.FormatString = "N2"
        Me.nudKgGross.IsCanEdit = False
        Me.nudKgGross.Location = New System.Drawing.Point(407, 33)
        Me.nudKgGross.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudKgGross.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudKgGross.Name = "nudKgGross"
        Me.nudKgGross.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudKgGross.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 22.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudKgGross.Properties.Appearance.Options.UseFont = True
        Me.nudKgGross.Properties.Appearance.Options.UseTextOptions = True
        Me.nudKgGross.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.nudKgGross.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions9, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject17, SerializableAppearanceObject18, SerializableAppearanceObject19, SerializableAppearanceObject20, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudKgGross.Properties.DisplayFormat.FormatString = "N2"
        Me.nudKgGross.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudKgGross.Properties.EditFormat.FormatString = "N2"
        Me.nudKgGross.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudKgGross.Properties.ShowCloseButton = True
        Me.nudKgGross.Size = New System.Drawing.Size(130, 42)
        Me.nudKgGross.TabIndex = 4
        '
        'txtItemName1
        '
        Me.txtItemName1.EditValue = ""
        Me.txtItemName1.Enabled = False
        Me.txtItemName1.EnterMoveNextControl = True
        Me.txtItemName1.IsCanEdit = False
        Me.txtItemName1.Location = New System.Drawing.Point(79, 56)
        Me.txtItemName1.Name = "txtItemName1"
        Me.txtItemName1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemName1.Properties.Appearance.Options.UseFont = True
        Me.txtItemName1.Size = New System.Drawing.Size(319, 66)
        Me.txtItemName1.TabIndex = 20
        Me.txtItemName1.ToolTip = "Tên hàng"
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(15, 36)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(55, 14)
        Me.JS_Label3.TabIndex = 0
        Me.JS_Label3.Text = "Mặt hàng:"
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = My.Resources.Resources.apply_16x16
        Me.JS_ActionBar1.AddText = "In và tiếp tục"
        Me.JS_ActionBar1.AddToolTip = "Thêm mới (Ctrl+T)"
        Me.JS_ActionBar1.AddVisible = True
        Me.JS_ActionBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_ActionBar1.Appearance.Options.UseFont = True
        Me.JS_ActionBar1.CloseEnable = True
        Me.JS_ActionBar1.CloseImage = My.Resources.Resources.Home
        Me.JS_ActionBar1.CloseText = "Đóng"
        Me.JS_ActionBar1.CloseVisible = True
        Me.JS_ActionBar1.DelEnable = True
        Me.JS_ActionBar1.DelImage = Nothing
        Me.JS_ActionBar1.DelText = "Xóa"
        Me.JS_ActionBar1.DelToolTip = "Xóa (Ctrl+B)"
        Me.JS_ActionBar1.DelVisible = False
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = Nothing
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditToolTip = "Sửa (Ctrl+E)"
        Me.JS_ActionBar1.EditVisible = False
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 291)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = False
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = Nothing
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintToolTip = "Xem trước khi in (Ctrl+I)"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = My.Resources.Resources.apply_16x16
        Me.JS_ActionBar1.SaveText = "In và đóng"
        Me.JS_ActionBar1.SaveToolTip = "Lưu (Ctrl+L)"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(595, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = Nothing
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = False
        '
        'SS_frmScalePackage
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(601, 332)
        Me.Controls.Add(Me.grbOrder)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Name = "SS_frmScalePackage"
        Me.Text = "Cân cấp mã định danh hàng kiện (không nhập kho)"
        CType(Me.grbOrder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbOrder.ResumeLayout(False)
        Me.grbOrder.PerformLayout()
        CType(Me.slkContNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvContNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkEmp4ID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GridView4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkEmp3ID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkEmp2ID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMachineID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkMachineID2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudQtyQC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudQuantitative.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKgPack1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKgPack2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKgPack.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optShift.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkAbcID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvAbcID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldWorkDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldWorkDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsAbc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkEmp1ID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvEmpID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudQtyUM3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudQtyUM2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudQtyUM1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKgGross.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grbOrder As Libs.JS_GroupControl
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents JS_Label3 As Libs.JS_Label
    Friend WithEvents txtItemName1 As Libs.JS_MemoText
    Friend WithEvents nudKgGross As Libs.JS_CalcEdit
    Friend WithEvents JS_Label5 As Libs.JS_Label
    Friend WithEvents nudQtyUM3 As Libs.JS_CalcEdit
    Friend WithEvents nudQtyUM2 As Libs.JS_CalcEdit
    Friend WithEvents nudQtyUM1 As Libs.JS_CalcEdit
    Friend WithEvents lblUMID3 As Libs.JS_Label
    Friend WithEvents lblUMID2 As Libs.JS_Label
    Friend WithEvents lblUMID1 As Libs.JS_Label
    Friend WithEvents btnCalc As Libs.JS_Button
    Friend WithEvents slkEmp1ID As Libs.JS_Search
    Friend WithEvents dgvEmpID As Libs.JS_GridView
    Friend WithEvents btnRun As Libs.JS_Button
    Friend WithEvents chkIsAbc As Libs.JS_CheckBox
    Friend WithEvents btnStop As Libs.JS_Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents cldWorkDate As Libs.JS_DateEdit
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents slkAbcID As Libs.JS_Search
    Friend WithEvents dgvAbcID As Libs.JS_GridView
    Friend WithEvents optShift As Libs.JS_RadioGroup
    Friend WithEvents JS_Label6 As Libs.JS_Label
    Friend WithEvents JS_Label7 As Libs.JS_Label
    Friend WithEvents nudKgPack1 As Libs.JS_CalcEdit
    Friend WithEvents nudKgPack2 As Libs.JS_CalcEdit
    Friend WithEvents JS_Label8 As Libs.JS_Label
    Friend WithEvents nudKgPack As Libs.JS_CalcEdit
    Friend WithEvents JS_Label11 As Libs.JS_Label
    Friend WithEvents nudQtyQC As Libs.JS_CalcEdit
    Friend WithEvents nudQuantitative As Libs.JS_CalcEdit
    Friend WithEvents JS_Label9 As Libs.JS_Label
    Friend WithEvents slkMachineID2 As Libs.JS_Search
    Friend WithEvents JS_GridView2 As Libs.JS_GridView
    Friend WithEvents JS_Label12 As Libs.JS_Label
    Friend WithEvents txtItemID As Libs.JS_TextBox
    Friend WithEvents txtMachineID As Libs.JS_TextBox
    Friend WithEvents slkEmp4ID As Libs.JS_Search
    Friend WithEvents JS_GridView4 As Libs.JS_GridView
    Friend WithEvents slkEmp3ID As Libs.JS_Search
    Friend WithEvents JS_GridView3 As Libs.JS_GridView
    Friend WithEvents slkEmp2ID As Libs.JS_Search
    Friend WithEvents JS_GridView1 As Libs.JS_GridView
    Friend WithEvents JS_Label14 As Libs.JS_Label
    Friend WithEvents slkContNo As Libs.JS_Search
    Friend WithEvents dgvContNo As Libs.JS_GridView
End Class
