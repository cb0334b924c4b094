<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AP_frmPivotGridEditor
    Inherits Welvotro.Libs.JS_Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AP_frmPivotGridEditor))
        Me.TreeList1 = New DevExpress.XtraTreeList.TreeList()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl2 = New Welvotro.Libs.JS_PanelControl()
        Me.btnAuto = New Welvotro.Libs.JS_Button()
        Me.nudiRowID = New Welvotro.Libs.JS_CalcEdit()
        Me.chkIsVisible = New Welvotro.Libs.JS_CheckBox()
        Me.nudPivotArea = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl7 = New Welvotro.Libs.JS_Label()
        Me.nudFieldWidth = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.txtFieldID = New Welvotro.Libs.JS_TextBox()
        Me.nudPivotIndex = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl5 = New Welvotro.Libs.JS_Label()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.txtFieldName = New Welvotro.Libs.JS_TextBox()
        Me.nudFieldType = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.txtFieldFormat = New Welvotro.Libs.JS_TextBox()
        Me.txtPivotID = New Welvotro.Libs.JS_TextBox()
        CType(Me.TreeList1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl2.SuspendLayout()
        CType(Me.nudiRowID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsVisible.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPivotArea.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFieldWidth.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFieldID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPivotIndex.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFieldName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFieldType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFieldFormat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPivotID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TreeList1
        '
        Me.TreeList1.DataSource = Nothing
        Me.TreeList1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeList1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeList1.Location = New System.Drawing.Point(3, 143)
        Me.TreeList1.Name = "TreeList1"
        Me.TreeList1.Size = New System.Drawing.Size(642, 415)
        Me.TreeList1.TabIndex = 2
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
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 105)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText = "Lưu"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(642, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'JS_PanelControl2
        '
        Me.JS_PanelControl2.Controls.Add(Me.txtPivotID)
        Me.JS_PanelControl2.Controls.Add(Me.btnAuto)
        Me.JS_PanelControl2.Controls.Add(Me.nudiRowID)
        Me.JS_PanelControl2.Controls.Add(Me.chkIsVisible)
        Me.JS_PanelControl2.Controls.Add(Me.nudPivotArea)
        Me.JS_PanelControl2.Controls.Add(Me.LabelControl7)
        Me.JS_PanelControl2.Controls.Add(Me.nudFieldWidth)
        Me.JS_PanelControl2.Controls.Add(Me.LabelControl4)
        Me.JS_PanelControl2.Controls.Add(Me.LabelControl6)
        Me.JS_PanelControl2.Controls.Add(Me.txtFieldID)
        Me.JS_PanelControl2.Controls.Add(Me.nudPivotIndex)
        Me.JS_PanelControl2.Controls.Add(Me.LabelControl5)
        Me.JS_PanelControl2.Controls.Add(Me.LabelControl3)
        Me.JS_PanelControl2.Controls.Add(Me.txtFieldName)
        Me.JS_PanelControl2.Controls.Add(Me.nudFieldType)
        Me.JS_PanelControl2.Controls.Add(Me.LabelControl2)
        Me.JS_PanelControl2.Controls.Add(Me.LabelControl1)
        Me.JS_PanelControl2.Controls.Add(Me.txtFieldFormat)
        Me.JS_PanelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl2.IsCanEdit = False
        Me.JS_PanelControl2.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl2.Name = "JS_PanelControl2"
        Me.JS_PanelControl2.Size = New System.Drawing.Size(642, 102)
        Me.JS_PanelControl2.TabIndex = 0
        Me.JS_PanelControl2.Value = CType(0, Byte)
        '
        'btnAuto
        '
        Me.btnAuto.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAuto.Appearance.Options.UseFont = True
        Me.btnAuto.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnAuto.IsCanEdit = False
        Me.btnAuto.Location = New System.Drawing.Point(533, 64)
        Me.btnAuto.MenuStrip = Nothing
        Me.btnAuto.Name = "btnAuto"
        Me.btnAuto.Size = New System.Drawing.Size(80, 20)
        Me.btnAuto.TabIndex = 16
        Me.btnAuto.Text = "Auto Fill"
        '
        'nudiRowID
        '
        Me.nudiRowID.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiRowID.Enabled = False
        Me.nudiRowID.EnterMoveNextControl = True
        Me.nudiRowID.FormatString = "N0"
        Me.nudiRowID.IsCanEdit = False
        Me.nudiRowID.Location = New System.Drawing.Point(533, 18)
        Me.nudiRowID.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudiRowID.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudiRowID.Name = "nudiRowID"
        Me.nudiRowID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiRowID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.nudiRowID.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiRowID.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiRowID.Properties.EditFormat.FormatString = "N0"
        Me.nudiRowID.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiRowID.Properties.ShowCloseButton = True
        Me.nudiRowID.Size = New System.Drawing.Size(50, 20)
        Me.nudiRowID.TabIndex = 15
        Me.nudiRowID.ToolTip = "1- Integer" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2- Decimal" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3- Datetime" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4- String" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "5- B" & _
            "oolean"
        '
        'chkIsVisible
        '
        Me.chkIsVisible.EnterMoveNextControl = True
        Me.chkIsVisible.IsCanEdit = True
        Me.chkIsVisible.Location = New System.Drawing.Point(245, 18)
        Me.chkIsVisible.Name = "chkIsVisible"
        Me.chkIsVisible.Properties.AutoHeight = False
        Me.chkIsVisible.Properties.AutoWidth = True
        Me.chkIsVisible.Properties.Caption = "Visible"
        Me.chkIsVisible.Size = New System.Drawing.Size(55, 20)
        Me.chkIsVisible.TabIndex = 2
        Me.chkIsVisible.Value = 0
        '
        'nudPivotArea
        '
        Me.nudPivotArea.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPivotArea.EnterMoveNextControl = True
        Me.nudPivotArea.FormatString = "N0"
        Me.nudPivotArea.IsCanEdit = True
        Me.nudPivotArea.Location = New System.Drawing.Point(444, 41)
        Me.nudPivotArea.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudPivotArea.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudPivotArea.Name = "nudPivotArea"
        Me.nudPivotArea.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudPivotArea.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.nudPivotArea.Properties.DisplayFormat.FormatString = "N0"
        Me.nudPivotArea.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPivotArea.Properties.EditFormat.FormatString = "N0"
        Me.nudPivotArea.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPivotArea.Properties.ShowCloseButton = True
        Me.nudPivotArea.Size = New System.Drawing.Size(50, 20)
        Me.nudPivotArea.TabIndex = 12
        Me.nudPivotArea.ToolTip = "0-Row" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1-Column" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2-Filter" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3-Data"
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl7.Location = New System.Drawing.Point(372, 41)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(69, 20)
        Me.LabelControl7.TabIndex = 11
        Me.LabelControl7.Text = "Pivot Area:"
        '
        'nudFieldWidth
        '
        Me.nudFieldWidth.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFieldWidth.EnterMoveNextControl = True
        Me.nudFieldWidth.FormatString = "N0"
        Me.nudFieldWidth.IsCanEdit = True
        Me.nudFieldWidth.Location = New System.Drawing.Point(293, 64)
        Me.nudFieldWidth.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFieldWidth.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFieldWidth.Name = "nudFieldWidth"
        Me.nudFieldWidth.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudFieldWidth.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.nudFieldWidth.Properties.DisplayFormat.FormatString = "N0"
        Me.nudFieldWidth.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFieldWidth.Properties.EditFormat.FormatString = "N0"
        Me.nudFieldWidth.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFieldWidth.Properties.ShowCloseButton = True
        Me.nudFieldWidth.Size = New System.Drawing.Size(69, 20)
        Me.nudFieldWidth.TabIndex = 8
        Me.nudFieldWidth.ToolTip = "1- Integer" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2- Decimal" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3- Datetime" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4- String" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "5- B" & _
            "oolean"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl4.Location = New System.Drawing.Point(245, 64)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(42, 20)
        Me.LabelControl4.TabIndex = 7
        Me.LabelControl4.Text = "Width:"
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl6.Location = New System.Drawing.Point(14, 18)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(69, 20)
        Me.LabelControl6.TabIndex = 0
        Me.LabelControl6.Text = "Field ID:"
        '
        'txtFieldID
        '
        Me.txtFieldID.EditValue = ""
        Me.txtFieldID.EnterMoveNextControl = True
        Me.txtFieldID.IsASCII = False
        Me.txtFieldID.IsCanEdit = True
        Me.txtFieldID.Location = New System.Drawing.Point(89, 18)
        Me.txtFieldID.Name = "txtFieldID"
        Me.txtFieldID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFieldID.Properties.Appearance.Options.UseFont = True
        Me.txtFieldID.Size = New System.Drawing.Size(150, 20)
        Me.txtFieldID.TabIndex = 1
        '
        'nudPivotIndex
        '
        Me.nudPivotIndex.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPivotIndex.EnterMoveNextControl = True
        Me.nudPivotIndex.FormatString = "N0"
        Me.nudPivotIndex.IsCanEdit = True
        Me.nudPivotIndex.Location = New System.Drawing.Point(444, 64)
        Me.nudPivotIndex.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudPivotIndex.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudPivotIndex.Name = "nudPivotIndex"
        Me.nudPivotIndex.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudPivotIndex.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.nudPivotIndex.Properties.DisplayFormat.FormatString = "N0"
        Me.nudPivotIndex.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPivotIndex.Properties.EditFormat.FormatString = "N0"
        Me.nudPivotIndex.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPivotIndex.Properties.ShowCloseButton = True
        Me.nudPivotIndex.Size = New System.Drawing.Size(50, 20)
        Me.nudPivotIndex.TabIndex = 14
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl5.Location = New System.Drawing.Point(372, 64)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(69, 20)
        Me.LabelControl5.TabIndex = 13
        Me.LabelControl5.Text = "Pivot Index:"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl3.Location = New System.Drawing.Point(14, 40)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(69, 20)
        Me.LabelControl3.TabIndex = 3
        Me.LabelControl3.Text = "Field Name:"
        '
        'txtFieldName
        '
        Me.txtFieldName.EditValue = ""
        Me.txtFieldName.EnterMoveNextControl = True
        Me.txtFieldName.IsASCII = False
        Me.txtFieldName.IsCanEdit = True
        Me.txtFieldName.Location = New System.Drawing.Point(89, 41)
        Me.txtFieldName.Name = "txtFieldName"
        Me.txtFieldName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFieldName.Properties.Appearance.Options.UseFont = True
        Me.txtFieldName.Properties.MaxLength = 200
        Me.txtFieldName.Size = New System.Drawing.Size(273, 20)
        Me.txtFieldName.TabIndex = 4
        '
        'nudFieldType
        '
        Me.nudFieldType.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFieldType.EnterMoveNextControl = True
        Me.nudFieldType.FormatString = "N0"
        Me.nudFieldType.IsCanEdit = True
        Me.nudFieldType.Location = New System.Drawing.Point(444, 18)
        Me.nudFieldType.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFieldType.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFieldType.Name = "nudFieldType"
        Me.nudFieldType.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudFieldType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.nudFieldType.Properties.DisplayFormat.FormatString = "N0"
        Me.nudFieldType.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFieldType.Properties.EditFormat.FormatString = "N0"
        Me.nudFieldType.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFieldType.Properties.ShowCloseButton = True
        Me.nudFieldType.Size = New System.Drawing.Size(50, 20)
        Me.nudFieldType.TabIndex = 10
        Me.nudFieldType.ToolTip = "1- Integer" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2- Decimal" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3- Datetime" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4- String" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "5- B" & _
            "oolean"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl2.Location = New System.Drawing.Point(372, 18)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(69, 20)
        Me.LabelControl2.TabIndex = 9
        Me.LabelControl2.Text = "Field Type:"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl1.Location = New System.Drawing.Point(14, 64)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(69, 20)
        Me.LabelControl1.TabIndex = 5
        Me.LabelControl1.Text = "Field Format:"
        '
        'txtFieldFormat
        '
        Me.txtFieldFormat.EditValue = ""
        Me.txtFieldFormat.EnterMoveNextControl = True
        Me.txtFieldFormat.IsASCII = False
        Me.txtFieldFormat.IsCanEdit = True
        Me.txtFieldFormat.Location = New System.Drawing.Point(89, 64)
        Me.txtFieldFormat.Name = "txtFieldFormat"
        Me.txtFieldFormat.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFieldFormat.Properties.Appearance.Options.UseFont = True
        Me.txtFieldFormat.Size = New System.Drawing.Size(150, 20)
        Me.txtFieldFormat.TabIndex = 6
        '
        'txtPivotID
        '
        Me.txtPivotID.EditValue = ""
        Me.txtPivotID.Enabled = False
        Me.txtPivotID.EnterMoveNextControl = True
        Me.txtPivotID.IsASCII = False
        Me.txtPivotID.IsCanEdit = False
        Me.txtPivotID.Location = New System.Drawing.Point(533, 41)
        Me.txtPivotID.Name = "txtPivotID"
        Me.txtPivotID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPivotID.Properties.Appearance.Options.UseFont = True
        Me.txtPivotID.Size = New System.Drawing.Size(80, 20)
        Me.txtPivotID.TabIndex = 17
        '
        'AP_frmPivotGridEditor
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(648, 561)
        Me.Controls.Add(Me.TreeList1)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Controls.Add(Me.JS_PanelControl2)
        Me.Name = "AP_frmPivotGridEditor"
        Me.Text = "Biên tập Pivot Grid"
        CType(Me.TreeList1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl2.ResumeLayout(False)
        Me.JS_PanelControl2.PerformLayout()
        CType(Me.nudiRowID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsVisible.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPivotArea.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFieldWidth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFieldID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPivotIndex.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFieldName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFieldType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFieldFormat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPivotID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TreeList1 As DevExpress.XtraTreeList.TreeList
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents JS_PanelControl2 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents nudPivotIndex As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents LabelControl5 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl3 As Welvotro.Libs.JS_Label
    Friend WithEvents txtFieldName As Welvotro.Libs.JS_TextBox
    Friend WithEvents nudFieldType As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents LabelControl2 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
    Friend WithEvents txtFieldFormat As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl6 As Welvotro.Libs.JS_Label
    Friend WithEvents txtFieldID As Welvotro.Libs.JS_TextBox
    Friend WithEvents chkIsVisible As Welvotro.Libs.JS_CheckBox
    Friend WithEvents nudPivotArea As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents LabelControl7 As Welvotro.Libs.JS_Label
    Friend WithEvents nudFieldWidth As Libs.JS_CalcEdit
    Friend WithEvents LabelControl4 As Libs.JS_Label
    Friend WithEvents nudiRowID As Libs.JS_CalcEdit
    Friend WithEvents btnAuto As Libs.JS_Button
    Friend WithEvents txtPivotID As Libs.JS_TextBox
End Class
