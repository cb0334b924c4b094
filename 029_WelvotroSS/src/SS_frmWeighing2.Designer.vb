<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SS_frmWeighing2
    Inherits Libs.JS_Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SS_frmWeighing2))
        Dim EditorButtonImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.nudPaper = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label9 = New Welvotro.Libs.JS_Label()
        Me.btnStop = New Welvotro.Libs.JS_Button()
        Me.btnRun = New Welvotro.Libs.JS_Button()
        Me.txtDevTruckID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.nudDevShipNo = New Welvotro.Libs.JS_CalcEdit()
        Me.nudWeight1 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label8 = New Welvotro.Libs.JS_Label()
        Me.cldDevDate1 = New Welvotro.Libs.JS_TimeEdit()
        Me.JS_Label7 = New Welvotro.Libs.JS_Label()
        Me.txtRemark = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label6 = New Welvotro.Libs.JS_Label()
        Me.txtDriver = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.txtTruckName1 = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.txtRegisterNo = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.nudSerial = New Welvotro.Libs.JS_CalcEdit()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.nudPaper.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDevTruckID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDevShipNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudWeight1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDevDate1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDriver.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTruckName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRegisterNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSerial.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText = "Thêm"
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
        Me.JS_ActionBar1.DelToolTip = "Xóa (Ctrl+B)"
        Me.JS_ActionBar1.DelVisible = False
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditToolTip = "Sửa (Ctrl+E)"
        Me.JS_ActionBar1.EditVisible = False
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 279)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = False
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintToolTip = "Xem trước khi in (Ctrl+I)"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText = "Lưu"
        Me.JS_ActionBar1.SaveToolTip = "Lưu (Ctrl+L)"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(613, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = False
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.nudPaper)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label9)
        Me.JS_PanelControl1.Controls.Add(Me.btnStop)
        Me.JS_PanelControl1.Controls.Add(Me.btnRun)
        Me.JS_PanelControl1.Controls.Add(Me.txtDevTruckID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label5)
        Me.JS_PanelControl1.Controls.Add(Me.nudDevShipNo)
        Me.JS_PanelControl1.Controls.Add(Me.nudWeight1)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label8)
        Me.JS_PanelControl1.Controls.Add(Me.cldDevDate1)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label7)
        Me.JS_PanelControl1.Controls.Add(Me.txtRemark)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label6)
        Me.JS_PanelControl1.Controls.Add(Me.txtDriver)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label4)
        Me.JS_PanelControl1.Controls.Add(Me.txtTruckName1)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Controls.Add(Me.txtRegisterNo)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.nudSerial)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(613, 270)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'nudPaper
        '
        Me.nudPaper.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPaper.EnterMoveNextControl = True
        Me.nudPaper.FormatString = "N0"
        Me.nudPaper.IsCanEdit = False
        Me.nudPaper.Location = New System.Drawing.Point(222, 226)
        Me.nudPaper.MaxValue = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudPaper.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudPaper.Name = "nudPaper"
        Me.nudPaper.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudPaper.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPaper.Properties.Appearance.Options.UseFont = True
        Me.nudPaper.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.nudPaper.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.nudPaper.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph)})
        Me.nudPaper.Properties.DisplayFormat.FormatString = "N0"
        Me.nudPaper.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPaper.Properties.EditFormat.FormatString = "N0"
        Me.nudPaper.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPaper.Properties.ShowCloseButton = True
        Me.nudPaper.Size = New System.Drawing.Size(63, 32)
        Me.nudPaper.TabIndex = 20
        '
        'JS_Label9
        '
        Me.JS_Label9.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label9.Appearance.Options.UseFont = True
        Me.JS_Label9.Location = New System.Drawing.Point(20, 230)
        Me.JS_Label9.Name = "JS_Label9"
        Me.JS_Label9.Size = New System.Drawing.Size(196, 25)
        Me.JS_Label9.TabIndex = 19
        Me.JS_Label9.Text = "Số bản/phiếu cần in:"
        '
        'btnStop
        '
        Me.btnStop.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStop.Appearance.Options.UseFont = True
        Me.btnStop.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnStop.ImageOptions.Image = Global.Welvotro.SS.My.Resources.Resources.pause_16x16
        Me.btnStop.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopLeft
        Me.btnStop.IsCanEdit = False
        Me.btnStop.Location = New System.Drawing.Point(560, 54)
        Me.btnStop.MenuStrip = Nothing
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(30, 20)
        Me.btnStop.TabIndex = 6
        Me.btnStop.TabStop = False
        Me.btnStop.ToolTip = "Tạm dừng (F3)"
        '
        'btnRun
        '
        Me.btnRun.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRun.Appearance.Options.UseFont = True
        Me.btnRun.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnRun.ImageOptions.Image = Global.Welvotro.SS.My.Resources.Resources.play_16x16
        Me.btnRun.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopLeft
        Me.btnRun.IsCanEdit = False
        Me.btnRun.Location = New System.Drawing.Point(560, 10)
        Me.btnRun.MenuStrip = Nothing
        Me.btnRun.Name = "btnRun"
        Me.btnRun.Size = New System.Drawing.Size(30, 20)
        Me.btnRun.TabIndex = 5
        Me.btnRun.TabStop = False
        Me.btnRun.ToolTip = "Lấy dữ liệu từ Cân (F2)"
        '
        'txtDevTruckID
        '
        Me.txtDevTruckID.EditValue = ""
        Me.txtDevTruckID.Enabled = False
        Me.txtDevTruckID.EnterMoveNextControl = True
        Me.txtDevTruckID.IsASCII = False
        Me.txtDevTruckID.IsCanEdit = False
        Me.txtDevTruckID.Location = New System.Drawing.Point(410, 82)
        Me.txtDevTruckID.Name = "txtDevTruckID"
        Me.txtDevTruckID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDevTruckID.Properties.Appearance.Options.UseFont = True
        Me.txtDevTruckID.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtDevTruckID.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtDevTruckID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.txtDevTruckID.Properties.MaxLength = 20
        Me.txtDevTruckID.Size = New System.Drawing.Size(180, 32)
        Me.txtDevTruckID.TabIndex = 10
        '
        'JS_Label5
        '
        Me.JS_Label5.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label5.Appearance.Options.UseFont = True
        Me.JS_Label5.Location = New System.Drawing.Point(211, 86)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(176, 25)
        Me.JS_Label5.TabIndex = 9
        Me.JS_Label5.Text = "Mã xe vận chuyển:"
        '
        'nudDevShipNo
        '
        Me.nudDevShipNo.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudDevShipNo.Enabled = False
        Me.nudDevShipNo.EnterMoveNextControl = True
        Me.nudDevShipNo.FormatString = "N0"
        Me.nudDevShipNo.IsCanEdit = False
        Me.nudDevShipNo.Location = New System.Drawing.Point(135, 82)
        Me.nudDevShipNo.MaxValue = New Decimal(New Integer() {254, 0, 0, 0})
        Me.nudDevShipNo.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudDevShipNo.Name = "nudDevShipNo"
        Me.nudDevShipNo.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudDevShipNo.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudDevShipNo.Properties.Appearance.Options.UseFont = True
        Me.nudDevShipNo.Properties.Appearance.Options.UseTextOptions = True
        Me.nudDevShipNo.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.nudDevShipNo.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.nudDevShipNo.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.nudDevShipNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, False, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.nudDevShipNo.Properties.DisplayFormat.FormatString = "N0"
        Me.nudDevShipNo.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudDevShipNo.Properties.EditFormat.FormatString = "N0"
        Me.nudDevShipNo.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudDevShipNo.Properties.ShowCloseButton = True
        Me.nudDevShipNo.Size = New System.Drawing.Size(70, 32)
        Me.nudDevShipNo.TabIndex = 8
        '
        'nudWeight1
        '
        Me.nudWeight1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudWeight1.Enabled = False
        Me.nudWeight1.EnterMoveNextControl = True
        Me.nudWeight1.FormatString = "N2"
        Me.nudWeight1.IsCanEdit = False
        Me.nudWeight1.Location = New System.Drawing.Point(135, 46)
        Me.nudWeight1.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudWeight1.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudWeight1.Name = "nudWeight1"
        Me.nudWeight1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudWeight1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudWeight1.Properties.Appearance.Options.UseFont = True
        Me.nudWeight1.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.nudWeight1.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.nudWeight1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph)})
        Me.nudWeight1.Properties.DisplayFormat.FormatString = "N2"
        Me.nudWeight1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudWeight1.Properties.EditFormat.FormatString = "N2"
        Me.nudWeight1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudWeight1.Properties.ShowCloseButton = True
        Me.nudWeight1.Size = New System.Drawing.Size(150, 32)
        Me.nudWeight1.TabIndex = 3
        '
        'JS_Label8
        '
        Me.JS_Label8.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label8.Appearance.Options.UseFont = True
        Me.JS_Label8.Location = New System.Drawing.Point(20, 50)
        Me.JS_Label8.Name = "JS_Label8"
        Me.JS_Label8.Size = New System.Drawing.Size(109, 25)
        Me.JS_Label8.TabIndex = 2
        Me.JS_Label8.Text = "Số cân vào:"
        '
        'cldDevDate1
        '
        Me.cldDevDate1.EditValue = New Date(2020, 10, 7, 9, 51, 43, 547)
        Me.cldDevDate1.Enabled = False
        Me.cldDevDate1.EnterMoveNextControl = True
        Me.cldDevDate1.IsCanEdit = False
        Me.cldDevDate1.Location = New System.Drawing.Point(135, 10)
        Me.cldDevDate1.Name = "cldDevDate1"
        Me.cldDevDate1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldDevDate1.Properties.Appearance.Options.UseFont = True
        Me.cldDevDate1.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.cldDevDate1.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cldDevDate1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph)})
        Me.cldDevDate1.Properties.DisplayFormat.FormatString = "hh:mm tt"
        Me.cldDevDate1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.cldDevDate1.Properties.EditFormat.FormatString = "hh:mm tt"
        Me.cldDevDate1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.cldDevDate1.Properties.Mask.EditMask = "t"
        Me.cldDevDate1.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDevDate1.Properties.TimeEditStyle = DevExpress.XtraEditors.Repository.TimeEditStyle.TouchUI
        Me.cldDevDate1.Size = New System.Drawing.Size(150, 32)
        Me.cldDevDate1.TabIndex = 1
        '
        'JS_Label7
        '
        Me.JS_Label7.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label7.Appearance.Options.UseFont = True
        Me.JS_Label7.Location = New System.Drawing.Point(20, 10)
        Me.JS_Label7.Name = "JS_Label7"
        Me.JS_Label7.Size = New System.Drawing.Size(105, 25)
        Me.JS_Label7.TabIndex = 0
        Me.JS_Label7.Text = "Giờ xe vào:"
        '
        'txtRemark
        '
        Me.txtRemark.EditValue = ""
        Me.txtRemark.Enabled = False
        Me.txtRemark.EnterMoveNextControl = True
        Me.txtRemark.IsASCII = False
        Me.txtRemark.IsCanEdit = False
        Me.txtRemark.Location = New System.Drawing.Point(135, 190)
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemark.Properties.Appearance.Options.UseFont = True
        Me.txtRemark.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtRemark.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtRemark.Properties.MaxLength = 200
        Me.txtRemark.Size = New System.Drawing.Size(455, 32)
        Me.txtRemark.TabIndex = 18
        '
        'JS_Label6
        '
        Me.JS_Label6.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label6.Appearance.Options.UseFont = True
        Me.JS_Label6.Location = New System.Drawing.Point(20, 194)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(92, 25)
        Me.JS_Label6.TabIndex = 17
        Me.JS_Label6.Text = "Nội dung:"
        '
        'txtDriver
        '
        Me.txtDriver.EditValue = ""
        Me.txtDriver.Enabled = False
        Me.txtDriver.EnterMoveNextControl = True
        Me.txtDriver.IsASCII = False
        Me.txtDriver.IsCanEdit = False
        Me.txtDriver.Location = New System.Drawing.Point(135, 154)
        Me.txtDriver.Name = "txtDriver"
        Me.txtDriver.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDriver.Properties.Appearance.Options.UseFont = True
        Me.txtDriver.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtDriver.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtDriver.Properties.MaxLength = 200
        Me.txtDriver.Size = New System.Drawing.Size(455, 32)
        Me.txtDriver.TabIndex = 16
        '
        'JS_Label4
        '
        Me.JS_Label4.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label4.Appearance.Options.UseFont = True
        Me.JS_Label4.Location = New System.Drawing.Point(20, 158)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(100, 25)
        Me.JS_Label4.TabIndex = 15
        Me.JS_Label4.Text = "Tên tài xế:"
        '
        'txtTruckName1
        '
        Me.txtTruckName1.EditValue = ""
        Me.txtTruckName1.Enabled = False
        Me.txtTruckName1.EnterMoveNextControl = True
        Me.txtTruckName1.IsASCII = False
        Me.txtTruckName1.IsCanEdit = False
        Me.txtTruckName1.Location = New System.Drawing.Point(135, 118)
        Me.txtTruckName1.Name = "txtTruckName1"
        Me.txtTruckName1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTruckName1.Properties.Appearance.Options.UseFont = True
        Me.txtTruckName1.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtTruckName1.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtTruckName1.Properties.MaxLength = 200
        Me.txtTruckName1.Size = New System.Drawing.Size(204, 32)
        Me.txtTruckName1.TabIndex = 12
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(20, 122)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(110, 25)
        Me.JS_Label3.TabIndex = 11
        Me.JS_Label3.Text = "Tên/loại xe:"
        '
        'txtRegisterNo
        '
        Me.txtRegisterNo.EditValue = ""
        Me.txtRegisterNo.Enabled = False
        Me.txtRegisterNo.EnterMoveNextControl = True
        Me.txtRegisterNo.IsASCII = False
        Me.txtRegisterNo.IsCanEdit = False
        Me.txtRegisterNo.Location = New System.Drawing.Point(410, 118)
        Me.txtRegisterNo.Name = "txtRegisterNo"
        Me.txtRegisterNo.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRegisterNo.Properties.Appearance.Options.UseFont = True
        Me.txtRegisterNo.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtRegisterNo.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtRegisterNo.Properties.CharacterCasing = CharacterCasing.Upper
        Me.txtRegisterNo.Properties.MaxLength = 20
        Me.txtRegisterNo.Size = New System.Drawing.Size(180, 32)
        Me.txtRegisterNo.TabIndex = 14
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(345, 122)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(59, 25)
        Me.JS_Label2.TabIndex = 13
        Me.JS_Label2.Text = "Số đk:"
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(20, 86)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(108, 25)
        Me.JS_Label1.TabIndex = 7
        Me.JS_Label1.Text = "Mã chuyến:"
        '
        'nudSerial
        '
        Me.nudSerial.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudSerial.EnterMoveNextControl = True
        Me.nudSerial.FormatString = "N0"
        Me.nudSerial.IsCanEdit = False
        Me.nudSerial.Location = New System.Drawing.Point(293, 10)
        Me.nudSerial.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudSerial.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudSerial.Name = "nudSerial"
        Me.nudSerial.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudSerial.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSerial.Properties.Appearance.ForeColor = System.Drawing.Color.OrangeRed
        Me.nudSerial.Properties.Appearance.Options.UseFont = True
        Me.nudSerial.Properties.Appearance.Options.UseForeColor = True
        Me.nudSerial.Properties.Appearance.Options.UseTextOptions = True
        Me.nudSerial.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.nudSerial.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.nudSerial.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.nudSerial.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, False, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.nudSerial.Properties.DisplayFormat.FormatString = "N0"
        Me.nudSerial.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudSerial.Properties.EditFormat.FormatString = "N0"
        Me.nudSerial.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudSerial.Properties.ReadOnly = True
        Me.nudSerial.Size = New System.Drawing.Size(261, 64)
        Me.nudSerial.TabIndex = 4
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'SS_frmWeighing2
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(619, 320)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Name = "SS_frmWeighing2"
        Me.Text = "Cân xe ra"
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.nudPaper.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDevTruckID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDevShipNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudWeight1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDevDate1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDriver.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTruckName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRegisterNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSerial.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents nudSerial As Libs.JS_CalcEdit
    Friend WithEvents txtDriver As Libs.JS_TextBox
    Friend WithEvents JS_Label4 As Libs.JS_Label
    Friend WithEvents txtTruckName1 As Libs.JS_TextBox
    Friend WithEvents JS_Label3 As Libs.JS_Label
    Friend WithEvents txtRegisterNo As Libs.JS_TextBox
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents txtRemark As Libs.JS_TextBox
    Friend WithEvents JS_Label6 As Libs.JS_Label
    Friend WithEvents cldDevDate1 As Libs.JS_TimeEdit
    Friend WithEvents JS_Label7 As Libs.JS_Label
    Friend WithEvents SerialPort1 As IO.Ports.SerialPort
    Friend WithEvents Timer1 As Timer
    Friend WithEvents nudWeight1 As Libs.JS_CalcEdit
    Friend WithEvents JS_Label8 As Libs.JS_Label
    Friend WithEvents nudDevShipNo As Libs.JS_CalcEdit
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents txtDevTruckID As Libs.JS_TextBox
    Friend WithEvents JS_Label5 As Libs.JS_Label
    Friend WithEvents btnStop As Libs.JS_Button
    Friend WithEvents btnRun As Libs.JS_Button
    Friend WithEvents nudPaper As Libs.JS_CalcEdit
    Friend WithEvents JS_Label9 As Libs.JS_Label
End Class
