<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SS_frmScaleWeave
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
        Dim EditorButtonImageOptions7 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject25 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject26 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject27 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject28 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions8 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject29 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject30 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject31 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject32 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SS_frmScaleWeave))
        Me.grbOrder = New Libs.JS_GroupControl()
        Me.nudRollCount = New Libs.JS_CalcEdit()
        Me.JS_Label1 = New Libs.JS_Label()
        Me.txtMachineName2 = New Libs.JS_TextBox()
        Me.JS_Label6 = New Libs.JS_Label()
        Me.JS_Label7 = New Libs.JS_Label()
        Me.nudKgPack2 = New Libs.JS_CalcEdit()
        Me.nudKgPack = New Libs.JS_CalcEdit()
        Me.JS_Label8 = New Libs.JS_Label()
        Me.btnStop = New Libs.JS_Button()
        Me.btnCalc = New Libs.JS_Button()
        Me.txtRowID = New Libs.JS_TextBox()
        Me.lblUMID3 = New Libs.JS_Label()
        Me.lblUMID2 = New Libs.JS_Label()
        Me.lblUMID1 = New Libs.JS_Label()
        Me.nudQtyUM3 = New Libs.JS_CalcEdit()
        Me.nudQtyUM2 = New Libs.JS_CalcEdit()
        Me.nudQtyUM1 = New Libs.JS_CalcEdit()
        Me.btnRun = New Libs.JS_Button()
        Me.nudKgGross = New Libs.JS_CalcEdit()
        Me.txtItemName1 = New Libs.JS_MemoText()
        Me.txtItemID = New Libs.JS_TextBox()
        Me.JS_Label3 = New Libs.JS_Label()
        Me.txtMachineID = New Libs.JS_TextBox()
        Me.JS_ActionBar1 = New Libs.JS_ActionBar()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.slkEmp4ID = New Libs.JS_Search()
        Me.JS_GridView4 = New Libs.JS_GridView()
        Me.slkEmp3ID = New Libs.JS_Search()
        Me.JS_GridView3 = New Libs.JS_GridView()
        Me.slkEmp2ID = New Libs.JS_Search()
        Me.JS_GridView1 = New Libs.JS_GridView()
        Me.JS_Label12 = New Libs.JS_Label()
        Me.slkEmp1ID = New Libs.JS_Search()
        Me.dgvEmpID = New Libs.JS_GridView()
        CType(Me.grbOrder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbOrder.SuspendLayout()
        CType(Me.nudRollCount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMachineName2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKgPack2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKgPack.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRowID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudQtyUM3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudQtyUM2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudQtyUM1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKgGross.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMachineID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkEmp4ID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkEmp3ID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkEmp2ID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkEmp1ID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvEmpID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grbOrder
        '
        Me.grbOrder.Controls.Add(Me.nudRollCount)
        Me.grbOrder.Controls.Add(Me.JS_Label1)
        Me.grbOrder.Controls.Add(Me.txtMachineName2)
        Me.grbOrder.Controls.Add(Me.JS_Label6)
        Me.grbOrder.Controls.Add(Me.JS_Label7)
        Me.grbOrder.Controls.Add(Me.nudKgPack2)
        Me.grbOrder.Controls.Add(Me.nudKgPack)
        Me.grbOrder.Controls.Add(Me.JS_Label8)
        Me.grbOrder.Controls.Add(Me.btnStop)
        Me.grbOrder.Controls.Add(Me.btnCalc)
        Me.grbOrder.Controls.Add(Me.txtRowID)
        Me.grbOrder.Controls.Add(Me.lblUMID3)
        Me.grbOrder.Controls.Add(Me.lblUMID2)
        Me.grbOrder.Controls.Add(Me.lblUMID1)
        Me.grbOrder.Controls.Add(Me.nudQtyUM3)
        Me.grbOrder.Controls.Add(Me.nudQtyUM2)
        Me.grbOrder.Controls.Add(Me.nudQtyUM1)
        Me.grbOrder.Controls.Add(Me.btnRun)
        Me.grbOrder.Controls.Add(Me.nudKgGross)
        Me.grbOrder.Controls.Add(Me.txtItemName1)
        Me.grbOrder.Controls.Add(Me.txtItemID)
        Me.grbOrder.Controls.Add(Me.JS_Label3)
        Me.grbOrder.Controls.Add(Me.txtMachineID)
        ButtonImageOptions1.Image = My.Resources.Resources.viewsetting_16x16
        Me.grbOrder.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Button", False, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Khai báo thông số cân", -1, True, Nothing, True, False, True, "Setup", -1)})
        Me.grbOrder.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbOrder.Dock = System.Windows.Forms.DockStyle.Top
        Me.grbOrder.IsCanEdit = False
        Me.grbOrder.Location = New System.Drawing.Point(3, 3)
        Me.grbOrder.Name = "grbOrder"
        Me.grbOrder.Size = New System.Drawing.Size(446, 204)
        Me.grbOrder.TabIndex = 0
        Me.grbOrder.Text = "Cân cuộn dệt dở dang trên máy cuối ca"
        Me.grbOrder.Value = CType(0, Byte)
        '
        'nudRollCount
        '
        Me.nudRollCount.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudRollCount.EnterMoveNextControl = True
        Me.nudRollCount.FormatString = "N0"
        Me.nudRollCount.IsCanEdit = False
        Me.nudRollCount.Location = New System.Drawing.Point(201, 56)
        Me.nudRollCount.MaxValue = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudRollCount.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudRollCount.Name = "nudRollCount"
        Me.nudRollCount.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudRollCount.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudRollCount.Properties.Appearance.Options.UseFont = True
        Me.nudRollCount.Properties.Appearance.Options.UseTextOptions = True
        Me.nudRollCount.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.nudRollCount.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions7, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject25, SerializableAppearanceObject26, SerializableAppearanceObject27, SerializableAppearanceObject28, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.nudRollCount.Properties.DisplayFormat.FormatString = "N0"
        Me.nudRollCount.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudRollCount.Properties.EditFormat.FormatString = "N0"
        Me.nudRollCount.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudRollCount.Properties.ShowCloseButton = True
        Me.nudRollCount.Size = New System.Drawing.Size(50, 20)
        Me.nudRollCount.TabIndex = 22
        Me.nudRollCount.ToolTip = "Số cuộn dệt đang dở dang trên máy." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Trọng lượng hàng = Trọng lượng cân (net) x số cuộn)"
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(12, 59)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(182, 14)
        Me.JS_Label1.TabIndex = 21
        Me.JS_Label1.Text = "Số cuộn đang dở dang trên máy:"
        '
        'txtMachineName2
        '
        Me.txtMachineName2.EditValue = ""
        Me.txtMachineName2.Enabled = False
        Me.txtMachineName2.EnterMoveNextControl = True
        Me.txtMachineName2.IsASCII = False
        Me.txtMachineName2.IsCanEdit = False
        Me.txtMachineName2.Location = New System.Drawing.Point(194, 33)
        Me.txtMachineName2.Name = "txtMachineName2"
        Me.txtMachineName2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMachineName2.Properties.Appearance.Options.UseFont = True
        Me.txtMachineName2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMachineName2.Properties.MaxLength = 15
        Me.txtMachineName2.Size = New System.Drawing.Size(57, 20)
        Me.txtMachineName2.TabIndex = 2
        '
        'JS_Label6
        '
        Me.JS_Label6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label6.Appearance.Options.UseFont = True
        Me.JS_Label6.Location = New System.Drawing.Point(253, 104)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(102, 14)
        Me.JS_Label6.TabIndex = 12
        Me.JS_Label6.Text = "Tổng T.lg b.b/p.k:"
        '
        'JS_Label7
        '
        Me.JS_Label7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label7.Appearance.Options.UseFont = True
        Me.JS_Label7.Location = New System.Drawing.Point(253, 81)
        Me.JS_Label7.Name = "JS_Label7"
        Me.JS_Label7.Size = New System.Drawing.Size(99, 14)
        Me.JS_Label7.TabIndex = 10
        Me.JS_Label7.Text = "T.lg phụ kiện cân:"
        '
        'nudKgPack2
        '
        Me.nudKgPack2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudKgPack2.EnterMoveNextControl = True
        Me.nudKgPack2.FormatString = "N1"
        Me.nudKgPack2.IsCanEdit = False
        Me.nudKgPack2.Location = New System.Drawing.Point(359, 78)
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
        Me.nudKgPack2.Size = New System.Drawing.Size(69, 20)
        Me.nudKgPack2.TabIndex = 11
        Me.nudKgPack2.ToolTip = "Trọng lượng bao bì, phụ kiện chỉ sử dụng khi cân hàng" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(không xuất kèm hàng khi xuất)"
        '
        'nudKgPack
        '
        Me.nudKgPack.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudKgPack.Enabled = False
        Me.nudKgPack.EnterMoveNextControl = True
        Me.nudKgPack.FormatString = "N1"
        Me.nudKgPack.IsCanEdit = False
        Me.nudKgPack.Location = New System.Drawing.Point(359, 101)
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
        Me.nudKgPack.Size = New System.Drawing.Size(69, 20)
        Me.nudKgPack.TabIndex = 13
        Me.nudKgPack.ToolTip = "Tổng trọng lượng bao bì, phụ kiện"
        '
        'JS_Label8
        '
        Me.JS_Label8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label8.Appearance.Options.UseFont = True
        Me.JS_Label8.Location = New System.Drawing.Point(12, 36)
        Me.JS_Label8.Name = "JS_Label8"
        Me.JS_Label8.Size = New System.Drawing.Size(69, 14)
        Me.JS_Label8.TabIndex = 0
        Me.JS_Label8.Text = "Mã - số máy:"
        '
        'btnStop
        '
        Me.btnStop.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStop.Appearance.Options.UseFont = True
        Me.btnStop.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnStop.ImageOptions.Image = My.Resources.Resources.pause_16x16
        Me.btnStop.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnStop.IsCanEdit = False
        Me.btnStop.Location = New System.Drawing.Point(398, 56)
        Me.btnStop.MenuStrip = Nothing
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(30, 20)
        Me.btnStop.TabIndex = 8
        Me.btnStop.TabStop = False
        Me.btnStop.ToolTip = "Tạm dừng (F3)"
        '
        'btnCalc
        '
        Me.btnCalc.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalc.Appearance.Options.UseFont = True
        Me.btnCalc.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCalc.ImageOptions.Image = My.Resources.Resources.addcalculatedfield_16x16
        Me.btnCalc.IsCanEdit = False
        Me.btnCalc.Location = New System.Drawing.Point(253, 124)
        Me.btnCalc.MenuStrip = Nothing
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(24, 66)
        Me.btnCalc.TabIndex = 14
        Me.btnCalc.TabStop = False
        Me.btnCalc.ToolTip = "Tính số lượng cho Đvt không phải là KG"
        '
        'txtRowID
        '
        Me.txtRowID.EditValue = ""
        Me.txtRowID.Enabled = False
        Me.txtRowID.EnterMoveNextControl = True
        Me.txtRowID.IsASCII = False
        Me.txtRowID.IsCanEdit = False
        Me.txtRowID.Location = New System.Drawing.Point(12, 101)
        Me.txtRowID.Name = "txtRowID"
        Me.txtRowID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRowID.Properties.Appearance.Options.UseFont = True
        Me.txtRowID.Size = New System.Drawing.Size(55, 20)
        Me.txtRowID.TabIndex = 5
        Me.txtRowID.TabStop = False
        '
        'lblUMID3
        '
        Me.lblUMID3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUMID3.Appearance.Options.UseFont = True
        Me.lblUMID3.Location = New System.Drawing.Point(389, 173)
        Me.lblUMID3.Name = "lblUMID3"
        Me.lblUMID3.Size = New System.Drawing.Size(30, 14)
        Me.lblUMID3.TabIndex = 20
        Me.lblUMID3.Text = "Đvt 3"
        '
        'lblUMID2
        '
        Me.lblUMID2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUMID2.Appearance.Options.UseFont = True
        Me.lblUMID2.Location = New System.Drawing.Point(389, 150)
        Me.lblUMID2.Name = "lblUMID2"
        Me.lblUMID2.Size = New System.Drawing.Size(30, 14)
        Me.lblUMID2.TabIndex = 18
        Me.lblUMID2.Text = "Đvt 2"
        '
        'lblUMID1
        '
        Me.lblUMID1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUMID1.Appearance.Options.UseFont = True
        Me.lblUMID1.Location = New System.Drawing.Point(389, 127)
        Me.lblUMID1.Name = "lblUMID1"
        Me.lblUMID1.Size = New System.Drawing.Size(30, 14)
        Me.lblUMID1.TabIndex = 16
        Me.lblUMID1.Text = "Đvt 1"
        '
        'nudQtyUM3
        '
        Me.nudQtyUM3.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudQtyUM3.Enabled = False
        Me.nudQtyUM3.EnterMoveNextControl = True
        Me.nudQtyUM3.FormatString = "N2"
        Me.nudQtyUM3.IsCanEdit = False
        Me.nudQtyUM3.Location = New System.Drawing.Point(283, 170)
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
        Me.nudQtyUM3.TabIndex = 19
        '
        'nudQtyUM2
        '
        Me.nudQtyUM2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudQtyUM2.Enabled = False
        Me.nudQtyUM2.EnterMoveNextControl = True
        Me.nudQtyUM2.FormatString = "N2"
        Me.nudQtyUM2.IsCanEdit = False
        Me.nudQtyUM2.Location = New System.Drawing.Point(283, 147)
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
        Me.nudQtyUM2.TabIndex = 17
        '
        'nudQtyUM1
        '
        Me.nudQtyUM1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudQtyUM1.Enabled = False
        Me.nudQtyUM1.EnterMoveNextControl = True
        Me.nudQtyUM1.FormatString = "N2"
        Me.nudQtyUM1.IsCanEdit = False
        Me.nudQtyUM1.Location = New System.Drawing.Point(283, 124)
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
        Me.nudQtyUM1.TabIndex = 15
        '
        'btnRun
        '
        Me.btnRun.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRun.Appearance.Options.UseFont = True
        Me.btnRun.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnRun.ImageOptions.Image = My.Resources.Resources.play_16x16
        Me.btnRun.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnRun.IsCanEdit = False
        Me.btnRun.Location = New System.Drawing.Point(398, 33)
        Me.btnRun.MenuStrip = Nothing
        Me.btnRun.Name = "btnRun"
        Me.btnRun.Size = New System.Drawing.Size(30, 20)
        Me.btnRun.TabIndex = 9
        Me.btnRun.TabStop = False
        Me.btnRun.ToolTip = "Lấy dữ liệu từ Cân (F2)"
        '
        'nudKgGross
        '
        Me.nudKgGross.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudKgGross.EnterMoveNextControl = True
        Me.nudKgGross.FormatString = "N2"
        Me.nudKgGross.IsCanEdit = False
        Me.nudKgGross.Location = New System.Drawing.Point(253, 34)
        Me.nudKgGross.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudKgGross.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudKgGross.Name = "nudKgGross"
        Me.nudKgGross.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudKgGross.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 22.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudKgGross.Properties.Appearance.Options.UseFont = True
        Me.nudKgGross.Properties.Appearance.Options.UseTextOptions = True
        Me.nudKgGross.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.nudKgGross.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions8, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject29, SerializableAppearanceObject30, SerializableAppearanceObject31, SerializableAppearanceObject32, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.nudKgGross.Properties.DisplayFormat.FormatString = "N2"
        Me.nudKgGross.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudKgGross.Properties.EditFormat.FormatString = "N2"
        Me.nudKgGross.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudKgGross.Properties.ShowCloseButton = True
        Me.nudKgGross.Size = New System.Drawing.Size(139, 42)
        Me.nudKgGross.TabIndex = 7
        '
        'txtItemName1
        '
        Me.txtItemName1.EditValue = ""
        Me.txtItemName1.Enabled = False
        Me.txtItemName1.EnterMoveNextControl = True
        Me.txtItemName1.IsCanEdit = False
        Me.txtItemName1.Location = New System.Drawing.Point(92, 104)
        Me.txtItemName1.Name = "txtItemName1"
        Me.txtItemName1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemName1.Properties.Appearance.Options.UseFont = True
        Me.txtItemName1.Size = New System.Drawing.Size(159, 86)
        Me.txtItemName1.TabIndex = 6
        Me.txtItemName1.ToolTip = "Tên hàng"
        '
        'txtItemID
        '
        Me.txtItemID.EditValue = ""
        Me.txtItemID.Enabled = False
        Me.txtItemID.EnterMoveNextControl = True
        Me.txtItemID.IsASCII = False
        Me.txtItemID.IsCanEdit = False
        Me.txtItemID.Location = New System.Drawing.Point(92, 78)
        Me.txtItemID.Name = "txtItemID"
        Me.txtItemID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemID.Properties.Appearance.Options.UseFont = True
        Me.txtItemID.Size = New System.Drawing.Size(159, 20)
        Me.txtItemID.TabIndex = 4
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(12, 81)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(55, 14)
        Me.JS_Label3.TabIndex = 3
        Me.JS_Label3.Text = "Mặt hàng:"
        '
        'txtMachineID
        '
        Me.txtMachineID.EditValue = ""
        Me.txtMachineID.Enabled = False
        Me.txtMachineID.EnterMoveNextControl = True
        Me.txtMachineID.IsASCII = False
        Me.txtMachineID.IsCanEdit = False
        Me.txtMachineID.Location = New System.Drawing.Point(92, 33)
        Me.txtMachineID.Name = "txtMachineID"
        Me.txtMachineID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMachineID.Properties.Appearance.Options.UseFont = True
        Me.txtMachineID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMachineID.Properties.MaxLength = 15
        Me.txtMachineID.Size = New System.Drawing.Size(100, 20)
        Me.txtMachineID.TabIndex = 1
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText = "Tạm lưu và tiếp tục"
        Me.JS_ActionBar1.AddToolTip = "Thêm mới (Ctrl+T)"
        Me.JS_ActionBar1.AddVisible = False
        Me.JS_ActionBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_ActionBar1.Appearance.Options.UseFont = True
        Me.JS_ActionBar1.CloseEnable = True
        Me.JS_ActionBar1.CloseImage = CType(resources.GetObject("JS_ActionBar1.CloseImage"), System.Drawing.Image)
        Me.JS_ActionBar1.CloseText = "Đóng"
        Me.JS_ActionBar1.CloseVisible = True
        Me.JS_ActionBar1.DelEnable = True
        Me.JS_ActionBar1.DelImage = CType(resources.GetObject("JS_ActionBar1.DelImage"), System.Drawing.Image)
        Me.JS_ActionBar1.DelText = "Xóa"
        Me.JS_ActionBar1.DelToolTip = "Xóa dữ liệu đã cân"
        Me.JS_ActionBar1.DelVisible = True
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditToolTip = "Sửa (Ctrl+E)"
        Me.JS_ActionBar1.EditVisible = False
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 271)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = False
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintToolTip = "Xem trước khi in (Ctrl+I)"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = My.Resources.Resources.apply_16x16
        Me.JS_ActionBar1.SaveText = "Lưu và đóng"
        Me.JS_ActionBar1.SaveToolTip = "Lưu (Ctrl+L)"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(446, 38)
        Me.JS_ActionBar1.TabIndex = 6
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'slkEmp4ID
        '
        Me.slkEmp4ID.EnterMoveNextControl = True
        Me.slkEmp4ID.IsCanEdit = False
        Me.slkEmp4ID.IsMenuHide = False
        Me.slkEmp4ID.Location = New System.Drawing.Point(196, 239)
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
        Me.slkEmp4ID.TabIndex = 5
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
        Me.slkEmp3ID.Location = New System.Drawing.Point(72, 239)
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
        Me.slkEmp3ID.TabIndex = 4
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
        Me.slkEmp2ID.Location = New System.Drawing.Point(196, 216)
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
        Me.slkEmp2ID.TabIndex = 3
        Me.slkEmp2ID.ToolTip = "Nhân viên sản xuất"
        '
        'JS_GridView1
        '
        Me.JS_GridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.JS_GridView1.Name = "JS_GridView1"
        Me.JS_GridView1.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.JS_GridView1.OptionsView.ShowGroupPanel = False
        '
        'JS_Label12
        '
        Me.JS_Label12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label12.Appearance.Options.UseFont = True
        Me.JS_Label12.Location = New System.Drawing.Point(8, 219)
        Me.JS_Label12.Name = "JS_Label12"
        Me.JS_Label12.Size = New System.Drawing.Size(58, 14)
        Me.JS_Label12.TabIndex = 1
        Me.JS_Label12.Text = "Nhân viên:"
        '
        'slkEmp1ID
        '
        Me.slkEmp1ID.EnterMoveNextControl = True
        Me.slkEmp1ID.IsCanEdit = False
        Me.slkEmp1ID.IsMenuHide = False
        Me.slkEmp1ID.Location = New System.Drawing.Point(72, 216)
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
        Me.slkEmp1ID.TabIndex = 2
        Me.slkEmp1ID.ToolTip = "Nhân viên sản xuất"
        '
        'dgvEmpID
        '
        Me.dgvEmpID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvEmpID.Name = "dgvEmpID"
        Me.dgvEmpID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvEmpID.OptionsView.ShowGroupPanel = False
        '
        'SS_frmScaleWeave
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(452, 312)
        Me.Controls.Add(Me.slkEmp4ID)
        Me.Controls.Add(Me.slkEmp3ID)
        Me.Controls.Add(Me.slkEmp2ID)
        Me.Controls.Add(Me.JS_Label12)
        Me.Controls.Add(Me.slkEmp1ID)
        Me.Controls.Add(Me.grbOrder)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Name = "SS_frmScaleWeave"
        Me.Text = "Cân cuộn dệt dở dang"
        CType(Me.grbOrder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbOrder.ResumeLayout(False)
        Me.grbOrder.PerformLayout()
        CType(Me.nudRollCount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMachineName2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKgPack2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKgPack.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRowID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudQtyUM3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudQtyUM2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudQtyUM1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKgGross.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMachineID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkEmp4ID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GridView4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkEmp3ID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkEmp2ID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkEmp1ID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvEmpID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grbOrder As Libs.JS_GroupControl
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents txtMachineID As Libs.JS_TextBox
    Friend WithEvents txtItemID As Libs.JS_TextBox
    Friend WithEvents txtMachineName2 As Libs.JS_TextBox
    Friend WithEvents JS_Label3 As Libs.JS_Label
    Friend WithEvents txtItemName1 As Libs.JS_MemoText
    Friend WithEvents nudKgGross As Libs.JS_CalcEdit
    Friend WithEvents nudQtyUM3 As Libs.JS_CalcEdit
    Friend WithEvents nudQtyUM2 As Libs.JS_CalcEdit
    Friend WithEvents nudQtyUM1 As Libs.JS_CalcEdit
    Friend WithEvents lblUMID3 As Libs.JS_Label
    Friend WithEvents lblUMID2 As Libs.JS_Label
    Friend WithEvents lblUMID1 As Libs.JS_Label
    Friend WithEvents txtRowID As Libs.JS_TextBox
    Friend WithEvents btnCalc As Libs.JS_Button
    Friend WithEvents btnRun As Libs.JS_Button
    Friend WithEvents btnStop As Libs.JS_Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents JS_Label8 As Libs.JS_Label
    Friend WithEvents JS_Label6 As Libs.JS_Label
    Friend WithEvents JS_Label7 As Libs.JS_Label
    Friend WithEvents nudKgPack2 As Libs.JS_CalcEdit
    Friend WithEvents nudKgPack As Libs.JS_CalcEdit
    Friend WithEvents nudRollCount As Libs.JS_CalcEdit
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents slkEmp4ID As Libs.JS_Search
    Friend WithEvents JS_GridView4 As Libs.JS_GridView
    Friend WithEvents slkEmp3ID As Libs.JS_Search
    Friend WithEvents JS_GridView3 As Libs.JS_GridView
    Friend WithEvents slkEmp2ID As Libs.JS_Search
    Friend WithEvents JS_GridView1 As Libs.JS_GridView
    Friend WithEvents JS_Label12 As Libs.JS_Label
    Friend WithEvents slkEmp1ID As Libs.JS_Search
    Friend WithEvents dgvEmpID As Libs.JS_GridView
End Class
