<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AP_FindBarEditor
    Inherits JS_Form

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AP_FindBarEditor))
        Me.TreeList1 = New DevExpress.XtraTreeList.TreeList()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl2 = New Welvotro.Libs.JS_PanelControl()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.txtFindID = New Welvotro.Libs.JS_TextBox()
        Me.btnFill = New Welvotro.Libs.JS_Button()
        Me.btnIndex = New Welvotro.Libs.JS_Button()
        Me.nudiRowID = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.txtDataCaption2 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.txtDataFind = New Welvotro.Libs.JS_TextBox()
        Me.nudiRow = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl5 = New Welvotro.Libs.JS_Label()
        Me.cmbDataFunc = New Welvotro.Libs.JS_Combo()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.txtDataCaption1 = New Welvotro.Libs.JS_TextBox()
        Me.nudDataType = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.txtDataField = New Welvotro.Libs.JS_TextBox()
        CType(Me.TreeList1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl2.SuspendLayout()
        CType(Me.txtFindID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiRowID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDataCaption2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDataFind.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiRow.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDataFunc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDataCaption1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDataType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDataField.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TreeList1
        '
        Me.TreeList1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeList1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeList1.Location = New System.Drawing.Point(3, 154)
        Me.TreeList1.Name = "TreeList1"
        Me.TreeList1.Size = New System.Drawing.Size(642, 404)
        Me.TreeList1.TabIndex = 2
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText = "Thêm"
        Me.JS_ActionBar1.AddToolTip = "Thêm mới (Ctrl+T)"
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
        Me.JS_ActionBar1.DelToolTip = "Xóa (Ctrl+B)"
        Me.JS_ActionBar1.DelVisible = True
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditToolTip = "Sửa (Ctrl+E)"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 116)
        Me.JS_ActionBar1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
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
        Me.JS_ActionBar1.Size = New System.Drawing.Size(642, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'JS_PanelControl2
        '
        Me.JS_PanelControl2.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl2.Controls.Add(Me.txtFindID)
        Me.JS_PanelControl2.Controls.Add(Me.btnFill)
        Me.JS_PanelControl2.Controls.Add(Me.btnIndex)
        Me.JS_PanelControl2.Controls.Add(Me.nudiRowID)
        Me.JS_PanelControl2.Controls.Add(Me.LabelControl4)
        Me.JS_PanelControl2.Controls.Add(Me.txtDataCaption2)
        Me.JS_PanelControl2.Controls.Add(Me.LabelControl6)
        Me.JS_PanelControl2.Controls.Add(Me.txtDataFind)
        Me.JS_PanelControl2.Controls.Add(Me.nudiRow)
        Me.JS_PanelControl2.Controls.Add(Me.LabelControl5)
        Me.JS_PanelControl2.Controls.Add(Me.cmbDataFunc)
        Me.JS_PanelControl2.Controls.Add(Me.LabelControl3)
        Me.JS_PanelControl2.Controls.Add(Me.txtDataCaption1)
        Me.JS_PanelControl2.Controls.Add(Me.nudDataType)
        Me.JS_PanelControl2.Controls.Add(Me.LabelControl2)
        Me.JS_PanelControl2.Controls.Add(Me.LabelControl1)
        Me.JS_PanelControl2.Controls.Add(Me.txtDataField)
        Me.JS_PanelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl2.IsCanEdit = False
        Me.JS_PanelControl2.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl2.Name = "JS_PanelControl2"
        Me.JS_PanelControl2.Size = New System.Drawing.Size(642, 113)
        Me.JS_PanelControl2.TabIndex = 0
        Me.JS_PanelControl2.Value = 0
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.JS_Label1.Location = New System.Drawing.Point(392, 10)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(45, 20)
        Me.JS_Label1.TabIndex = 16
        Me.JS_Label1.Text = "Find ID:"
        '
        'txtFindID
        '
        Me.txtFindID.EditValue = ""
        Me.txtFindID.Enabled = False
        Me.txtFindID.EnterMoveNextControl = True
        Me.txtFindID.IsASCII = False
        Me.txtFindID.IsCanEdit = False
        Me.txtFindID.Location = New System.Drawing.Point(458, 10)
        Me.txtFindID.Name = "txtFindID"
        Me.txtFindID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFindID.Properties.Appearance.Options.UseFont = True
        Me.txtFindID.Size = New System.Drawing.Size(70, 20)
        Me.txtFindID.TabIndex = 17
        '
        'btnFill
        '
        Me.btnFill.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFill.Appearance.Options.UseFont = True
        Me.btnFill.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnFill.IsCanEdit = False
        Me.btnFill.Location = New System.Drawing.Point(548, 10)
        Me.btnFill.MenuStrip = Nothing
        Me.btnFill.Name = "btnFill"
        Me.btnFill.Size = New System.Drawing.Size(70, 20)
        Me.btnFill.TabIndex = 15
        Me.btnFill.Text = "Auto fill"
        '
        'btnIndex
        '
        Me.btnIndex.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIndex.Appearance.Options.UseFont = True
        Me.btnIndex.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnIndex.IsCanEdit = False
        Me.btnIndex.Location = New System.Drawing.Point(548, 34)
        Me.btnIndex.MenuStrip = Nothing
        Me.btnIndex.Name = "btnIndex"
        Me.btnIndex.Size = New System.Drawing.Size(70, 20)
        Me.btnIndex.TabIndex = 14
        Me.btnIndex.Text = "Index"
        '
        'nudiRowID
        '
        Me.nudiRowID.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiRowID.Enabled = False
        Me.nudiRowID.EnterMoveNextControl = True
        Me.nudiRowID.FormatString = "N0"
        Me.nudiRowID.IsCanEdit = False
        Me.nudiRowID.Location = New System.Drawing.Point(12, 82)
        Me.nudiRowID.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudiRowID.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudiRowID.Name = "nudiRowID"
        Me.nudiRowID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiRowID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Close)})
        Me.nudiRowID.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiRowID.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiRowID.Properties.EditFormat.FormatString = "N0"
        Me.nudiRowID.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiRowID.Properties.ShowCloseButton = True
        Me.nudiRowID.Size = New System.Drawing.Size(70, 20)
        Me.nudiRowID.TabIndex = 13
        Me.nudiRowID.ToolTip = "1- Integer" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2- Decimal" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3- Datetime" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4- String" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "5- Boolean"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl4.Location = New System.Drawing.Point(392, 34)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(60, 20)
        Me.LabelControl4.TabIndex = 11
        Me.LabelControl4.Text = "Data func:"
        '
        'txtDataCaption2
        '
        Me.txtDataCaption2.EditValue = ""
        Me.txtDataCaption2.EnterMoveNextControl = True
        Me.txtDataCaption2.IsASCII = False
        Me.txtDataCaption2.IsCanEdit = True
        Me.txtDataCaption2.Location = New System.Drawing.Point(87, 82)
        Me.txtDataCaption2.Name = "txtDataCaption2"
        Me.txtDataCaption2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataCaption2.Properties.Appearance.Options.UseFont = True
        Me.txtDataCaption2.Properties.MaxLength = 200
        Me.txtDataCaption2.Size = New System.Drawing.Size(441, 20)
        Me.txtDataCaption2.TabIndex = 6
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl6.Location = New System.Drawing.Point(12, 10)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(69, 20)
        Me.LabelControl6.TabIndex = 0
        Me.LabelControl6.Text = "Data Find:"
        '
        'txtDataFind
        '
        Me.txtDataFind.EditValue = ""
        Me.txtDataFind.EnterMoveNextControl = True
        Me.txtDataFind.IsASCII = False
        Me.txtDataFind.IsCanEdit = True
        Me.txtDataFind.Location = New System.Drawing.Point(87, 10)
        Me.txtDataFind.Name = "txtDataFind"
        Me.txtDataFind.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataFind.Properties.Appearance.Options.UseFont = True
        Me.txtDataFind.Size = New System.Drawing.Size(150, 20)
        Me.txtDataFind.TabIndex = 1
        '
        'nudiRow
        '
        Me.nudiRow.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiRow.EnterMoveNextControl = True
        Me.nudiRow.FormatString = "N0"
        Me.nudiRow.IsCanEdit = True
        Me.nudiRow.Location = New System.Drawing.Point(316, 34)
        Me.nudiRow.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudiRow.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudiRow.Name = "nudiRow"
        Me.nudiRow.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiRow.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Close)})
        Me.nudiRow.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiRow.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiRow.Properties.EditFormat.FormatString = "N0"
        Me.nudiRow.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiRow.Properties.ShowCloseButton = True
        Me.nudiRow.Size = New System.Drawing.Size(70, 20)
        Me.nudiRow.TabIndex = 10
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl5.Location = New System.Drawing.Point(246, 34)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(69, 20)
        Me.LabelControl5.TabIndex = 9
        Me.LabelControl5.Text = "Sort Order:"
        '
        'cmbDataFunc
        '
        Me.cmbDataFunc.EditValue = ""
        Me.cmbDataFunc.EnterMoveNextControl = True
        Me.cmbDataFunc.IsCanEdit = True
        Me.cmbDataFunc.IsMenuHide = False
        Me.cmbDataFunc.Location = New System.Drawing.Point(458, 34)
        Me.cmbDataFunc.Name = "cmbDataFunc"
        Me.cmbDataFunc.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbDataFunc.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbDataFunc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Close)})
        Me.cmbDataFunc.Size = New System.Drawing.Size(70, 20)
        Me.cmbDataFunc.TabIndex = 12
        Me.cmbDataFunc.ToolTip = "Default Func"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl3.Location = New System.Drawing.Point(12, 58)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(69, 20)
        Me.LabelControl3.TabIndex = 4
        Me.LabelControl3.Text = "Caption:"
        '
        'txtDataCaption1
        '
        Me.txtDataCaption1.EditValue = ""
        Me.txtDataCaption1.EnterMoveNextControl = True
        Me.txtDataCaption1.IsASCII = False
        Me.txtDataCaption1.IsCanEdit = True
        Me.txtDataCaption1.Location = New System.Drawing.Point(87, 58)
        Me.txtDataCaption1.Name = "txtDataCaption1"
        Me.txtDataCaption1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataCaption1.Properties.Appearance.Options.UseFont = True
        Me.txtDataCaption1.Properties.MaxLength = 200
        Me.txtDataCaption1.Size = New System.Drawing.Size(441, 20)
        Me.txtDataCaption1.TabIndex = 5
        '
        'nudDataType
        '
        Me.nudDataType.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudDataType.EnterMoveNextControl = True
        Me.nudDataType.FormatString = "N0"
        Me.nudDataType.IsCanEdit = True
        Me.nudDataType.Location = New System.Drawing.Point(316, 10)
        Me.nudDataType.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudDataType.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudDataType.Name = "nudDataType"
        Me.nudDataType.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudDataType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Close)})
        Me.nudDataType.Properties.DisplayFormat.FormatString = "N0"
        Me.nudDataType.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudDataType.Properties.EditFormat.FormatString = "N0"
        Me.nudDataType.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudDataType.Properties.ShowCloseButton = True
        Me.nudDataType.Size = New System.Drawing.Size(70, 20)
        Me.nudDataType.TabIndex = 8
        Me.nudDataType.ToolTip = "1- Integer" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2- Decimal" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3- Datetime" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4- String" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "5- Boolean"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl2.Location = New System.Drawing.Point(246, 10)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(69, 20)
        Me.LabelControl2.TabIndex = 7
        Me.LabelControl2.Text = "Data Type:"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl1.Location = New System.Drawing.Point(12, 34)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(69, 20)
        Me.LabelControl1.TabIndex = 2
        Me.LabelControl1.Text = "Data Field:"
        '
        'txtDataField
        '
        Me.txtDataField.EditValue = ""
        Me.txtDataField.EnterMoveNextControl = True
        Me.txtDataField.IsASCII = False
        Me.txtDataField.IsCanEdit = True
        Me.txtDataField.Location = New System.Drawing.Point(87, 34)
        Me.txtDataField.Name = "txtDataField"
        Me.txtDataField.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataField.Properties.Appearance.Options.UseFont = True
        Me.txtDataField.Size = New System.Drawing.Size(150, 20)
        Me.txtDataField.TabIndex = 3
        '
        'AP_FindBarEditor
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(648, 561)
        Me.Controls.Add(Me.TreeList1)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Controls.Add(Me.JS_PanelControl2)
        Me.Name = "AP_FindBarEditor"
        Me.Text = "Hiệu chỉnh Findbar"
        CType(Me.TreeList1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl2.ResumeLayout(False)
        CType(Me.txtFindID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiRowID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDataCaption2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDataFind.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiRow.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDataFunc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDataCaption1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDataType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDataField.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TreeList1 As DevExpress.XtraTreeList.TreeList
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents JS_PanelControl2 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents nudiRow As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents LabelControl5 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbDataFunc As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl3 As Welvotro.Libs.JS_Label
    Friend WithEvents txtDataCaption1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents nudDataType As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents LabelControl2 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
    Friend WithEvents txtDataField As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl6 As Welvotro.Libs.JS_Label
    Friend WithEvents txtDataFind As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtDataCaption2 As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl4 As Welvotro.Libs.JS_Label
    Friend WithEvents nudiRowID As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents btnIndex As Welvotro.Libs.JS_Button
    Friend WithEvents btnFill As Welvotro.Libs.JS_Button
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents txtFindID As Welvotro.Libs.JS_TextBox
End Class
