<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AP_ucSetup
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AP_ucSetup))
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject10 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject11 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject12 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions4 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject13 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject14 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject15 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject16 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions5 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject17 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject18 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject19 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject20 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions6 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject21 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject22 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject23 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject24 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.JS_GroupControl4 = New Welvotro.Libs.JS_GroupControl()
        Me.nudSignatureH = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label6 = New Welvotro.Libs.JS_Label()
        Me.nudiInvVatE = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.chkIsInv7No = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsSignerPrt = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsFooterPrt = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsDatePrt = New Welvotro.Libs.JS_CheckBox()
        Me.JS_GroupControl3 = New Welvotro.Libs.JS_GroupControl()
        Me.nudiApp = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.txtDecGroup = New Welvotro.Libs.JS_TextBox()
        Me.txtDecDecimal = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl5 = New Welvotro.Libs.JS_Label()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.nudDecUnit = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.nudDecQty = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.nudDecOrgl = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.flpSetup = New DevExpress.Utils.FlyoutPanel()
        Me.chkIsQtyUM3 = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsMergeVat = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsPostBal = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsLocal = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsLotSeri = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsAbc = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsSize = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsColor = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsQtyUM2 = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsBackPrt = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsDepend = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsLogoPrt = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsDual = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsInvVat = New Welvotro.Libs.JS_CheckBox()
        Me.JS_GroupControl2 = New Welvotro.Libs.JS_GroupControl()
        Me.btnAD3 = New Welvotro.Libs.JS_Button()
        Me.btnAD2 = New Welvotro.Libs.JS_Button()
        Me.btnAD1 = New Welvotro.Libs.JS_Button()
        Me.cmbPeriodID6 = New Welvotro.Libs.JS_Combo()
        Me.cmbPeriodID5 = New Welvotro.Libs.JS_Combo()
        Me.cmbPeriodID4 = New Welvotro.Libs.JS_Combo()
        Me.cmbPeriodID3 = New Welvotro.Libs.JS_Combo()
        Me.cmbPeriodID2 = New Welvotro.Libs.JS_Combo()
        Me.cmbPeriodID1 = New Welvotro.Libs.JS_Combo()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.cmbPeriodID0 = New Welvotro.Libs.JS_Combo()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.chkIsQRCode = New Welvotro.Libs.JS_CheckBox()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.JS_GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl4.SuspendLayout()
        CType(Me.nudSignatureH.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiInvVatE.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsInv7No.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsSignerPrt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsFooterPrt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsDatePrt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl3.SuspendLayout()
        CType(Me.nudiApp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDecGroup.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDecDecimal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDecUnit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDecQty.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDecOrgl.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flpSetup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpSetup.SuspendLayout()
        CType(Me.chkIsQtyUM3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsMergeVat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsPostBal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsLocal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsLotSeri.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsAbc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsSize.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsColor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsQtyUM2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsBackPrt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsDepend.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsLogoPrt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsDual.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsInvVat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl2.SuspendLayout()
        CType(Me.cmbPeriodID6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPeriodID5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPeriodID4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPeriodID3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPeriodID2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPeriodID1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPeriodID0.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsQRCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_GroupControl1.Appearance.Options.UseFont = True
        Me.JS_GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.JS_GroupControl1.Controls.Add(Me.JS_GroupControl4)
        Me.JS_GroupControl1.Controls.Add(Me.JS_GroupControl3)
        Me.JS_GroupControl1.Controls.Add(Me.flpSetup)
        Me.JS_GroupControl1.Controls.Add(Me.JS_GroupControl2)
        ButtonImageOptions1.Image = CType(resources.GetObject("ButtonImageOptions1.Image"), System.Drawing.Image)
        Me.JS_GroupControl1.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("", True, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Thiết lập hệ thống nâng cao", -1, True, Nothing, True, False, True, Nothing, -1)})
        Me.JS_GroupControl1.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(1100, 600)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Text = "Thiết lập chung"
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'JS_GroupControl4
        '
        Me.JS_GroupControl4.Controls.Add(Me.chkIsQRCode)
        Me.JS_GroupControl4.Controls.Add(Me.nudSignatureH)
        Me.JS_GroupControl4.Controls.Add(Me.JS_Label6)
        Me.JS_GroupControl4.Controls.Add(Me.nudiInvVatE)
        Me.JS_GroupControl4.Controls.Add(Me.JS_Label5)
        Me.JS_GroupControl4.Controls.Add(Me.chkIsInv7No)
        Me.JS_GroupControl4.Controls.Add(Me.chkIsSignerPrt)
        Me.JS_GroupControl4.Controls.Add(Me.chkIsFooterPrt)
        Me.JS_GroupControl4.Controls.Add(Me.chkIsDatePrt)
        Me.JS_GroupControl4.IsCanEdit = False
        Me.JS_GroupControl4.Location = New System.Drawing.Point(451, 40)
        Me.JS_GroupControl4.Name = "JS_GroupControl4"
        Me.JS_GroupControl4.Size = New System.Drawing.Size(275, 248)
        Me.JS_GroupControl4.TabIndex = 2
        Me.JS_GroupControl4.Text = "Thông số khác"
        Me.JS_GroupControl4.Value = CType(0, Byte)
        '
        'nudSignatureH
        '
        Me.nudSignatureH.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudSignatureH.EnterMoveNextControl = True
        Me.nudSignatureH.FormatString = "N0"
        Me.nudSignatureH.IsCanEdit = True
        Me.nudSignatureH.Location = New System.Drawing.Point(175, 170)
        Me.nudSignatureH.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudSignatureH.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudSignatureH.Name = "nudSignatureH"
        Me.nudSignatureH.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudSignatureH.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSignatureH.Properties.Appearance.Options.UseFont = True
        Me.nudSignatureH.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.nudSignatureH.Properties.DisplayFormat.FormatString = "N0"
        Me.nudSignatureH.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudSignatureH.Properties.EditFormat.FormatString = "N0"
        Me.nudSignatureH.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudSignatureH.Properties.ShowCloseButton = True
        Me.nudSignatureH.Size = New System.Drawing.Size(40, 20)
        Me.nudSignatureH.TabIndex = 7
        Me.nudSignatureH.ToolTip = "Lấy theo mặc định của phần mềm là 0"
        '
        'JS_Label6
        '
        Me.JS_Label6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label6.Appearance.Options.UseFont = True
        Me.JS_Label6.Location = New System.Drawing.Point(20, 173)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(152, 14)
        Me.JS_Label6.TabIndex = 6
        Me.JS_Label6.Text = "Độ cao vùng chữ ký (pixel):"
        '
        'nudiInvVatE
        '
        Me.nudiInvVatE.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiInvVatE.EnterMoveNextControl = True
        Me.nudiInvVatE.FormatString = "N0"
        Me.nudiInvVatE.IsCanEdit = True
        Me.nudiInvVatE.Location = New System.Drawing.Point(175, 147)
        Me.nudiInvVatE.MaxValue = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudiInvVatE.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiInvVatE.Name = "nudiInvVatE"
        Me.nudiInvVatE.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiInvVatE.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiInvVatE.Properties.Appearance.Options.UseFont = True
        Me.nudiInvVatE.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.nudiInvVatE.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiInvVatE.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiInvVatE.Properties.EditFormat.FormatString = "N0"
        Me.nudiInvVatE.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiInvVatE.Properties.ShowCloseButton = True
        Me.nudiInvVatE.Size = New System.Drawing.Size(40, 20)
        Me.nudiInvVatE.TabIndex = 5
        Me.nudiInvVatE.ToolTip = "0- Không sử dụng" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1- Hóa đơn đt của Welvotro" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2- Hóa đơn đt của NCC khác"
        '
        'JS_Label5
        '
        Me.JS_Label5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label5.Appearance.Options.UseFont = True
        Me.JS_Label5.Location = New System.Drawing.Point(20, 150)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(141, 14)
        Me.JS_Label5.TabIndex = 4
        Me.JS_Label5.Text = "Sử dụng Hóa đơn điện tử"
        '
        'chkIsInv7No
        '
        Me.chkIsInv7No.EnterMoveNextControl = True
        Me.chkIsInv7No.IsCanEdit = True
        Me.chkIsInv7No.Location = New System.Drawing.Point(20, 30)
        Me.chkIsInv7No.Name = "chkIsInv7No"
        Me.chkIsInv7No.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsInv7No.Properties.Appearance.Options.UseFont = True
        Me.chkIsInv7No.Properties.AutoHeight = False
        Me.chkIsInv7No.Properties.AutoWidth = True
        Me.chkIsInv7No.Properties.Caption = "Tự đồng điền đủ 7 ký tự số hóa đơn"
        Me.chkIsInv7No.Size = New System.Drawing.Size(225, 20)
        Me.chkIsInv7No.TabIndex = 0
        Me.chkIsInv7No.Value = 0
        '
        'chkIsSignerPrt
        '
        Me.chkIsSignerPrt.EnterMoveNextControl = True
        Me.chkIsSignerPrt.IsCanEdit = True
        Me.chkIsSignerPrt.Location = New System.Drawing.Point(20, 53)
        Me.chkIsSignerPrt.Name = "chkIsSignerPrt"
        Me.chkIsSignerPrt.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsSignerPrt.Properties.Appearance.Options.UseFont = True
        Me.chkIsSignerPrt.Properties.AutoHeight = False
        Me.chkIsSignerPrt.Properties.AutoWidth = True
        Me.chkIsSignerPrt.Properties.Caption = "In họ tên người ký chứng từ"
        Me.chkIsSignerPrt.Size = New System.Drawing.Size(182, 20)
        Me.chkIsSignerPrt.TabIndex = 1
        Me.chkIsSignerPrt.Value = 0
        '
        'chkIsFooterPrt
        '
        Me.chkIsFooterPrt.EnterMoveNextControl = True
        Me.chkIsFooterPrt.IsCanEdit = True
        Me.chkIsFooterPrt.Location = New System.Drawing.Point(20, 122)
        Me.chkIsFooterPrt.Name = "chkIsFooterPrt"
        Me.chkIsFooterPrt.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsFooterPrt.Properties.Appearance.Options.UseFont = True
        Me.chkIsFooterPrt.Properties.AutoHeight = False
        Me.chkIsFooterPrt.Properties.AutoWidth = True
        Me.chkIsFooterPrt.Properties.Caption = "In chân trang chứng từ gốc"
        Me.chkIsFooterPrt.Size = New System.Drawing.Size(177, 20)
        Me.chkIsFooterPrt.TabIndex = 3
        Me.chkIsFooterPrt.Value = 0
        '
        'chkIsDatePrt
        '
        Me.chkIsDatePrt.EnterMoveNextControl = True
        Me.chkIsDatePrt.IsCanEdit = True
        Me.chkIsDatePrt.Location = New System.Drawing.Point(20, 76)
        Me.chkIsDatePrt.Name = "chkIsDatePrt"
        Me.chkIsDatePrt.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsDatePrt.Properties.Appearance.Options.UseFont = True
        Me.chkIsDatePrt.Properties.AutoHeight = False
        Me.chkIsDatePrt.Properties.AutoWidth = True
        Me.chkIsDatePrt.Properties.Caption = "Hiển thị ngày giờ in báo cáo"
        Me.chkIsDatePrt.Size = New System.Drawing.Size(175, 20)
        Me.chkIsDatePrt.TabIndex = 2
        Me.chkIsDatePrt.Value = 0
        '
        'JS_GroupControl3
        '
        Me.JS_GroupControl3.Controls.Add(Me.nudiApp)
        Me.JS_GroupControl3.Controls.Add(Me.LabelControl6)
        Me.JS_GroupControl3.Controls.Add(Me.txtDecGroup)
        Me.JS_GroupControl3.Controls.Add(Me.txtDecDecimal)
        Me.JS_GroupControl3.Controls.Add(Me.LabelControl5)
        Me.JS_GroupControl3.Controls.Add(Me.LabelControl4)
        Me.JS_GroupControl3.Controls.Add(Me.nudDecUnit)
        Me.JS_GroupControl3.Controls.Add(Me.LabelControl3)
        Me.JS_GroupControl3.Controls.Add(Me.nudDecQty)
        Me.JS_GroupControl3.Controls.Add(Me.LabelControl2)
        Me.JS_GroupControl3.Controls.Add(Me.nudDecOrgl)
        Me.JS_GroupControl3.Controls.Add(Me.LabelControl1)
        Me.JS_GroupControl3.IsCanEdit = False
        Me.JS_GroupControl3.Location = New System.Drawing.Point(20, 40)
        Me.JS_GroupControl3.Name = "JS_GroupControl3"
        Me.JS_GroupControl3.Size = New System.Drawing.Size(420, 112)
        Me.JS_GroupControl3.TabIndex = 0
        Me.JS_GroupControl3.Text = "Thông số chung"
        Me.JS_GroupControl3.Value = CType(0, Byte)
        '
        'nudiApp
        '
        Me.nudiApp.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiApp.EnterMoveNextControl = True
        Me.nudiApp.FormatString = "N0"
        Me.nudiApp.IsCanEdit = True
        Me.nudiApp.Location = New System.Drawing.Point(364, 76)
        Me.nudiApp.MaxValue = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudiApp.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiApp.Name = "nudiApp"
        Me.nudiApp.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiApp.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiApp.Properties.Appearance.Options.UseFont = True
        Me.nudiApp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.nudiApp.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiApp.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiApp.Properties.EditFormat.FormatString = "N0"
        Me.nudiApp.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiApp.Properties.ShowCloseButton = True
        Me.nudiApp.Size = New System.Drawing.Size(40, 20)
        Me.nudiApp.TabIndex = 11
        Me.nudiApp.ToolTip = "0-Không sử dụng" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1-Chờ duyệt" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2- Duyệt tự động" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3-Duyệt th" & _
    "ủ công"
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Location = New System.Drawing.Point(200, 79)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(157, 14)
        Me.LabelControl6.TabIndex = 10
        Me.LabelControl6.Text = "Mã xét duyệt in lên báo cáo:"
        '
        'txtDecGroup
        '
        Me.txtDecGroup.EditValue = ""
        Me.txtDecGroup.EnterMoveNextControl = True
        Me.txtDecGroup.IsASCII = False
        Me.txtDecGroup.IsCanEdit = True
        Me.txtDecGroup.Location = New System.Drawing.Point(364, 53)
        Me.txtDecGroup.Name = "txtDecGroup"
        Me.txtDecGroup.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDecGroup.Properties.Appearance.Options.UseFont = True
        Me.txtDecGroup.Size = New System.Drawing.Size(40, 20)
        Me.txtDecGroup.TabIndex = 9
        '
        'txtDecDecimal
        '
        Me.txtDecDecimal.EditValue = ""
        Me.txtDecDecimal.EnterMoveNextControl = True
        Me.txtDecDecimal.IsASCII = False
        Me.txtDecDecimal.IsCanEdit = True
        Me.txtDecDecimal.Location = New System.Drawing.Point(364, 30)
        Me.txtDecDecimal.Name = "txtDecDecimal"
        Me.txtDecDecimal.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDecDecimal.Properties.Appearance.Options.UseFont = True
        Me.txtDecDecimal.Size = New System.Drawing.Size(40, 20)
        Me.txtDecDecimal.TabIndex = 7
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Location = New System.Drawing.Point(200, 56)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(159, 14)
        Me.LabelControl5.TabIndex = 8
        Me.LabelControl5.Text = "Ký tự ngăn cách hàng nghìn:"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Location = New System.Drawing.Point(200, 33)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(154, 14)
        Me.LabelControl4.TabIndex = 6
        Me.LabelControl4.Text = "Ký tự ngăn cách thập phân:"
        '
        'nudDecUnit
        '
        Me.nudDecUnit.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudDecUnit.EnterMoveNextControl = True
        Me.nudDecUnit.FormatString = "N0"
        Me.nudDecUnit.IsCanEdit = True
        Me.nudDecUnit.Location = New System.Drawing.Point(151, 76)
        Me.nudDecUnit.MaxValue = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudDecUnit.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudDecUnit.Name = "nudDecUnit"
        Me.nudDecUnit.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudDecUnit.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudDecUnit.Properties.Appearance.Options.UseFont = True
        Me.nudDecUnit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.nudDecUnit.Properties.DisplayFormat.FormatString = "N0"
        Me.nudDecUnit.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudDecUnit.Properties.EditFormat.FormatString = "N0"
        Me.nudDecUnit.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudDecUnit.Properties.ShowCloseButton = True
        Me.nudDecUnit.Size = New System.Drawing.Size(40, 20)
        Me.nudDecUnit.TabIndex = 5
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Location = New System.Drawing.Point(20, 79)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(128, 14)
        Me.LabelControl3.TabIndex = 4
        Me.LabelControl3.Text = "Số lẻ Đơn giá mua/bán:"
        '
        'nudDecQty
        '
        Me.nudDecQty.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudDecQty.EnterMoveNextControl = True
        Me.nudDecQty.FormatString = "N0"
        Me.nudDecQty.IsCanEdit = True
        Me.nudDecQty.Location = New System.Drawing.Point(151, 30)
        Me.nudDecQty.MaxValue = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudDecQty.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudDecQty.Name = "nudDecQty"
        Me.nudDecQty.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudDecQty.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudDecQty.Properties.Appearance.Options.UseFont = True
        Me.nudDecQty.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions5, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject17, SerializableAppearanceObject18, SerializableAppearanceObject19, SerializableAppearanceObject20, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.nudDecQty.Properties.DisplayFormat.FormatString = "N0"
        Me.nudDecQty.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudDecQty.Properties.EditFormat.FormatString = "N0"
        Me.nudDecQty.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudDecQty.Properties.ShowCloseButton = True
        Me.nudDecQty.Size = New System.Drawing.Size(40, 20)
        Me.nudDecQty.TabIndex = 1
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Location = New System.Drawing.Point(20, 56)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(120, 14)
        Me.LabelControl2.TabIndex = 2
        Me.LabelControl2.Text = "Số lẻ Tiền nguyên tệ:"
        '
        'nudDecOrgl
        '
        Me.nudDecOrgl.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudDecOrgl.EnterMoveNextControl = True
        Me.nudDecOrgl.FormatString = "N0"
        Me.nudDecOrgl.IsCanEdit = True
        Me.nudDecOrgl.Location = New System.Drawing.Point(151, 53)
        Me.nudDecOrgl.MaxValue = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudDecOrgl.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudDecOrgl.Name = "nudDecOrgl"
        Me.nudDecOrgl.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudDecOrgl.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudDecOrgl.Properties.Appearance.Options.UseFont = True
        Me.nudDecOrgl.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions6, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject21, SerializableAppearanceObject22, SerializableAppearanceObject23, SerializableAppearanceObject24, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.nudDecOrgl.Properties.DisplayFormat.FormatString = "N0"
        Me.nudDecOrgl.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudDecOrgl.Properties.EditFormat.FormatString = "N0"
        Me.nudDecOrgl.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudDecOrgl.Properties.ShowCloseButton = True
        Me.nudDecOrgl.Size = New System.Drawing.Size(40, 20)
        Me.nudDecOrgl.TabIndex = 3
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(20, 33)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(84, 14)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Số lẻ Số lượng:"
        '
        'flpSetup
        '
        Me.flpSetup.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.flpSetup.Appearance.Options.UseFont = True
        Me.flpSetup.Controls.Add(Me.chkIsQtyUM3)
        Me.flpSetup.Controls.Add(Me.chkIsMergeVat)
        Me.flpSetup.Controls.Add(Me.chkIsPostBal)
        Me.flpSetup.Controls.Add(Me.chkIsLocal)
        Me.flpSetup.Controls.Add(Me.chkIsLotSeri)
        Me.flpSetup.Controls.Add(Me.chkIsAbc)
        Me.flpSetup.Controls.Add(Me.chkIsSize)
        Me.flpSetup.Controls.Add(Me.chkIsColor)
        Me.flpSetup.Controls.Add(Me.chkIsQtyUM2)
        Me.flpSetup.Controls.Add(Me.chkIsBackPrt)
        Me.flpSetup.Controls.Add(Me.chkIsDepend)
        Me.flpSetup.Controls.Add(Me.chkIsLogoPrt)
        Me.flpSetup.Controls.Add(Me.chkIsDual)
        Me.flpSetup.Controls.Add(Me.chkIsInvVat)
        Me.flpSetup.Location = New System.Drawing.Point(20, 294)
        Me.flpSetup.Name = "flpSetup"
        Me.flpSetup.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.Bottom
        Me.flpSetup.OwnerControl = Me.JS_GroupControl1
        Me.flpSetup.Size = New System.Drawing.Size(1054, 182)
        Me.flpSetup.TabIndex = 3
        '
        'chkIsQtyUM3
        '
        Me.chkIsQtyUM3.EnterMoveNextControl = True
        Me.chkIsQtyUM3.IsCanEdit = True
        Me.chkIsQtyUM3.Location = New System.Drawing.Point(259, 39)
        Me.chkIsQtyUM3.Name = "chkIsQtyUM3"
        Me.chkIsQtyUM3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsQtyUM3.Properties.Appearance.Options.UseFont = True
        Me.chkIsQtyUM3.Properties.AutoHeight = False
        Me.chkIsQtyUM3.Properties.AutoWidth = True
        Me.chkIsQtyUM3.Properties.Caption = "Sử dụng Đơn vị tính 3"
        Me.chkIsQtyUM3.Size = New System.Drawing.Size(144, 20)
        Me.chkIsQtyUM3.TabIndex = 8
        Me.chkIsQtyUM3.Value = 0
        '
        'chkIsMergeVat
        '
        Me.chkIsMergeVat.EnterMoveNextControl = True
        Me.chkIsMergeVat.IsCanEdit = True
        Me.chkIsMergeVat.Location = New System.Drawing.Point(546, 65)
        Me.chkIsMergeVat.Name = "chkIsMergeVat"
        Me.chkIsMergeVat.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsMergeVat.Properties.Appearance.Options.UseFont = True
        Me.chkIsMergeVat.Properties.AutoHeight = False
        Me.chkIsMergeVat.Properties.AutoWidth = True
        Me.chkIsMergeVat.Properties.Caption = "Không hạch toán thuế GTGT"
        Me.chkIsMergeVat.Size = New System.Drawing.Size(183, 20)
        Me.chkIsMergeVat.TabIndex = 14
        Me.chkIsMergeVat.Value = 0
        '
        'chkIsPostBal
        '
        Me.chkIsPostBal.EnterMoveNextControl = True
        Me.chkIsPostBal.IsCanEdit = True
        Me.chkIsPostBal.Location = New System.Drawing.Point(546, 117)
        Me.chkIsPostBal.Name = "chkIsPostBal"
        Me.chkIsPostBal.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsPostBal.Properties.Appearance.Options.UseFont = True
        Me.chkIsPostBal.Properties.AutoHeight = False
        Me.chkIsPostBal.Properties.AutoWidth = True
        Me.chkIsPostBal.Properties.Caption = "Cập nhật số dư trước khi in"
        Me.chkIsPostBal.Size = New System.Drawing.Size(173, 20)
        Me.chkIsPostBal.TabIndex = 17
        Me.chkIsPostBal.Value = 0
        '
        'chkIsLocal
        '
        Me.chkIsLocal.EnterMoveNextControl = True
        Me.chkIsLocal.IsCanEdit = True
        Me.chkIsLocal.Location = New System.Drawing.Point(546, 39)
        Me.chkIsLocal.Name = "chkIsLocal"
        Me.chkIsLocal.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsLocal.Properties.Appearance.Options.UseFont = True
        Me.chkIsLocal.Properties.AutoHeight = False
        Me.chkIsLocal.Properties.AutoWidth = True
        Me.chkIsLocal.Properties.Caption = "Có kho quản lý theo vị trí"
        Me.chkIsLocal.Size = New System.Drawing.Size(161, 20)
        Me.chkIsLocal.TabIndex = 13
        Me.chkIsLocal.Value = 0
        '
        'chkIsLotSeri
        '
        Me.chkIsLotSeri.EnterMoveNextControl = True
        Me.chkIsLotSeri.IsCanEdit = True
        Me.chkIsLotSeri.Location = New System.Drawing.Point(546, 13)
        Me.chkIsLotSeri.Name = "chkIsLotSeri"
        Me.chkIsLotSeri.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsLotSeri.Properties.Appearance.Options.UseFont = True
        Me.chkIsLotSeri.Properties.AutoHeight = False
        Me.chkIsLotSeri.Properties.AutoWidth = True
        Me.chkIsLotSeri.Properties.Caption = "Có hàng quản lý theo Lô/Seri"
        Me.chkIsLotSeri.Size = New System.Drawing.Size(183, 20)
        Me.chkIsLotSeri.TabIndex = 12
        Me.chkIsLotSeri.Value = 0
        '
        'chkIsAbc
        '
        Me.chkIsAbc.EnterMoveNextControl = True
        Me.chkIsAbc.IsCanEdit = True
        Me.chkIsAbc.Location = New System.Drawing.Point(259, 117)
        Me.chkIsAbc.Name = "chkIsAbc"
        Me.chkIsAbc.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsAbc.Properties.Appearance.Options.UseFont = True
        Me.chkIsAbc.Properties.AutoHeight = False
        Me.chkIsAbc.Properties.AutoWidth = True
        Me.chkIsAbc.Properties.Caption = "Có hàng quản lý theo mã Abc"
        Me.chkIsAbc.Size = New System.Drawing.Size(186, 20)
        Me.chkIsAbc.TabIndex = 11
        Me.chkIsAbc.Value = 0
        '
        'chkIsSize
        '
        Me.chkIsSize.EnterMoveNextControl = True
        Me.chkIsSize.IsCanEdit = True
        Me.chkIsSize.Location = New System.Drawing.Point(259, 91)
        Me.chkIsSize.Name = "chkIsSize"
        Me.chkIsSize.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsSize.Properties.Appearance.Options.UseFont = True
        Me.chkIsSize.Properties.AutoHeight = False
        Me.chkIsSize.Properties.AutoWidth = True
        Me.chkIsSize.Properties.Caption = "Có hàng quản lý theo mã Size"
        Me.chkIsSize.Size = New System.Drawing.Size(186, 20)
        Me.chkIsSize.TabIndex = 10
        Me.chkIsSize.Value = 0
        '
        'chkIsColor
        '
        Me.chkIsColor.EnterMoveNextControl = True
        Me.chkIsColor.IsCanEdit = True
        Me.chkIsColor.Location = New System.Drawing.Point(259, 65)
        Me.chkIsColor.Name = "chkIsColor"
        Me.chkIsColor.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsColor.Properties.Appearance.Options.UseFont = True
        Me.chkIsColor.Properties.AutoHeight = False
        Me.chkIsColor.Properties.AutoWidth = True
        Me.chkIsColor.Properties.Caption = "Có hàng quản lý theo mã màu"
        Me.chkIsColor.Size = New System.Drawing.Size(188, 20)
        Me.chkIsColor.TabIndex = 9
        Me.chkIsColor.Value = 0
        '
        'chkIsQtyUM2
        '
        Me.chkIsQtyUM2.EnterMoveNextControl = True
        Me.chkIsQtyUM2.IsCanEdit = True
        Me.chkIsQtyUM2.Location = New System.Drawing.Point(259, 13)
        Me.chkIsQtyUM2.Name = "chkIsQtyUM2"
        Me.chkIsQtyUM2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsQtyUM2.Properties.Appearance.Options.UseFont = True
        Me.chkIsQtyUM2.Properties.AutoHeight = False
        Me.chkIsQtyUM2.Properties.AutoWidth = True
        Me.chkIsQtyUM2.Properties.Caption = "Sử dụng Đơn vị tính 2"
        Me.chkIsQtyUM2.Size = New System.Drawing.Size(144, 20)
        Me.chkIsQtyUM2.TabIndex = 7
        Me.chkIsQtyUM2.Value = 0
        '
        'chkIsBackPrt
        '
        Me.chkIsBackPrt.EnterMoveNextControl = True
        Me.chkIsBackPrt.IsCanEdit = True
        Me.chkIsBackPrt.Location = New System.Drawing.Point(20, 65)
        Me.chkIsBackPrt.Name = "chkIsBackPrt"
        Me.chkIsBackPrt.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsBackPrt.Properties.Appearance.Options.UseFont = True
        Me.chkIsBackPrt.Properties.AutoHeight = False
        Me.chkIsBackPrt.Properties.AutoWidth = True
        Me.chkIsBackPrt.Properties.Caption = "Không in báo cáo font chữ màu"
        Me.chkIsBackPrt.Size = New System.Drawing.Size(197, 20)
        Me.chkIsBackPrt.TabIndex = 4
        Me.chkIsBackPrt.Value = 0
        '
        'chkIsDepend
        '
        Me.chkIsDepend.EnterMoveNextControl = True
        Me.chkIsDepend.IsCanEdit = True
        Me.chkIsDepend.Location = New System.Drawing.Point(20, 13)
        Me.chkIsDepend.Name = "chkIsDepend"
        Me.chkIsDepend.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsDepend.Properties.Appearance.Options.UseFont = True
        Me.chkIsDepend.Properties.AutoHeight = False
        Me.chkIsDepend.Properties.AutoWidth = True
        Me.chkIsDepend.Properties.Caption = "Đa đơn vị, hạch toán phụ thuộc"
        Me.chkIsDepend.Size = New System.Drawing.Size(198, 20)
        Me.chkIsDepend.TabIndex = 0
        Me.chkIsDepend.Value = 0
        '
        'chkIsLogoPrt
        '
        Me.chkIsLogoPrt.EnterMoveNextControl = True
        Me.chkIsLogoPrt.IsCanEdit = True
        Me.chkIsLogoPrt.Location = New System.Drawing.Point(20, 39)
        Me.chkIsLogoPrt.Name = "chkIsLogoPrt"
        Me.chkIsLogoPrt.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsLogoPrt.Properties.Appearance.Options.UseFont = True
        Me.chkIsLogoPrt.Properties.AutoHeight = False
        Me.chkIsLogoPrt.Properties.AutoWidth = True
        Me.chkIsLogoPrt.Properties.Caption = "In Logo lên báo cáo"
        Me.chkIsLogoPrt.Size = New System.Drawing.Size(132, 20)
        Me.chkIsLogoPrt.TabIndex = 3
        Me.chkIsLogoPrt.Value = 0
        '
        'chkIsDual
        '
        Me.chkIsDual.EnterMoveNextControl = True
        Me.chkIsDual.IsCanEdit = True
        Me.chkIsDual.Location = New System.Drawing.Point(20, 91)
        Me.chkIsDual.Name = "chkIsDual"
        Me.chkIsDual.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsDual.Properties.Appearance.Options.UseFont = True
        Me.chkIsDual.Properties.AutoHeight = False
        Me.chkIsDual.Properties.AutoWidth = True
        Me.chkIsDual.Properties.Caption = "Sử dụng song song 2 sổ"
        Me.chkIsDual.Size = New System.Drawing.Size(157, 20)
        Me.chkIsDual.TabIndex = 1
        Me.chkIsDual.Value = 0
        '
        'chkIsInvVat
        '
        Me.chkIsInvVat.EnterMoveNextControl = True
        Me.chkIsInvVat.IsCanEdit = True
        Me.chkIsInvVat.Location = New System.Drawing.Point(546, 91)
        Me.chkIsInvVat.Name = "chkIsInvVat"
        Me.chkIsInvVat.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsInvVat.Properties.Appearance.Options.UseFont = True
        Me.chkIsInvVat.Properties.AutoHeight = False
        Me.chkIsInvVat.Properties.AutoWidth = True
        Me.chkIsInvVat.Properties.Caption = "Bắt buộc nhập thông tin hóa đơn"
        Me.chkIsInvVat.Size = New System.Drawing.Size(207, 20)
        Me.chkIsInvVat.TabIndex = 16
        Me.chkIsInvVat.Value = 0
        '
        'JS_GroupControl2
        '
        Me.JS_GroupControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_GroupControl2.Appearance.Options.UseFont = True
        Me.JS_GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.JS_GroupControl2.Controls.Add(Me.btnAD3)
        Me.JS_GroupControl2.Controls.Add(Me.btnAD2)
        Me.JS_GroupControl2.Controls.Add(Me.btnAD1)
        Me.JS_GroupControl2.Controls.Add(Me.cmbPeriodID6)
        Me.JS_GroupControl2.Controls.Add(Me.cmbPeriodID5)
        Me.JS_GroupControl2.Controls.Add(Me.cmbPeriodID4)
        Me.JS_GroupControl2.Controls.Add(Me.cmbPeriodID3)
        Me.JS_GroupControl2.Controls.Add(Me.cmbPeriodID2)
        Me.JS_GroupControl2.Controls.Add(Me.cmbPeriodID1)
        Me.JS_GroupControl2.Controls.Add(Me.JS_Label4)
        Me.JS_GroupControl2.Controls.Add(Me.JS_Label3)
        Me.JS_GroupControl2.Controls.Add(Me.JS_Label2)
        Me.JS_GroupControl2.Controls.Add(Me.cmbPeriodID0)
        Me.JS_GroupControl2.Controls.Add(Me.JS_Label1)
        Me.JS_GroupControl2.IsCanEdit = False
        Me.JS_GroupControl2.Location = New System.Drawing.Point(20, 158)
        Me.JS_GroupControl2.Name = "JS_GroupControl2"
        Me.JS_GroupControl2.Size = New System.Drawing.Size(420, 130)
        Me.JS_GroupControl2.TabIndex = 1
        Me.JS_GroupControl2.Text = "Thời gian làm việc:"
        Me.JS_GroupControl2.Value = CType(0, Byte)
        '
        'btnAD3
        '
        Me.btnAD3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAD3.Appearance.Options.UseFont = True
        Me.btnAD3.Appearance.Options.UseImage = True
        Me.btnAD3.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnAD3.ImageOptions.Image = My.Resources.Resources.bopermission_16x16
        Me.btnAD3.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnAD3.IsCanEdit = False
        Me.btnAD3.Location = New System.Drawing.Point(349, 99)
        Me.btnAD3.MenuStrip = Nothing
        Me.btnAD3.Name = "btnAD3"
        Me.btnAD3.Size = New System.Drawing.Size(20, 20)
        Me.btnAD3.TabIndex = 13
        Me.btnAD3.ToolTip = "Mở khóa kỳ các nghiệp vụ khác: Báo giá, đơn hàng, đơn đặt hàng, LSX,... " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Các nghiệp vụ không ảnh hưởng" & _
    " số kế toán)"
        '
        'btnAD2
        '
        Me.btnAD2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAD2.Appearance.Options.UseFont = True
        Me.btnAD2.Appearance.Options.UseImage = True
        Me.btnAD2.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnAD2.ImageOptions.Image = My.Resources.Resources.bopermission_16x16
        Me.btnAD2.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnAD2.IsCanEdit = False
        Me.btnAD2.Location = New System.Drawing.Point(349, 76)
        Me.btnAD2.MenuStrip = Nothing
        Me.btnAD2.Name = "btnAD2"
        Me.btnAD2.Size = New System.Drawing.Size(20, 20)
        Me.btnAD2.TabIndex = 12
        Me.btnAD2.ToolTip = "Mở khóa kỳ các Nghiệp vụ nhân sự - chấm công - tiền lương."
        '
        'btnAD1
        '
        Me.btnAD1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAD1.Appearance.Options.UseFont = True
        Me.btnAD1.Appearance.Options.UseImage = True
        Me.btnAD1.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnAD1.ImageOptions.Image = My.Resources.Resources.bopermission_16x16
        Me.btnAD1.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnAD1.IsCanEdit = False
        Me.btnAD1.Location = New System.Drawing.Point(349, 53)
        Me.btnAD1.MenuStrip = Nothing
        Me.btnAD1.Name = "btnAD1"
        Me.btnAD1.Size = New System.Drawing.Size(20, 20)
        Me.btnAD1.TabIndex = 11
        Me.btnAD1.ToolTip = "Mở khóa kỳ các nghiệp vụ kế toán: Mua/Bán/Thu/Chi/Nhập/Xuất/..."
        '
        'cmbPeriodID6
        '
        Me.cmbPeriodID6.EditValue = ""
        Me.cmbPeriodID6.Enabled = False
        Me.cmbPeriodID6.EnterMoveNextControl = True
        Me.cmbPeriodID6.IsCanEdit = False
        Me.cmbPeriodID6.IsMenuHide = False
        Me.cmbPeriodID6.Location = New System.Drawing.Point(243, 99)
        Me.cmbPeriodID6.Name = "cmbPeriodID6"
        Me.cmbPeriodID6.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbPeriodID6.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodID6.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodID6.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPeriodID6.Properties.Appearance.Options.UseFont = True
        Me.cmbPeriodID6.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPeriodID6.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbPeriodID6.Properties.DropDownRows = 10
        Me.cmbPeriodID6.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbPeriodID6.Size = New System.Drawing.Size(100, 20)
        Me.cmbPeriodID6.TabIndex = 10
        Me.cmbPeriodID6.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'cmbPeriodID5
        '
        Me.cmbPeriodID5.EditValue = ""
        Me.cmbPeriodID5.Enabled = False
        Me.cmbPeriodID5.EnterMoveNextControl = True
        Me.cmbPeriodID5.IsCanEdit = False
        Me.cmbPeriodID5.IsMenuHide = False
        Me.cmbPeriodID5.Location = New System.Drawing.Point(134, 99)
        Me.cmbPeriodID5.Name = "cmbPeriodID5"
        Me.cmbPeriodID5.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbPeriodID5.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodID5.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodID5.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPeriodID5.Properties.Appearance.Options.UseFont = True
        Me.cmbPeriodID5.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPeriodID5.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbPeriodID5.Properties.DropDownRows = 10
        Me.cmbPeriodID5.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbPeriodID5.Size = New System.Drawing.Size(100, 20)
        Me.cmbPeriodID5.TabIndex = 9
        Me.cmbPeriodID5.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'cmbPeriodID4
        '
        Me.cmbPeriodID4.EditValue = ""
        Me.cmbPeriodID4.Enabled = False
        Me.cmbPeriodID4.EnterMoveNextControl = True
        Me.cmbPeriodID4.IsCanEdit = False
        Me.cmbPeriodID4.IsMenuHide = False
        Me.cmbPeriodID4.Location = New System.Drawing.Point(243, 76)
        Me.cmbPeriodID4.Name = "cmbPeriodID4"
        Me.cmbPeriodID4.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbPeriodID4.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodID4.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodID4.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPeriodID4.Properties.Appearance.Options.UseFont = True
        Me.cmbPeriodID4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPeriodID4.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbPeriodID4.Properties.DropDownRows = 10
        Me.cmbPeriodID4.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbPeriodID4.Size = New System.Drawing.Size(100, 20)
        Me.cmbPeriodID4.TabIndex = 7
        Me.cmbPeriodID4.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'cmbPeriodID3
        '
        Me.cmbPeriodID3.EditValue = ""
        Me.cmbPeriodID3.Enabled = False
        Me.cmbPeriodID3.EnterMoveNextControl = True
        Me.cmbPeriodID3.IsCanEdit = False
        Me.cmbPeriodID3.IsMenuHide = False
        Me.cmbPeriodID3.Location = New System.Drawing.Point(134, 76)
        Me.cmbPeriodID3.Name = "cmbPeriodID3"
        Me.cmbPeriodID3.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbPeriodID3.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodID3.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodID3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPeriodID3.Properties.Appearance.Options.UseFont = True
        Me.cmbPeriodID3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPeriodID3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbPeriodID3.Properties.DropDownRows = 10
        Me.cmbPeriodID3.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbPeriodID3.Size = New System.Drawing.Size(100, 20)
        Me.cmbPeriodID3.TabIndex = 6
        Me.cmbPeriodID3.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'cmbPeriodID2
        '
        Me.cmbPeriodID2.EditValue = ""
        Me.cmbPeriodID2.Enabled = False
        Me.cmbPeriodID2.EnterMoveNextControl = True
        Me.cmbPeriodID2.IsCanEdit = False
        Me.cmbPeriodID2.IsMenuHide = False
        Me.cmbPeriodID2.Location = New System.Drawing.Point(243, 53)
        Me.cmbPeriodID2.Name = "cmbPeriodID2"
        Me.cmbPeriodID2.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbPeriodID2.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodID2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodID2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPeriodID2.Properties.Appearance.Options.UseFont = True
        Me.cmbPeriodID2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPeriodID2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbPeriodID2.Properties.DropDownRows = 10
        Me.cmbPeriodID2.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbPeriodID2.Size = New System.Drawing.Size(100, 20)
        Me.cmbPeriodID2.TabIndex = 4
        Me.cmbPeriodID2.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'cmbPeriodID1
        '
        Me.cmbPeriodID1.EditValue = ""
        Me.cmbPeriodID1.Enabled = False
        Me.cmbPeriodID1.EnterMoveNextControl = True
        Me.cmbPeriodID1.IsCanEdit = False
        Me.cmbPeriodID1.IsMenuHide = False
        Me.cmbPeriodID1.Location = New System.Drawing.Point(134, 53)
        Me.cmbPeriodID1.Name = "cmbPeriodID1"
        Me.cmbPeriodID1.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbPeriodID1.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodID1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodID1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPeriodID1.Properties.Appearance.Options.UseFont = True
        Me.cmbPeriodID1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPeriodID1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbPeriodID1.Properties.DropDownRows = 10
        Me.cmbPeriodID1.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbPeriodID1.Size = New System.Drawing.Size(100, 20)
        Me.cmbPeriodID1.TabIndex = 3
        Me.cmbPeriodID1.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'JS_Label4
        '
        Me.JS_Label4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label4.Appearance.Options.UseFont = True
        Me.JS_Label4.Location = New System.Drawing.Point(18, 102)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(111, 14)
        Me.JS_Label4.TabIndex = 8
        Me.JS_Label4.Text = "Các nghiệp vụ Khác:"
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(20, 79)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(98, 14)
        Me.JS_Label3.TabIndex = 5
        Me.JS_Label3.Text = "Phân hệ Nhân sự:"
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(20, 56)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(106, 14)
        Me.JS_Label2.TabIndex = 2
        Me.JS_Label2.Text = "Nghiệp vụ Kế toán:"
        '
        'cmbPeriodID0
        '
        Me.cmbPeriodID0.EditValue = ""
        Me.cmbPeriodID0.EnterMoveNextControl = True
        Me.cmbPeriodID0.IsCanEdit = True
        Me.cmbPeriodID0.IsMenuHide = False
        Me.cmbPeriodID0.Location = New System.Drawing.Point(134, 30)
        Me.cmbPeriodID0.Name = "cmbPeriodID0"
        Me.cmbPeriodID0.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbPeriodID0.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodID0.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodID0.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPeriodID0.Properties.Appearance.Options.UseFont = True
        Me.cmbPeriodID0.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPeriodID0.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbPeriodID0.Properties.DropDownRows = 10
        Me.cmbPeriodID0.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbPeriodID0.Size = New System.Drawing.Size(100, 20)
        Me.cmbPeriodID0.TabIndex = 1
        Me.cmbPeriodID0.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(20, 33)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(101, 14)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text = "Kỳ khai báo số dư:"
        '
        'chkIsQRCode
        '
        Me.chkIsQRCode.EnterMoveNextControl = True
        Me.chkIsQRCode.IsCanEdit = True
        Me.chkIsQRCode.Location = New System.Drawing.Point(20, 99)
        Me.chkIsQRCode.Name = "chkIsQRCode"
        Me.chkIsQRCode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsQRCode.Properties.Appearance.Options.UseFont = True
        Me.chkIsQRCode.Properties.AutoHeight = False
        Me.chkIsQRCode.Properties.AutoWidth = True
        Me.chkIsQRCode.Properties.Caption = "In mã vạch số chứng từ gốc"
        Me.chkIsQRCode.Size = New System.Drawing.Size(179, 20)
        Me.chkIsQRCode.TabIndex = 8
        Me.chkIsQRCode.Value = 0
        '
        'AP_ucSetup
        '
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Name = "AP_ucSetup"
        Me.Size = New System.Drawing.Size(1100, 600)
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        CType(Me.JS_GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl4.ResumeLayout(False)
        Me.JS_GroupControl4.PerformLayout()
        CType(Me.nudSignatureH.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiInvVatE.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsInv7No.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsSignerPrt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsFooterPrt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsDatePrt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl3.ResumeLayout(False)
        Me.JS_GroupControl3.PerformLayout()
        CType(Me.nudiApp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDecGroup.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDecDecimal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDecUnit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDecQty.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDecOrgl.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flpSetup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpSetup.ResumeLayout(False)
        Me.flpSetup.PerformLayout()
        CType(Me.chkIsQtyUM3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsMergeVat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsPostBal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLocal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLotSeri.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsAbc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsSize.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsColor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsQtyUM2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsBackPrt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsDepend.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLogoPrt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsDual.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsInvVat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl2.ResumeLayout(False)
        Me.JS_GroupControl2.PerformLayout()
        CType(Me.cmbPeriodID6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPeriodID5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPeriodID4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPeriodID3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPeriodID2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPeriodID1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPeriodID0.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsQRCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_GroupControl1 As Libs.JS_GroupControl
    Friend WithEvents chkIsFooterPrt As Libs.JS_CheckBox
    Friend WithEvents chkIsBackPrt As Libs.JS_CheckBox
    Friend WithEvents chkIsLogoPrt As Libs.JS_CheckBox
    Friend WithEvents chkIsDatePrt As Libs.JS_CheckBox
    Friend WithEvents chkIsInvVat As Libs.JS_CheckBox
    Friend WithEvents chkIsDual As Libs.JS_CheckBox
    Friend WithEvents chkIsDepend As Libs.JS_CheckBox
    Friend WithEvents nudiApp As Libs.JS_CalcEdit
    Friend WithEvents LabelControl6 As Libs.JS_Label
    Friend WithEvents txtDecGroup As Libs.JS_TextBox
    Friend WithEvents txtDecDecimal As Libs.JS_TextBox
    Friend WithEvents LabelControl5 As Libs.JS_Label
    Friend WithEvents LabelControl4 As Libs.JS_Label
    Friend WithEvents nudDecUnit As Libs.JS_CalcEdit
    Friend WithEvents LabelControl3 As Libs.JS_Label
    Friend WithEvents nudDecQty As Libs.JS_CalcEdit
    Friend WithEvents LabelControl2 As Libs.JS_Label
    Friend WithEvents nudDecOrgl As Libs.JS_CalcEdit
    Friend WithEvents LabelControl1 As Libs.JS_Label
    Friend WithEvents flpSetup As DevExpress.Utils.FlyoutPanel
    Friend WithEvents chkIsQtyUM2 As Libs.JS_CheckBox
    Friend WithEvents chkIsAbc As Libs.JS_CheckBox
    Friend WithEvents chkIsSize As Libs.JS_CheckBox
    Friend WithEvents chkIsColor As Libs.JS_CheckBox
    Friend WithEvents chkIsPostBal As Libs.JS_CheckBox
    Friend WithEvents chkIsLocal As Libs.JS_CheckBox
    Friend WithEvents chkIsLotSeri As Libs.JS_CheckBox
    Friend WithEvents chkIsMergeVat As Libs.JS_CheckBox
    Friend WithEvents chkIsQtyUM3 As Libs.JS_CheckBox
    Friend WithEvents chkIsInv7No As Libs.JS_CheckBox
    Friend WithEvents chkIsSignerPrt As Libs.JS_CheckBox
    Friend WithEvents JS_GroupControl2 As Libs.JS_GroupControl
    Friend WithEvents cmbPeriodID6 As Libs.JS_Combo
    Friend WithEvents cmbPeriodID5 As Libs.JS_Combo
    Friend WithEvents cmbPeriodID4 As Libs.JS_Combo
    Friend WithEvents cmbPeriodID3 As Libs.JS_Combo
    Friend WithEvents cmbPeriodID2 As Libs.JS_Combo
    Friend WithEvents cmbPeriodID1 As Libs.JS_Combo
    Friend WithEvents JS_Label4 As Libs.JS_Label
    Friend WithEvents JS_Label3 As Libs.JS_Label
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents cmbPeriodID0 As Libs.JS_Combo
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents JS_GroupControl3 As Libs.JS_GroupControl
    Friend WithEvents btnAD1 As Libs.JS_Button
    Friend WithEvents btnAD3 As Libs.JS_Button
    Friend WithEvents btnAD2 As Libs.JS_Button
    Friend WithEvents JS_GroupControl4 As Libs.JS_GroupControl
    Friend WithEvents nudiInvVatE As Libs.JS_CalcEdit
    Friend WithEvents JS_Label5 As Libs.JS_Label
    Friend WithEvents nudSignatureH As Libs.JS_CalcEdit
    Friend WithEvents JS_Label6 As Libs.JS_Label
    Friend WithEvents chkIsQRCode As Libs.JS_CheckBox
End Class
