<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OT_ucSetup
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
        Me.components = New System.ComponentModel.Container()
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
        Me.JS_GroupControl9 = New Welvotro.Libs.JS_GroupControl()
        Me.nudiAllo7 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.nudiAllo2 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.chkIsBranch = New Welvotro.Libs.JS_CheckBox()
        Me.nudiTime = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl18 = New Welvotro.Libs.JS_Label()
        Me.nudiAllo1 = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl17 = New Welvotro.Libs.JS_Label()
        Me.nudiMethod = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl16 = New Welvotro.Libs.JS_Label()
        Me.chkIsJob = New Welvotro.Libs.JS_CheckBox()
        Me.cmbUMID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl15 = New Welvotro.Libs.JS_Label()
        Me.cmbMethodFA = New Welvotro.Libs.JS_Combo()
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.nudiMaxDepFA = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        CType(Me.JS_GroupControl9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl9.SuspendLayout()
        CType(Me.nudiAllo7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiAllo2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsBranch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiTime.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiAllo1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiMethod.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsJob.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbUMID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbMethodFA.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.nudiMaxDepFA.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_GroupControl9
        '
        Me.JS_GroupControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_GroupControl9.Appearance.Options.UseFont = True
        Me.JS_GroupControl9.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_GroupControl9.AppearanceCaption.Options.UseFont = True
        Me.JS_GroupControl9.Controls.Add(Me.nudiAllo7)
        Me.JS_GroupControl9.Controls.Add(Me.JS_Label2)
        Me.JS_GroupControl9.Controls.Add(Me.nudiAllo2)
        Me.JS_GroupControl9.Controls.Add(Me.JS_Label1)
        Me.JS_GroupControl9.Controls.Add(Me.chkIsBranch)
        Me.JS_GroupControl9.Controls.Add(Me.nudiTime)
        Me.JS_GroupControl9.Controls.Add(Me.LabelControl18)
        Me.JS_GroupControl9.Controls.Add(Me.nudiAllo1)
        Me.JS_GroupControl9.Controls.Add(Me.LabelControl17)
        Me.JS_GroupControl9.Controls.Add(Me.nudiMethod)
        Me.JS_GroupControl9.Controls.Add(Me.LabelControl16)
        Me.JS_GroupControl9.Controls.Add(Me.chkIsJob)
        Me.JS_GroupControl9.Controls.Add(Me.cmbUMID)
        Me.JS_GroupControl9.Controls.Add(Me.LabelControl15)
        Me.JS_GroupControl9.IsCanEdit = False
        Me.JS_GroupControl9.Location = New System.Drawing.Point(12, 15)
        Me.JS_GroupControl9.Name = "JS_GroupControl9"
        Me.JS_GroupControl9.Size = New System.Drawing.Size(471, 132)
        Me.JS_GroupControl9.TabIndex = 0
        Me.JS_GroupControl9.Text = "Giá thành"
        Me.JS_GroupControl9.Value = CType(0, Byte)
        '
        'nudiAllo7
        '
        Me.nudiAllo7.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiAllo7.EnterMoveNextControl = True
        Me.nudiAllo7.FormatString = "N0"
        Me.nudiAllo7.IsCanEdit = True
        Me.nudiAllo7.Location = New System.Drawing.Point(212, 99)
        Me.nudiAllo7.MaxValue = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nudiAllo7.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudiAllo7.Name = "nudiAllo7"
        Me.nudiAllo7.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiAllo7.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiAllo7.Properties.Appearance.Options.UseFont = True
        Me.nudiAllo7.Properties.Appearance.Options.UseTextOptions = True
        Me.nudiAllo7.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.nudiAllo7.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines), "", -1, True, False, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.nudiAllo7.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiAllo7.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiAllo7.Properties.EditFormat.FormatString = "N0"
        Me.nudiAllo7.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiAllo7.Properties.ShowCloseButton = True
        Me.nudiAllo7.Size = New System.Drawing.Size(40, 20)
        Me.nudiAllo7.TabIndex = 7
        Me.nudiAllo7.ToolTip = "Hệ số phân bổ là:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1. Giá định mức" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2. Chi phí 621" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3. Số lượng ĐVT 1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4. Số lượng ĐVT 2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "5. S" & _
    "ố lượng ĐVT tính giá thành" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "5. Chi phí NL trực tiếp"
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(15, 103)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(191, 14)
        Me.JS_Label2.TabIndex = 6
        Me.JS_Label2.Text = "Phương pháp phân bổ chi phí 627:"
        '
        'nudiAllo2
        '
        Me.nudiAllo2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiAllo2.EnterMoveNextControl = True
        Me.nudiAllo2.FormatString = "N0"
        Me.nudiAllo2.IsCanEdit = True
        Me.nudiAllo2.Location = New System.Drawing.Point(212, 76)
        Me.nudiAllo2.MaxValue = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nudiAllo2.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudiAllo2.Name = "nudiAllo2"
        Me.nudiAllo2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiAllo2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiAllo2.Properties.Appearance.Options.UseFont = True
        Me.nudiAllo2.Properties.Appearance.Options.UseTextOptions = True
        Me.nudiAllo2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.nudiAllo2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines), "", -1, True, False, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.nudiAllo2.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiAllo2.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiAllo2.Properties.EditFormat.FormatString = "N0"
        Me.nudiAllo2.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiAllo2.Properties.ShowCloseButton = True
        Me.nudiAllo2.Size = New System.Drawing.Size(40, 20)
        Me.nudiAllo2.TabIndex = 5
        Me.nudiAllo2.ToolTip = "Hệ số phân bổ là:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1. Giá định mức" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2. Chi phí 621" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3. Số lượng ĐVT 1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4. Số lượng ĐVT 2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "5. S" & _
    "ố lượng ĐVT tính giá thành" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "5. Chi phí NL trực tiếp"
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(15, 80)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(191, 14)
        Me.JS_Label1.TabIndex = 4
        Me.JS_Label1.Text = "Phương pháp phân bổ chi phí 622:"
        '
        'chkIsBranch
        '
        Me.chkIsBranch.EnterMoveNextControl = True
        Me.chkIsBranch.IsCanEdit = True
        Me.chkIsBranch.Location = New System.Drawing.Point(270, 76)
        Me.chkIsBranch.Name = "chkIsBranch"
        Me.chkIsBranch.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsBranch.Properties.Appearance.Options.UseFont = True
        Me.chkIsBranch.Properties.AutoHeight = False
        Me.chkIsBranch.Properties.AutoWidth = True
        Me.chkIsBranch.Properties.Caption = "Tính giá riêng từng Đơn vị"
        Me.chkIsBranch.Size = New System.Drawing.Size(165, 20)
        Me.chkIsBranch.TabIndex = 11
        Me.chkIsBranch.Value = 0
        '
        'nudiTime
        '
        Me.nudiTime.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiTime.EnterMoveNextControl = True
        Me.nudiTime.FormatString = "N0"
        Me.nudiTime.IsCanEdit = True
        Me.nudiTime.Location = New System.Drawing.Point(400, 98)
        Me.nudiTime.MaxValue = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudiTime.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiTime.Name = "nudiTime"
        Me.nudiTime.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiTime.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiTime.Properties.Appearance.Options.UseFont = True
        Me.nudiTime.Properties.Appearance.Options.UseTextOptions = True
        Me.nudiTime.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.nudiTime.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines), "", -1, True, False, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.nudiTime.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiTime.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiTime.Properties.EditFormat.FormatString = "N0"
        Me.nudiTime.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiTime.Properties.ShowCloseButton = True
        Me.nudiTime.Size = New System.Drawing.Size(40, 20)
        Me.nudiTime.TabIndex = 13
        '
        'LabelControl18
        '
        Me.LabelControl18.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl18.Appearance.Options.UseFont = True
        Me.LabelControl18.Location = New System.Drawing.Point(270, 102)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(94, 14)
        Me.LabelControl18.TabIndex = 12
        Me.LabelControl18.Text = "Số lần thực hiện:"
        '
        'nudiAllo1
        '
        Me.nudiAllo1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiAllo1.EnterMoveNextControl = True
        Me.nudiAllo1.FormatString = "N0"
        Me.nudiAllo1.IsCanEdit = True
        Me.nudiAllo1.Location = New System.Drawing.Point(212, 53)
        Me.nudiAllo1.MaxValue = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nudiAllo1.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudiAllo1.Name = "nudiAllo1"
        Me.nudiAllo1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiAllo1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiAllo1.Properties.Appearance.Options.UseFont = True
        Me.nudiAllo1.Properties.Appearance.Options.UseTextOptions = True
        Me.nudiAllo1.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.nudiAllo1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines), "", -1, True, False, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.nudiAllo1.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiAllo1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiAllo1.Properties.EditFormat.FormatString = "N0"
        Me.nudiAllo1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiAllo1.Properties.ShowCloseButton = True
        Me.nudiAllo1.Size = New System.Drawing.Size(40, 20)
        Me.nudiAllo1.TabIndex = 3
        Me.nudiAllo1.ToolTip = "Hệ số phân bổ là:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1. Giá định mức" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2. Chi phí 621" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3. Số lượng ĐVT 1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4. Số lượng ĐVT 2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "5. S" & _
    "ố lượng ĐVT tính giá thành" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "5. Chi phí NL trực tiếp"
        '
        'LabelControl17
        '
        Me.LabelControl17.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl17.Appearance.Options.UseFont = True
        Me.LabelControl17.Location = New System.Drawing.Point(15, 57)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(191, 14)
        Me.LabelControl17.TabIndex = 2
        Me.LabelControl17.Text = "Phương pháp phân bổ chi phí 621:"
        '
        'nudiMethod
        '
        Me.nudiMethod.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiMethod.EnterMoveNextControl = True
        Me.nudiMethod.FormatString = "N0"
        Me.nudiMethod.IsCanEdit = True
        Me.nudiMethod.Location = New System.Drawing.Point(212, 30)
        Me.nudiMethod.MaxValue = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudiMethod.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudiMethod.Name = "nudiMethod"
        Me.nudiMethod.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiMethod.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiMethod.Properties.Appearance.Options.UseFont = True
        Me.nudiMethod.Properties.Appearance.Options.UseTextOptions = True
        Me.nudiMethod.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.nudiMethod.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines), "", -1, True, False, False, EditorButtonImageOptions5, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject17, SerializableAppearanceObject18, SerializableAppearanceObject19, SerializableAppearanceObject20, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.nudiMethod.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiMethod.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiMethod.Properties.EditFormat.FormatString = "N0"
        Me.nudiMethod.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiMethod.Properties.ShowCloseButton = True
        Me.nudiMethod.Size = New System.Drawing.Size(40, 20)
        Me.nudiMethod.TabIndex = 1
        Me.nudiMethod.ToolTip = "1. Phương pháp hệ số" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2. Phương pháp hỗn hợp"
        '
        'LabelControl16
        '
        Me.LabelControl16.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl16.Appearance.Options.UseFont = True
        Me.LabelControl16.Location = New System.Drawing.Point(15, 34)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(158, 14)
        Me.LabelControl16.TabIndex = 0
        Me.LabelControl16.Text = "Phương pháp tính giá thành:"
        '
        'chkIsJob
        '
        Me.chkIsJob.EnterMoveNextControl = True
        Me.chkIsJob.IsCanEdit = True
        Me.chkIsJob.Location = New System.Drawing.Point(270, 52)
        Me.chkIsJob.Name = "chkIsJob"
        Me.chkIsJob.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsJob.Properties.Appearance.Options.UseFont = True
        Me.chkIsJob.Properties.AutoHeight = False
        Me.chkIsJob.Properties.AutoWidth = True
        Me.chkIsJob.Properties.Caption = "Phân bổ chi phí theo TTCP"
        Me.chkIsJob.Size = New System.Drawing.Size(170, 20)
        Me.chkIsJob.TabIndex = 10
        Me.chkIsJob.Value = 0
        '
        'cmbUMID
        '
        Me.cmbUMID.ComboID = Nothing
        Me.cmbUMID.DataSource = Nothing
        Me.cmbUMID.EditValue = ""
        Me.cmbUMID.EnterMoveNextControl = True
        Me.cmbUMID.IsCanEdit = True
        Me.cmbUMID.IsMenuHide = False
        Me.cmbUMID.Location = New System.Drawing.Point(384, 29)
        Me.cmbUMID.MenuID = ""
        Me.cmbUMID.Name = "cmbUMID"
        Me.cmbUMID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbUMID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbUMID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbUMID.Properties.Appearance.Options.UseFont = True
        Me.cmbUMID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cmbUMID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbUMID.Properties.MaxLength = 5
        Me.cmbUMID.Properties.NullText = ""
        Me.cmbUMID.Size = New System.Drawing.Size(56, 20)
        Me.cmbUMID.TabIndex = 9
        '
        'LabelControl15
        '
        Me.LabelControl15.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl15.Appearance.Options.UseFont = True
        Me.LabelControl15.Location = New System.Drawing.Point(270, 33)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(108, 14)
        Me.LabelControl15.TabIndex = 8
        Me.LabelControl15.Text = "ĐVT tính giá thành:"
        '
        'cmbMethodFA
        '
        Me.cmbMethodFA.ComboID = Nothing
        Me.cmbMethodFA.DataSource = Nothing
        Me.cmbMethodFA.EditValue = ""
        Me.cmbMethodFA.EnterMoveNextControl = True
        Me.cmbMethodFA.IsCanEdit = True
        Me.cmbMethodFA.IsMenuHide = False
        Me.cmbMethodFA.Location = New System.Drawing.Point(322, 28)
        Me.cmbMethodFA.MenuID = ""
        Me.cmbMethodFA.Name = "cmbMethodFA"
        Me.cmbMethodFA.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbMethodFA.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbMethodFA.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMethodFA.Properties.Appearance.Options.UseFont = True
        Me.cmbMethodFA.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cmbMethodFA.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbMethodFA.Properties.MaxLength = 5
        Me.cmbMethodFA.Properties.NullText = ""
        Me.cmbMethodFA.Size = New System.Drawing.Size(56, 20)
        Me.cmbMethodFA.TabIndex = 15
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_GroupControl1.Appearance.Options.UseFont = True
        Me.JS_GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.JS_GroupControl1.Controls.Add(Me.nudiMaxDepFA)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label3)
        Me.JS_GroupControl1.Controls.Add(Me.cmbMethodFA)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label4)
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(12, 153)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(471, 132)
        Me.JS_GroupControl1.TabIndex = 1
        Me.JS_GroupControl1.Text = "Thông số khác"
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'nudiMaxDepFA
        '
        Me.nudiMaxDepFA.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiMaxDepFA.EnterMoveNextControl = True
        Me.nudiMaxDepFA.FormatString = "N0"
        Me.nudiMaxDepFA.IsCanEdit = True
        Me.nudiMaxDepFA.Location = New System.Drawing.Point(322, 51)
        Me.nudiMaxDepFA.MaxValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudiMaxDepFA.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiMaxDepFA.Name = "nudiMaxDepFA"
        Me.nudiMaxDepFA.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiMaxDepFA.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiMaxDepFA.Properties.Appearance.Options.UseFont = True
        Me.nudiMaxDepFA.Properties.Appearance.Options.UseTextOptions = True
        Me.nudiMaxDepFA.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.nudiMaxDepFA.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines), "", -1, True, False, False, EditorButtonImageOptions6, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject21, SerializableAppearanceObject22, SerializableAppearanceObject23, SerializableAppearanceObject24, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.nudiMaxDepFA.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiMaxDepFA.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiMaxDepFA.Properties.EditFormat.FormatString = "N0"
        Me.nudiMaxDepFA.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiMaxDepFA.Properties.ShowCloseButton = True
        Me.nudiMaxDepFA.Size = New System.Drawing.Size(56, 20)
        Me.nudiMaxDepFA.TabIndex = 17
        Me.nudiMaxDepFA.ToolTip = "0 - Chỉ tính khấu hao theo giá trị khấu hao tối đa" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1 - T" & _
    "ính khấu hao toàn bộ, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "và tách riêng phần chi phí không được khai tính thuế TNDN"
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(15, 54)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(294, 14)
        Me.JS_Label3.TabIndex = 16
        Me.JS_Label3.Text = "Cách tính khấu hao cho TS bị hạn số khấu hao tối đa:"
        '
        'JS_Label4
        '
        Me.JS_Label4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label4.Appearance.Options.UseFont = True
        Me.JS_Label4.Location = New System.Drawing.Point(15, 31)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(301, 14)
        Me.JS_Label4.TabIndex = 14
        Me.JS_Label4.Text = "Cách tính khấu hao cho tháng đầu tiên sử dụng TSCĐ:"
        '
        'OT_ucSetup
        '
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Controls.Add(Me.JS_GroupControl9)
        Me.Name = "OT_ucSetup"
        Me.Size = New System.Drawing.Size(857, 391)
        CType(Me.JS_GroupControl9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl9.ResumeLayout(False)
        Me.JS_GroupControl9.PerformLayout()
        CType(Me.nudiAllo7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiAllo2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsBranch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiTime.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiAllo1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiMethod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsJob.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbUMID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbMethodFA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        Me.JS_GroupControl1.PerformLayout()
        CType(Me.nudiMaxDepFA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_GroupControl9 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents nudiTime As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents LabelControl18 As Welvotro.Libs.JS_Label
    Friend WithEvents nudiAllo1 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents LabelControl17 As Welvotro.Libs.JS_Label
    Friend WithEvents nudiMethod As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents LabelControl16 As Welvotro.Libs.JS_Label
    Friend WithEvents chkIsJob As Welvotro.Libs.JS_CheckBox
    Friend WithEvents cmbUMID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl15 As Welvotro.Libs.JS_Label
    Friend WithEvents chkIsBranch As Welvotro.Libs.JS_CheckBox
    Friend WithEvents nudiAllo7 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents nudiAllo2 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbMethodFA As Welvotro.Libs.JS_Combo
    Friend WithEvents JS_GroupControl1 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents JS_Label4 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
    Friend WithEvents nudiMaxDepFA As Welvotro.Libs.JS_CalcEdit

End Class
