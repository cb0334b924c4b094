<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AP_frmEndingFlow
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
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AP_frmEndingFlow))
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.lblStep = New Welvotro.Libs.JS_Label()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.grbGA = New Welvotro.Libs.JS_GroupControl()
        Me.btnERP91 = New Welvotro.Libs.JS_Button()
        Me.btnERP6 = New Welvotro.Libs.JS_Button()
        Me.FlyoutPanel1 = New DevExpress.Utils.FlyoutPanel()
        Me.btnBal = New Welvotro.Libs.JS_Button()
        Me.btnDelMZ = New Welvotro.Libs.JS_Button()
        Me.btnERP0 = New Welvotro.Libs.JS_Button()
        Me.btnERP11 = New Welvotro.Libs.JS_Button()
        Me.btnERP81 = New Welvotro.Libs.JS_Button()
        Me.btnERP31 = New Welvotro.Libs.JS_Button()
        Me.btnERP10 = New Welvotro.Libs.JS_Button()
        Me.btnERP9 = New Welvotro.Libs.JS_Button()
        Me.btnERP8 = New Welvotro.Libs.JS_Button()
        Me.btnERP7 = New Welvotro.Libs.JS_Button()
        Me.btnERP5 = New Welvotro.Libs.JS_Button()
        Me.btnERP4 = New Welvotro.Libs.JS_Button()
        Me.btnERP3 = New Welvotro.Libs.JS_Button()
        Me.btnERP2 = New Welvotro.Libs.JS_Button()
        Me.btnERP1 = New Welvotro.Libs.JS_Button()
        Me.grbHR = New Welvotro.Libs.JS_GroupControl()
        Me.btnHRM10 = New Welvotro.Libs.JS_Button()
        Me.btnHRM021 = New Welvotro.Libs.JS_Button()
        Me.btnHRM02 = New Welvotro.Libs.JS_Button()
        Me.btnHRM09 = New Welvotro.Libs.JS_Button()
        Me.btnHRM08 = New Welvotro.Libs.JS_Button()
        Me.btnHRM07 = New Welvotro.Libs.JS_Button()
        Me.btnHRM06 = New Welvotro.Libs.JS_Button()
        Me.btnHRM05 = New Welvotro.Libs.JS_Button()
        Me.btnHRM04 = New Welvotro.Libs.JS_Button()
        Me.btnHRM03 = New Welvotro.Libs.JS_Button()
        Me.btnHRM01 = New Welvotro.Libs.JS_Button()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.grbGA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbGA.SuspendLayout()
        CType(Me.FlyoutPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlyoutPanel1.SuspendLayout()
        CType(Me.grbHR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbHR.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelControl1
        '
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl1.Enabled = False
        Me.LabelControl1.LineColor = System.Drawing.Color.Red
        Me.LabelControl1.LineLocation = DevExpress.XtraEditors.LineLocation.Center
        Me.LabelControl1.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Vertical
        Me.LabelControl1.LineVisible = True
        Me.LabelControl1.Location = New System.Drawing.Point(270, 40)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(26, 536)
        Me.LabelControl1.TabIndex = 4
        '
        'LabelControl2
        '
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl2.Enabled = False
        Me.LabelControl2.LineColor = System.Drawing.Color.Red
        Me.LabelControl2.LineVisible = True
        Me.LabelControl2.Location = New System.Drawing.Point(335, 150)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(140, 23)
        Me.LabelControl2.TabIndex = 7
        '
        'LabelControl3
        '
        Me.LabelControl3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl3.LineColor = System.Drawing.Color.Red
        Me.LabelControl3.LineVisible = True
        Me.LabelControl3.Location = New System.Drawing.Point(325, 390)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(140, 23)
        Me.LabelControl3.TabIndex = 18
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Enabled = False
        Me.JS_Label1.Location = New System.Drawing.Point(382, 34)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(78, 14)
        Me.JS_Label1.TabIndex = 2
        Me.JS_Label1.Text = "Bước đã chạy:"
        '
        'lblStep
        '
        Me.lblStep.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStep.Appearance.Options.UseFont = True
        Me.lblStep.Location = New System.Drawing.Point(468, 35)
        Me.lblStep.Name = "lblStep"
        Me.lblStep.Size = New System.Drawing.Size(7, 14)
        Me.lblStep.TabIndex = 3
        Me.lblStep.Text = "0"
        '
        'LabelControl4
        '
        Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl4.Enabled = False
        Me.LabelControl4.LineColor = System.Drawing.Color.DodgerBlue
        Me.LabelControl4.LineVisible = True
        Me.LabelControl4.Location = New System.Drawing.Point(190, 247)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(358, 10)
        Me.LabelControl4.TabIndex = 10
        '
        'LabelControl5
        '
        Me.LabelControl5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl5.LineColor = System.Drawing.Color.DodgerBlue
        Me.LabelControl5.LineVisible = True
        Me.LabelControl5.Location = New System.Drawing.Point(190, 367)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(358, 10)
        Me.LabelControl5.TabIndex = 16
        '
        'LabelControl6
        '
        Me.LabelControl6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl6.LineColor = System.Drawing.Color.DodgerBlue
        Me.LabelControl6.LineLocation = DevExpress.XtraEditors.LineLocation.Center
        Me.LabelControl6.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Vertical
        Me.LabelControl6.LineVisible = True
        Me.LabelControl6.Location = New System.Drawing.Point(185, 254)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(10, 118)
        Me.LabelControl6.TabIndex = 11
        '
        'LabelControl7
        '
        Me.LabelControl7.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl7.LineColor = System.Drawing.Color.DodgerBlue
        Me.LabelControl7.LineLocation = DevExpress.XtraEditors.LineLocation.Center
        Me.LabelControl7.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Vertical
        Me.LabelControl7.LineVisible = True
        Me.LabelControl7.Location = New System.Drawing.Point(542, 254)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(10, 118)
        Me.LabelControl7.TabIndex = 13
        '
        'LabelControl8
        '
        Me.LabelControl8.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl8.Enabled = False
        Me.LabelControl8.LineColor = System.Drawing.Color.Red
        Me.LabelControl8.LineVisible = True
        Me.LabelControl8.Location = New System.Drawing.Point(124, 31)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(140, 23)
        Me.LabelControl8.TabIndex = 1
        '
        'grbGA
        '
        Me.grbGA.Controls.Add(Me.btnERP91)
        Me.grbGA.Controls.Add(Me.btnERP6)
        Me.grbGA.Controls.Add(Me.FlyoutPanel1)
        Me.grbGA.Controls.Add(Me.btnERP0)
        Me.grbGA.Controls.Add(Me.btnERP11)
        Me.grbGA.Controls.Add(Me.LabelControl7)
        Me.grbGA.Controls.Add(Me.LabelControl6)
        Me.grbGA.Controls.Add(Me.LabelControl5)
        Me.grbGA.Controls.Add(Me.LabelControl4)
        Me.grbGA.Controls.Add(Me.lblStep)
        Me.grbGA.Controls.Add(Me.JS_Label1)
        Me.grbGA.Controls.Add(Me.btnERP81)
        Me.grbGA.Controls.Add(Me.btnERP31)
        Me.grbGA.Controls.Add(Me.btnERP10)
        Me.grbGA.Controls.Add(Me.btnERP9)
        Me.grbGA.Controls.Add(Me.btnERP8)
        Me.grbGA.Controls.Add(Me.btnERP7)
        Me.grbGA.Controls.Add(Me.btnERP5)
        Me.grbGA.Controls.Add(Me.btnERP4)
        Me.grbGA.Controls.Add(Me.btnERP3)
        Me.grbGA.Controls.Add(Me.btnERP2)
        Me.grbGA.Controls.Add(Me.btnERP1)
        Me.grbGA.Controls.Add(Me.LabelControl1)
        Me.grbGA.Controls.Add(Me.LabelControl2)
        Me.grbGA.Controls.Add(Me.LabelControl3)
        Me.grbGA.Controls.Add(Me.LabelControl8)
        ButtonImageOptions1.Image = My.Resources.Resources.left_16x16
        Me.grbGA.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tiện ích", False, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tiện ích", -1, True, Nothing, True, False, True, "Tools", -1)})
        Me.grbGA.CustomHeaderButtonsLocation = CType(2, DevExpress.Utils.GroupElementLocation)
        Me.grbGA.IsCanEdit = False
        Me.grbGA.Location = New System.Drawing.Point(25, 8)
        Me.grbGA.Name = "grbGA"
        Me.grbGA.Size = New System.Drawing.Size(558, 623)
        Me.grbGA.TabIndex = 0
        Me.grbGA.Text = "Kế toán"
        Me.grbGA.Value = CType(0, Byte)
        '
        'btnERP91
        '
        Me.btnERP91.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnERP91.Appearance.Options.UseFont = True
        Me.btnERP91.Appearance.Options.UseTextOptions = True
        Me.btnERP91.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnERP91.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnERP91.Enabled = False
        Me.btnERP91.ImageOptions.Image = CType(resources.GetObject("btnERP91.ImageOptions.Image"), System.Drawing.Image)
        Me.btnERP91.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnERP91.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnERP91.IsCanEdit = False
        Me.btnERP91.Location = New System.Drawing.Point(382, 450)
        Me.btnERP91.MenuStrip = Nothing
        Me.btnERP91.Name = "btnERP91"
        Me.btnERP91.Size = New System.Drawing.Size(156, 23)
        Me.btnERP91.TabIndex = 20
        Me.btnERP91.Text = "9' Chi phí sx dở dang"
        Me.btnERP91.ToolTip = "MZ93-Kết chuyển chi phí sản xuất (Giá thành)"
        Me.btnERP91.Visible = False
        '
        'btnERP6
        '
        Me.btnERP6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnERP6.Appearance.Options.UseFont = True
        Me.btnERP6.Appearance.Options.UseTextOptions = True
        Me.btnERP6.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnERP6.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnERP6.Enabled = False
        Me.btnERP6.ImageOptions.Image = CType(resources.GetObject("btnERP6.ImageOptions.Image"), System.Drawing.Image)
        Me.btnERP6.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnERP6.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnERP6.IsCanEdit = False
        Me.btnERP6.Location = New System.Drawing.Point(382, 301)
        Me.btnERP6.MenuStrip = Nothing
        Me.btnERP6.Name = "btnERP6"
        Me.btnERP6.Size = New System.Drawing.Size(156, 23)
        Me.btnERP6.TabIndex = 14
        Me.btnERP6.Text = "6. Cấu trúc phân bổ CP"
        Me.btnERP6.ToolTip = "MZJ-Cấu trúc phân bổ chi phí (Giá thành)"
        '
        'FlyoutPanel1
        '
        Me.FlyoutPanel1.Controls.Add(Me.btnBal)
        Me.FlyoutPanel1.Controls.Add(Me.btnDelMZ)
        Me.FlyoutPanel1.Location = New System.Drawing.Point(6, 90)
        Me.FlyoutPanel1.Name = "FlyoutPanel1"
        Me.FlyoutPanel1.Options.AnchorType = CType(4, DevExpress.Utils.Win.PopupToolWindowAnchor)
        Me.FlyoutPanel1.OwnerControl = Me.grbGA
        Me.FlyoutPanel1.ParentForm = Me
        Me.FlyoutPanel1.Size = New System.Drawing.Size(178, 287)
        Me.FlyoutPanel1.TabIndex = 24
        '
        'btnBal
        '
        Me.btnBal.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBal.Appearance.Options.UseFont = True
        Me.btnBal.Appearance.Options.UseTextOptions = True
        Me.btnBal.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnBal.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnBal.ImageOptions.Image = My.Resources.Resources.accounting_16x16
        Me.btnBal.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnBal.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnBal.IsCanEdit = False
        Me.btnBal.Location = New System.Drawing.Point(11, 50)
        Me.btnBal.MenuStrip = Nothing
        Me.btnBal.Name = "btnBal"
        Me.btnBal.Size = New System.Drawing.Size(156, 23)
        Me.btnBal.TabIndex = 1
        Me.btnBal.Text = "Cập nhật lại số dư"
        '
        'btnDelMZ
        '
        Me.btnDelMZ.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelMZ.Appearance.Options.UseFont = True
        Me.btnDelMZ.Appearance.Options.UseTextOptions = True
        Me.btnDelMZ.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnDelMZ.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnDelMZ.ImageOptions.Image = My.Resources.Resources.Del
        Me.btnDelMZ.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnDelMZ.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnDelMZ.IsCanEdit = False
        Me.btnDelMZ.Location = New System.Drawing.Point(11, 21)
        Me.btnDelMZ.MenuStrip = Nothing
        Me.btnDelMZ.Name = "btnDelMZ"
        Me.btnDelMZ.Size = New System.Drawing.Size(156, 23)
        Me.btnDelMZ.TabIndex = 0
        Me.btnDelMZ.Text = "Xóa giá thành chạy lại"
        '
        'btnERP0
        '
        Me.btnERP0.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnERP0.Appearance.Options.UseFont = True
        Me.btnERP0.Appearance.Options.UseTextOptions = True
        Me.btnERP0.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnERP0.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnERP0.ImageOptions.Image = CType(resources.GetObject("btnERP0.ImageOptions.Image"), System.Drawing.Image)
        Me.btnERP0.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnERP0.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnERP0.IsCanEdit = False
        Me.btnERP0.Location = New System.Drawing.Point(17, 31)
        Me.btnERP0.MenuStrip = Nothing
        Me.btnERP0.Name = "btnERP0"
        Me.btnERP0.Size = New System.Drawing.Size(156, 23)
        Me.btnERP0.TabIndex = 0
        Me.btnERP0.Text = "0. Chọn kỳ thực hiện"
        '
        'btnERP11
        '
        Me.btnERP11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnERP11.Appearance.Options.UseFont = True
        Me.btnERP11.Appearance.Options.UseTextOptions = True
        Me.btnERP11.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnERP11.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnERP11.Enabled = False
        Me.btnERP11.ImageOptions.Image = CType(resources.GetObject("btnERP11.ImageOptions.Image"), System.Drawing.Image)
        Me.btnERP11.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnERP11.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnERP11.IsCanEdit = False
        Me.btnERP11.Location = New System.Drawing.Point(205, 570)
        Me.btnERP11.MenuStrip = Nothing
        Me.btnERP11.Name = "btnERP11"
        Me.btnERP11.Size = New System.Drawing.Size(156, 23)
        Me.btnERP11.TabIndex = 23
        Me.btnERP11.Text = "11. Khóa dữ liệu k.toán"
        Me.btnERP11.ToolTip = "Khóa dữ liệu kế toán"
        '
        'btnERP81
        '
        Me.btnERP81.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnERP81.Appearance.Options.UseFont = True
        Me.btnERP81.Appearance.Options.UseTextOptions = True
        Me.btnERP81.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnERP81.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnERP81.Enabled = False
        Me.btnERP81.ImageOptions.Image = CType(resources.GetObject("btnERP81.ImageOptions.Image"), System.Drawing.Image)
        Me.btnERP81.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnERP81.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnERP81.IsCanEdit = False
        Me.btnERP81.Location = New System.Drawing.Point(382, 390)
        Me.btnERP81.MenuStrip = Nothing
        Me.btnERP81.Name = "btnERP81"
        Me.btnERP81.Size = New System.Drawing.Size(156, 23)
        Me.btnERP81.TabIndex = 19
        Me.btnERP81.Text = "8'. Cân vét kho (Lô)"
        Me.btnERP81.ToolTip = "IMZ2 - Xử lý cân vét kho theo Lô (Hàng tồn kho)"
        '
        'btnERP31
        '
        Me.btnERP31.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnERP31.Appearance.Options.UseFont = True
        Me.btnERP31.Appearance.Options.UseTextOptions = True
        Me.btnERP31.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnERP31.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnERP31.Enabled = False
        Me.btnERP31.ImageOptions.Image = CType(resources.GetObject("btnERP31.ImageOptions.Image"), System.Drawing.Image)
        Me.btnERP31.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnERP31.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnERP31.IsCanEdit = False
        Me.btnERP31.Location = New System.Drawing.Point(382, 150)
        Me.btnERP31.MenuStrip = Nothing
        Me.btnERP31.Name = "btnERP31"
        Me.btnERP31.Size = New System.Drawing.Size(156, 23)
        Me.btnERP31.TabIndex = 8
        Me.btnERP31.Text = "3'. Chạy giá theo Lô"
        Me.btnERP31.ToolTip = "IMZ2 - Tính giá BQGQ theo Lô (Hàng tồn kho)"
        '
        'btnERP10
        '
        Me.btnERP10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnERP10.Appearance.Options.UseFont = True
        Me.btnERP10.Appearance.Options.UseTextOptions = True
        Me.btnERP10.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnERP10.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnERP10.Enabled = False
        Me.btnERP10.ImageOptions.Image = CType(resources.GetObject("btnERP10.ImageOptions.Image"), System.Drawing.Image)
        Me.btnERP10.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnERP10.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnERP10.IsCanEdit = False
        Me.btnERP10.Location = New System.Drawing.Point(205, 510)
        Me.btnERP10.MenuStrip = Nothing
        Me.btnERP10.Name = "btnERP10"
        Me.btnERP10.Size = New System.Drawing.Size(156, 23)
        Me.btnERP10.TabIndex = 22
        Me.btnERP10.Text = "10.  Khóa sổ cuối kỳ"
        Me.btnERP10.ToolTip = "GCE-Khóa sổ cuối kỳ (KTTH)"
        '
        'btnERP9
        '
        Me.btnERP9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnERP9.Appearance.Options.UseFont = True
        Me.btnERP9.Appearance.Options.UseTextOptions = True
        Me.btnERP9.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnERP9.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnERP9.Enabled = False
        Me.btnERP9.ImageOptions.Image = CType(resources.GetObject("btnERP9.ImageOptions.Image"), System.Drawing.Image)
        Me.btnERP9.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnERP9.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnERP9.IsCanEdit = False
        Me.btnERP9.Location = New System.Drawing.Point(205, 450)
        Me.btnERP9.MenuStrip = Nothing
        Me.btnERP9.Name = "btnERP9"
        Me.btnERP9.Size = New System.Drawing.Size(156, 23)
        Me.btnERP9.TabIndex = 21
        Me.btnERP9.Text = "9. Kết chuyển CPSX"
        Me.btnERP9.ToolTip = "MZ93-Kết chuyển chi phí sản xuất (Giá thành)"
        '
        'btnERP8
        '
        Me.btnERP8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnERP8.Appearance.Options.UseFont = True
        Me.btnERP8.Appearance.Options.UseTextOptions = True
        Me.btnERP8.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnERP8.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnERP8.Enabled = False
        Me.btnERP8.ImageOptions.Image = CType(resources.GetObject("btnERP8.ImageOptions.Image"), System.Drawing.Image)
        Me.btnERP8.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnERP8.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnERP8.IsCanEdit = False
        Me.btnERP8.Location = New System.Drawing.Point(205, 390)
        Me.btnERP8.MenuStrip = Nothing
        Me.btnERP8.Name = "btnERP8"
        Me.btnERP8.Size = New System.Drawing.Size(156, 23)
        Me.btnERP8.TabIndex = 17
        Me.btnERP8.Text = "8. Xử lý cân vét kho"
        Me.btnERP8.ToolTip = "IMZ1 - Tính giá BQGQ (Hàng tồn kho)"
        '
        'btnERP7
        '
        Me.btnERP7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnERP7.Appearance.Options.UseFont = True
        Me.btnERP7.Appearance.Options.UseTextOptions = True
        Me.btnERP7.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnERP7.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnERP7.Enabled = False
        Me.btnERP7.ImageOptions.Image = CType(resources.GetObject("btnERP7.ImageOptions.Image"), System.Drawing.Image)
        Me.btnERP7.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnERP7.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnERP7.IsCanEdit = False
        Me.btnERP7.Location = New System.Drawing.Point(205, 330)
        Me.btnERP7.MenuStrip = Nothing
        Me.btnERP7.Name = "btnERP7"
        Me.btnERP7.Size = New System.Drawing.Size(156, 23)
        Me.btnERP7.TabIndex = 15
        Me.btnERP7.Text = "7. Tính giá thực tế"
        Me.btnERP7.ToolTip = "MZ92-Tính giá thành thực tế (Giá thành)"
        '
        'btnERP5
        '
        Me.btnERP5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnERP5.Appearance.Options.UseFont = True
        Me.btnERP5.Appearance.Options.UseTextOptions = True
        Me.btnERP5.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnERP5.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnERP5.Enabled = False
        Me.btnERP5.ImageOptions.Image = CType(resources.GetObject("btnERP5.ImageOptions.Image"), System.Drawing.Image)
        Me.btnERP5.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnERP5.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnERP5.IsCanEdit = False
        Me.btnERP5.Location = New System.Drawing.Point(205, 270)
        Me.btnERP5.MenuStrip = Nothing
        Me.btnERP5.Name = "btnERP5"
        Me.btnERP5.Size = New System.Drawing.Size(156, 23)
        Me.btnERP5.TabIndex = 12
        Me.btnERP5.Text = "5. Tính giá định mức"
        Me.btnERP5.ToolTip = "MZ91-Tính giá thành định mức (Giá thành)"
        '
        'btnERP4
        '
        Me.btnERP4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnERP4.Appearance.Options.UseFont = True
        Me.btnERP4.Appearance.Options.UseTextOptions = True
        Me.btnERP4.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnERP4.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnERP4.Enabled = False
        Me.btnERP4.ImageOptions.Image = CType(resources.GetObject("btnERP4.ImageOptions.Image"), System.Drawing.Image)
        Me.btnERP4.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnERP4.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnERP4.IsCanEdit = False
        Me.btnERP4.Location = New System.Drawing.Point(205, 210)
        Me.btnERP4.MenuStrip = Nothing
        Me.btnERP4.Name = "btnERP4"
        Me.btnERP4.Size = New System.Drawing.Size(156, 23)
        Me.btnERP4.TabIndex = 9
        Me.btnERP4.Text = "4. Phân bổ 142/242"
        Me.btnERP4.ToolTip = "FC-Tính phân bổ chi phí (TSCĐ)"
        '
        'btnERP3
        '
        Me.btnERP3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnERP3.Appearance.Options.UseFont = True
        Me.btnERP3.Appearance.Options.UseTextOptions = True
        Me.btnERP3.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnERP3.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnERP3.Enabled = False
        Me.btnERP3.ImageOptions.Image = CType(resources.GetObject("btnERP3.ImageOptions.Image"), System.Drawing.Image)
        Me.btnERP3.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnERP3.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnERP3.IsCanEdit = False
        Me.btnERP3.Location = New System.Drawing.Point(205, 150)
        Me.btnERP3.MenuStrip = Nothing
        Me.btnERP3.Name = "btnERP3"
        Me.btnERP3.Size = New System.Drawing.Size(156, 23)
        Me.btnERP3.TabIndex = 6
        Me.btnERP3.Text = "3. Chạy áp giá tồn kho"
        Me.btnERP3.ToolTip = "IMZ1 - Tính giá BQGQ (Hàng tồn kho)"
        '
        'btnERP2
        '
        Me.btnERP2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnERP2.Appearance.Options.UseFont = True
        Me.btnERP2.Appearance.Options.UseTextOptions = True
        Me.btnERP2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnERP2.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnERP2.Enabled = False
        Me.btnERP2.ImageOptions.Image = CType(resources.GetObject("btnERP2.ImageOptions.Image"), System.Drawing.Image)
        Me.btnERP2.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnERP2.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnERP2.IsCanEdit = False
        Me.btnERP2.Location = New System.Drawing.Point(205, 90)
        Me.btnERP2.MenuStrip = Nothing
        Me.btnERP2.Name = "btnERP2"
        Me.btnERP2.Size = New System.Drawing.Size(156, 23)
        Me.btnERP2.TabIndex = 5
        Me.btnERP2.Text = "2. Tính khấu hao TSCĐ"
        Me.btnERP2.ToolTip = "FP-Trích khấu hao (TSCĐ)"
        '
        'btnERP1
        '
        Me.btnERP1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnERP1.Appearance.Options.UseFont = True
        Me.btnERP1.Appearance.Options.UseTextOptions = True
        Me.btnERP1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnERP1.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnERP1.Enabled = False
        Me.btnERP1.ImageOptions.Image = CType(resources.GetObject("btnERP1.ImageOptions.Image"), System.Drawing.Image)
        Me.btnERP1.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnERP1.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnERP1.IsCanEdit = False
        Me.btnERP1.Location = New System.Drawing.Point(205, 30)
        Me.btnERP1.MenuStrip = Nothing
        Me.btnERP1.Name = "btnERP1"
        Me.btnERP1.Size = New System.Drawing.Size(156, 23)
        Me.btnERP1.TabIndex = 1
        Me.btnERP1.Text = "1. Kiểm tra hạch toán"
        Me.btnERP1.ToolTip = "GCK-Kiểm tra hạch toán (KTTH)"
        '
        'grbHR
        '
        Me.grbHR.Controls.Add(Me.btnHRM10)
        Me.grbHR.Controls.Add(Me.btnHRM021)
        Me.grbHR.Controls.Add(Me.btnHRM02)
        Me.grbHR.Controls.Add(Me.btnHRM09)
        Me.grbHR.Controls.Add(Me.btnHRM08)
        Me.grbHR.Controls.Add(Me.btnHRM07)
        Me.grbHR.Controls.Add(Me.btnHRM06)
        Me.grbHR.Controls.Add(Me.btnHRM05)
        Me.grbHR.Controls.Add(Me.btnHRM04)
        Me.grbHR.Controls.Add(Me.btnHRM03)
        Me.grbHR.Controls.Add(Me.btnHRM01)
        Me.grbHR.Controls.Add(Me.LabelControl9)
        Me.grbHR.Controls.Add(Me.LabelControl10)
        Me.grbHR.IsCanEdit = False
        Me.grbHR.Location = New System.Drawing.Point(589, 8)
        Me.grbHR.Name = "grbHR"
        Me.grbHR.Size = New System.Drawing.Size(471, 623)
        Me.grbHR.TabIndex = 1
        Me.grbHR.Text = "Tính lương"
        Me.grbHR.Value = CType(0, Byte)
        '
        'btnHRM10
        '
        Me.btnHRM10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHRM10.Appearance.Options.UseFont = True
        Me.btnHRM10.Appearance.Options.UseTextOptions = True
        Me.btnHRM10.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnHRM10.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnHRM10.Enabled = False
        Me.btnHRM10.ImageOptions.Image = CType(resources.GetObject("btnHRM10.ImageOptions.Image"), System.Drawing.Image)
        Me.btnHRM10.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnHRM10.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnHRM10.IsCanEdit = False
        Me.btnHRM10.Location = New System.Drawing.Point(64, 570)
        Me.btnHRM10.MenuStrip = Nothing
        Me.btnHRM10.Name = "btnHRM10"
        Me.btnHRM10.Size = New System.Drawing.Size(156, 23)
        Me.btnHRM10.TabIndex = 12
        Me.btnHRM10.Text = "10. Khóa dữ liệu lương"
        '
        'btnHRM021
        '
        Me.btnHRM021.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHRM021.Appearance.Options.UseFont = True
        Me.btnHRM021.Appearance.Options.UseTextOptions = True
        Me.btnHRM021.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnHRM021.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnHRM021.Enabled = False
        Me.btnHRM021.ImageOptions.Image = CType(resources.GetObject("btnHRM021.ImageOptions.Image"), System.Drawing.Image)
        Me.btnHRM021.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnHRM021.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnHRM021.IsCanEdit = False
        Me.btnHRM021.Location = New System.Drawing.Point(258, 90)
        Me.btnHRM021.MenuStrip = Nothing
        Me.btnHRM021.Name = "btnHRM021"
        Me.btnHRM021.Size = New System.Drawing.Size(164, 23)
        Me.btnHRM021.TabIndex = 4
        Me.btnHRM021.Text = "Hiệu chỉnh chấm công"
        '
        'btnHRM02
        '
        Me.btnHRM02.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHRM02.Appearance.Options.UseFont = True
        Me.btnHRM02.Appearance.Options.UseTextOptions = True
        Me.btnHRM02.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnHRM02.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnHRM02.Enabled = False
        Me.btnHRM02.ImageOptions.Image = CType(resources.GetObject("btnHRM02.ImageOptions.Image"), System.Drawing.Image)
        Me.btnHRM02.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnHRM02.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnHRM02.IsCanEdit = False
        Me.btnHRM02.Location = New System.Drawing.Point(64, 90)
        Me.btnHRM02.MenuStrip = Nothing
        Me.btnHRM02.Name = "btnHRM02"
        Me.btnHRM02.Size = New System.Drawing.Size(164, 23)
        Me.btnHRM02.TabIndex = 2
        Me.btnHRM02.Text = "2. Xử lý chấm công máy"
        '
        'btnHRM09
        '
        Me.btnHRM09.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHRM09.Appearance.Options.UseFont = True
        Me.btnHRM09.Appearance.Options.UseTextOptions = True
        Me.btnHRM09.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnHRM09.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnHRM09.Enabled = False
        Me.btnHRM09.ImageOptions.Image = CType(resources.GetObject("btnHRM09.ImageOptions.Image"), System.Drawing.Image)
        Me.btnHRM09.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnHRM09.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnHRM09.IsCanEdit = False
        Me.btnHRM09.Location = New System.Drawing.Point(64, 510)
        Me.btnHRM09.MenuStrip = Nothing
        Me.btnHRM09.Name = "btnHRM09"
        Me.btnHRM09.Size = New System.Drawing.Size(156, 23)
        Me.btnHRM09.TabIndex = 11
        Me.btnHRM09.Text = "9. Tính thuế TNCN"
        '
        'btnHRM08
        '
        Me.btnHRM08.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHRM08.Appearance.Options.UseFont = True
        Me.btnHRM08.Appearance.Options.UseTextOptions = True
        Me.btnHRM08.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnHRM08.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnHRM08.Enabled = False
        Me.btnHRM08.ImageOptions.Image = CType(resources.GetObject("btnHRM08.ImageOptions.Image"), System.Drawing.Image)
        Me.btnHRM08.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnHRM08.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnHRM08.IsCanEdit = False
        Me.btnHRM08.Location = New System.Drawing.Point(64, 450)
        Me.btnHRM08.MenuStrip = Nothing
        Me.btnHRM08.Name = "btnHRM08"
        Me.btnHRM08.Size = New System.Drawing.Size(156, 23)
        Me.btnHRM08.TabIndex = 10
        Me.btnHRM08.Text = "8. Tính giảm trừ BH-CĐ"
        '
        'btnHRM07
        '
        Me.btnHRM07.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHRM07.Appearance.Options.UseFont = True
        Me.btnHRM07.Appearance.Options.UseTextOptions = True
        Me.btnHRM07.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnHRM07.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnHRM07.Enabled = False
        Me.btnHRM07.ImageOptions.Image = CType(resources.GetObject("btnHRM07.ImageOptions.Image"), System.Drawing.Image)
        Me.btnHRM07.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnHRM07.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnHRM07.IsCanEdit = False
        Me.btnHRM07.Location = New System.Drawing.Point(64, 390)
        Me.btnHRM07.MenuStrip = Nothing
        Me.btnHRM07.Name = "btnHRM07"
        Me.btnHRM07.Size = New System.Drawing.Size(164, 23)
        Me.btnHRM07.TabIndex = 9
        Me.btnHRM07.Text = "7. Tính phụ cấp - biệt lệ"
        '
        'btnHRM06
        '
        Me.btnHRM06.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHRM06.Appearance.Options.UseFont = True
        Me.btnHRM06.Appearance.Options.UseTextOptions = True
        Me.btnHRM06.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnHRM06.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnHRM06.Enabled = False
        Me.btnHRM06.ImageOptions.Image = CType(resources.GetObject("btnHRM06.ImageOptions.Image"), System.Drawing.Image)
        Me.btnHRM06.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnHRM06.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnHRM06.IsCanEdit = False
        Me.btnHRM06.Location = New System.Drawing.Point(64, 330)
        Me.btnHRM06.MenuStrip = Nothing
        Me.btnHRM06.Name = "btnHRM06"
        Me.btnHRM06.Size = New System.Drawing.Size(164, 23)
        Me.btnHRM06.TabIndex = 8
        Me.btnHRM06.Text = "6. Tính lương"
        '
        'btnHRM05
        '
        Me.btnHRM05.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHRM05.Appearance.Options.UseFont = True
        Me.btnHRM05.Appearance.Options.UseTextOptions = True
        Me.btnHRM05.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnHRM05.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnHRM05.Enabled = False
        Me.btnHRM05.ImageOptions.Image = CType(resources.GetObject("btnHRM05.ImageOptions.Image"), System.Drawing.Image)
        Me.btnHRM05.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnHRM05.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnHRM05.IsCanEdit = False
        Me.btnHRM05.Location = New System.Drawing.Point(64, 270)
        Me.btnHRM05.MenuStrip = Nothing
        Me.btnHRM05.Name = "btnHRM05"
        Me.btnHRM05.Size = New System.Drawing.Size(164, 23)
        Me.btnHRM05.TabIndex = 7
        Me.btnHRM05.Text = "5. Kiểm tra công SP"
        '
        'btnHRM04
        '
        Me.btnHRM04.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHRM04.Appearance.Options.UseFont = True
        Me.btnHRM04.Appearance.Options.UseTextOptions = True
        Me.btnHRM04.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnHRM04.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnHRM04.Enabled = False
        Me.btnHRM04.ImageOptions.Image = CType(resources.GetObject("btnHRM04.ImageOptions.Image"), System.Drawing.Image)
        Me.btnHRM04.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnHRM04.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnHRM04.IsCanEdit = False
        Me.btnHRM04.Location = New System.Drawing.Point(64, 210)
        Me.btnHRM04.MenuStrip = Nothing
        Me.btnHRM04.Name = "btnHRM04"
        Me.btnHRM04.Size = New System.Drawing.Size(164, 23)
        Me.btnHRM04.TabIndex = 6
        Me.btnHRM04.Text = "4. Kiểm tra công TG"
        '
        'btnHRM03
        '
        Me.btnHRM03.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHRM03.Appearance.Options.UseFont = True
        Me.btnHRM03.Appearance.Options.UseTextOptions = True
        Me.btnHRM03.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnHRM03.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnHRM03.Enabled = False
        Me.btnHRM03.ImageOptions.Image = CType(resources.GetObject("btnHRM03.ImageOptions.Image"), System.Drawing.Image)
        Me.btnHRM03.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnHRM03.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnHRM03.IsCanEdit = False
        Me.btnHRM03.Location = New System.Drawing.Point(64, 150)
        Me.btnHRM03.MenuStrip = Nothing
        Me.btnHRM03.Name = "btnHRM03"
        Me.btnHRM03.Size = New System.Drawing.Size(164, 23)
        Me.btnHRM03.TabIndex = 5
        Me.btnHRM03.Text = "3. Cập nhật công"
        '
        'btnHRM01
        '
        Me.btnHRM01.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHRM01.Appearance.Options.UseFont = True
        Me.btnHRM01.Appearance.Options.UseTextOptions = True
        Me.btnHRM01.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnHRM01.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnHRM01.ImageOptions.Image = CType(resources.GetObject("btnHRM01.ImageOptions.Image"), System.Drawing.Image)
        Me.btnHRM01.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnHRM01.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnHRM01.IsCanEdit = False
        Me.btnHRM01.Location = New System.Drawing.Point(64, 30)
        Me.btnHRM01.MenuStrip = Nothing
        Me.btnHRM01.Name = "btnHRM01"
        Me.btnHRM01.Size = New System.Drawing.Size(164, 23)
        Me.btnHRM01.TabIndex = 0
        Me.btnHRM01.Text = "1. Chọn kỳ thực hiện"
        '
        'LabelControl9
        '
        Me.LabelControl9.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl9.LineColor = System.Drawing.Color.Red
        Me.LabelControl9.LineLocation = DevExpress.XtraEditors.LineLocation.Center
        Me.LabelControl9.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Vertical
        Me.LabelControl9.LineVisible = True
        Me.LabelControl9.Location = New System.Drawing.Point(133, 48)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(26, 525)
        Me.LabelControl9.TabIndex = 1
        '
        'LabelControl10
        '
        Me.LabelControl10.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl10.LineColor = System.Drawing.Color.Red
        Me.LabelControl10.LineVisible = True
        Me.LabelControl10.Location = New System.Drawing.Point(177, 90)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(140, 23)
        Me.LabelControl10.TabIndex = 3
        '
        'AP_frmEndingFlow
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1084, 661)
        Me.Controls.Add(Me.grbHR)
        Me.Controls.Add(Me.grbGA)
        Me.Name = "AP_frmEndingFlow"
        Me.Text = "Xử lý cuối tháng"
        CType(Me.grbGA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbGA.ResumeLayout(False)
        Me.grbGA.PerformLayout()
        CType(Me.FlyoutPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlyoutPanel1.ResumeLayout(False)
        CType(Me.grbHR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbHR.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnERP1 As Libs.JS_Button
    Friend WithEvents btnERP2 As Libs.JS_Button
    Friend WithEvents btnERP3 As Libs.JS_Button
    Friend WithEvents btnERP4 As Libs.JS_Button
    Friend WithEvents btnERP5 As Libs.JS_Button
    Friend WithEvents btnERP7 As Libs.JS_Button
    Friend WithEvents btnERP8 As Libs.JS_Button
    Friend WithEvents btnERP9 As Libs.JS_Button
    Friend WithEvents btnERP10 As Libs.JS_Button
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnERP31 As Libs.JS_Button
    Friend WithEvents btnERP81 As Libs.JS_Button
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents lblStep As Libs.JS_Label
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnERP11 As Libs.JS_Button
    Friend WithEvents btnERP0 As Libs.JS_Button
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grbGA As Libs.JS_GroupControl
    Friend WithEvents grbHR As Libs.JS_GroupControl
    Friend WithEvents btnHRM09 As Libs.JS_Button
    Friend WithEvents btnHRM08 As Libs.JS_Button
    Friend WithEvents btnHRM07 As Libs.JS_Button
    Friend WithEvents btnHRM06 As Libs.JS_Button
    Friend WithEvents btnHRM05 As Libs.JS_Button
    Friend WithEvents btnHRM04 As Libs.JS_Button
    Friend WithEvents btnHRM03 As Libs.JS_Button
    Friend WithEvents btnHRM01 As Libs.JS_Button
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnHRM02 As Libs.JS_Button
    Friend WithEvents btnHRM021 As Libs.JS_Button
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnHRM10 As Libs.JS_Button
    Friend WithEvents FlyoutPanel1 As DevExpress.Utils.FlyoutPanel
    Friend WithEvents btnDelMZ As Libs.JS_Button
    Friend WithEvents btnERP6 As Libs.JS_Button
    Friend WithEvents btnBal As Libs.JS_Button
    Friend WithEvents btnERP91 As Libs.JS_Button
End Class
