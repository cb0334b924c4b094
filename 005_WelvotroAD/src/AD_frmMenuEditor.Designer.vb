<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AD_frmMenuEditor
    Inherits Libs.JS_Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AD_frmMenuEditor))
        Me.JS_ActionBar1 = New Libs.JS_ActionBar()
        Me.JS_PanelControl2 = New Libs.JS_PanelControl()
        Me.btnOrder = New Libs.JS_Button()
        Me.LabelControl7 = New Libs.JS_Label()
        Me.nudiRow = New Libs.JS_CalcEdit()
        Me.LabelControl3 = New Libs.JS_Label()
        Me.txtParentID = New Libs.JS_TextBox()
        Me.LabelControl2 = New Libs.JS_Label()
        Me.txtMenuName1 = New Libs.JS_TextBox()
        Me.LabelControl1 = New Libs.JS_Label()
        Me.txtMenuID = New Libs.JS_TextBox()
        Me.TreeList1 = New DevExpress.XtraTreeList.TreeList()
        Me.LabelControl4 = New Libs.JS_Label()
        Me.LabelControl5 = New Libs.JS_Label()
        Me.LabelControl6 = New Libs.JS_Label()
        Me.LabelControl8 = New Libs.JS_Label()
        Me.LabelControl9 = New Libs.JS_Label()
        Me.LabelControl10 = New Libs.JS_Label()
        Me.LabelControl11 = New Libs.JS_Label()
        Me.txtMenuName2 = New Libs.JS_TextBox()
        Me.txtTooltip1 = New Libs.JS_TextBox()
        Me.txtTooltip2 = New Libs.JS_TextBox()
        Me.txtUrlLink = New Libs.JS_TextBox()
        Me.txtCZID = New Libs.JS_TextBox()
        Me.txtRemark = New Libs.JS_TextBox()
        Me.chkIsParent = New Libs.JS_CheckBox()
        Me.chkIsAdd = New Libs.JS_CheckBox()
        Me.chkIsEdit = New Libs.JS_CheckBox()
        Me.chkIsDel = New Libs.JS_CheckBox()
        Me.chkIsPrt = New Libs.JS_CheckBox()
        Me.chkIsAP = New Libs.JS_CheckBox()
        Me.chkIsCL = New Libs.JS_CheckBox()
        Me.chkIsSPC = New Libs.JS_CheckBox()
        Me.cmbModuleID = New Libs.JS_Combo()
        CType(Me.JS_PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl2.SuspendLayout()
        CType(Me.nudiRow.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtParentID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMenuName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMenuID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMenuName2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTooltip1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTooltip2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUrlLink.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCZID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsParent.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsAdd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsDel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsPrt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsAP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsCL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsSPC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbModuleID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TreeList1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 163)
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
        Me.JS_ActionBar1.Size = New System.Drawing.Size(806, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'JS_PanelControl2
        '
        Me.JS_PanelControl2.Controls.Add(Me.btnOrder)
        Me.JS_PanelControl2.Controls.Add(Me.LabelControl7)
        Me.JS_PanelControl2.Controls.Add(Me.nudiRow)
        Me.JS_PanelControl2.Controls.Add(Me.LabelControl3)
        Me.JS_PanelControl2.Controls.Add(Me.txtParentID)
        Me.JS_PanelControl2.Controls.Add(Me.LabelControl2)
        Me.JS_PanelControl2.Controls.Add(Me.txtMenuName1)
        Me.JS_PanelControl2.Controls.Add(Me.LabelControl1)
        Me.JS_PanelControl2.Controls.Add(Me.txtMenuID)
        Me.JS_PanelControl2.Controls.Add(Me.LabelControl4)
        Me.JS_PanelControl2.Controls.Add(Me.LabelControl5)
        Me.JS_PanelControl2.Controls.Add(Me.LabelControl6)
        Me.JS_PanelControl2.Controls.Add(Me.LabelControl8)
        Me.JS_PanelControl2.Controls.Add(Me.LabelControl9)
        Me.JS_PanelControl2.Controls.Add(Me.LabelControl10)
        Me.JS_PanelControl2.Controls.Add(Me.LabelControl11)
        Me.JS_PanelControl2.Controls.Add(Me.txtMenuName2)
        Me.JS_PanelControl2.Controls.Add(Me.txtTooltip1)
        Me.JS_PanelControl2.Controls.Add(Me.txtTooltip2)
        Me.JS_PanelControl2.Controls.Add(Me.txtUrlLink)
        Me.JS_PanelControl2.Controls.Add(Me.txtCZID)
        Me.JS_PanelControl2.Controls.Add(Me.txtRemark)
        Me.JS_PanelControl2.Controls.Add(Me.chkIsParent)
        Me.JS_PanelControl2.Controls.Add(Me.chkIsAdd)
        Me.JS_PanelControl2.Controls.Add(Me.chkIsEdit)
        Me.JS_PanelControl2.Controls.Add(Me.chkIsDel)
        Me.JS_PanelControl2.Controls.Add(Me.chkIsPrt)
        Me.JS_PanelControl2.Controls.Add(Me.chkIsAP)
        Me.JS_PanelControl2.Controls.Add(Me.chkIsCL)
        Me.JS_PanelControl2.Controls.Add(Me.chkIsSPC)
        Me.JS_PanelControl2.Controls.Add(Me.cmbModuleID)
        Me.JS_PanelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl2.IsCanEdit = False
        Me.JS_PanelControl2.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl2.Name = "JS_PanelControl2"
        Me.JS_PanelControl2.Size = New System.Drawing.Size(806, 160)
        Me.JS_PanelControl2.TabIndex = 0
        Me.JS_PanelControl2.Value = CType(0, Byte)
        '
        'btnOrder
        '
        Me.btnOrder.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOrder.Appearance.Options.UseFont = True
        Me.btnOrder.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnOrder.ImageOptions.Image = My.Resources.Resources.gettingstarted_16x16
        Me.btnOrder.IsCanEdit = False
        Me.btnOrder.Location = New System.Drawing.Point(442, 15)
        Me.btnOrder.MenuStrip = Nothing
        Me.btnOrder.Name = "btnOrder"
        Me.btnOrder.Size = New System.Drawing.Size(24, 20)
        Me.btnOrder.TabIndex = 6
        Me.btnOrder.TabStop = False
        Me.btnOrder.ToolTip = "Lưu thứ tự"
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl7.Location = New System.Drawing.Point(322, 15)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(46, 20)
        Me.LabelControl7.TabIndex = 4
        Me.LabelControl7.Text = "Thứ tự:"
        '
        'nudiRow
        '
        Me.nudiRow.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiRow.EnterMoveNextControl = True
        Me.nudiRow.FormatString = "N0"
        Me.nudiRow.IsCanEdit = True
        Me.nudiRow.Location = New System.Drawing.Point(376, 15)
        Me.nudiRow.MaxValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiRow.MinValue = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudiRow.Name = "nudiRow"
        CType(Me.nudiRow.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiRow.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiRow.Properties.Appearance.Options.UseFont = True
        CType(Me.nudiRow.Properties, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.nudiRow.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiRow.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiRow.Properties.EditFormat.FormatString = "N0"
        Me.nudiRow.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiRow.Properties.ShowCloseButton = True
        Me.nudiRow.Size = New System.Drawing.Size(59, 20)
        Me.nudiRow.TabIndex = 5
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl3.Location = New System.Drawing.Point(158, 15)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(82, 20)
        Me.LabelControl3.TabIndex = 2
        Me.LabelControl3.Text = "Mã menu cha:"
        '
        'txtParentID
        '
        Me.txtParentID.EditValue = ""
        Me.txtParentID.EnterMoveNextControl = True
        Me.txtParentID.IsASCII = False
        Me.txtParentID.IsCanEdit = True
        Me.txtParentID.Location = New System.Drawing.Point(246, 15)
        Me.txtParentID.Name = "txtParentID"
        Me.txtParentID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtParentID.Properties.Appearance.Options.UseFont = True
        Me.txtParentID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtParentID.Properties.MaxLength = 10
        Me.txtParentID.Size = New System.Drawing.Size(70, 20)
        Me.txtParentID.TabIndex = 3
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl2.Location = New System.Drawing.Point(12, 38)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(69, 20)
        Me.LabelControl2.TabIndex = 7
        Me.LabelControl2.Text = "Tên menu:"
        '
        'txtMenuName1
        '
        Me.txtMenuName1.EditValue = ""
        Me.txtMenuName1.EnterMoveNextControl = True
        Me.txtMenuName1.IsASCII = False
        Me.txtMenuName1.IsCanEdit = True
        Me.txtMenuName1.Location = New System.Drawing.Point(82, 38)
        Me.txtMenuName1.Name = "txtMenuName1"
        Me.txtMenuName1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMenuName1.Properties.Appearance.Options.UseFont = True
        Me.txtMenuName1.Properties.MaxLength = 200
        Me.txtMenuName1.Size = New System.Drawing.Size(353, 20)
        Me.txtMenuName1.TabIndex = 8
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl1.Location = New System.Drawing.Point(12, 15)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(69, 20)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Mã menu:"
        '
        'txtMenuID
        '
        Me.txtMenuID.EditValue = ""
        Me.txtMenuID.EnterMoveNextControl = True
        Me.txtMenuID.IsASCII = False
        Me.txtMenuID.IsCanEdit = True
        Me.txtMenuID.Location = New System.Drawing.Point(82, 15)
        Me.txtMenuID.Name = "txtMenuID"
        Me.txtMenuID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMenuID.Properties.Appearance.Options.UseFont = True
        Me.txtMenuID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMenuID.Properties.MaxLength = 10
        Me.txtMenuID.Size = New System.Drawing.Size(70, 20)
        Me.txtMenuID.TabIndex = 1
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl4.Location = New System.Drawing.Point(470, 38)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(69, 20)
        Me.LabelControl4.TabIndex = 20
        Me.LabelControl4.Text = "Tên menu 2:"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl5.Location = New System.Drawing.Point(12, 61)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(69, 20)
        Me.LabelControl5.TabIndex = 21
        Me.LabelControl5.Text = "Ghi chú:"
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl6.Location = New System.Drawing.Point(470, 61)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(69, 20)
        Me.LabelControl6.TabIndex = 22
        Me.LabelControl6.Text = "Ghi chú 2:"
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl8.Location = New System.Drawing.Point(12, 84)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(69, 20)
        Me.LabelControl8.TabIndex = 23
        Me.LabelControl8.Text = "Liên kết:"
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl9.Location = New System.Drawing.Point(470, 84)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(69, 20)
        Me.LabelControl9.TabIndex = 24
        Me.LabelControl9.Text = "Mã CZ:"
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.Options.UseFont = True
        Me.LabelControl10.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl10.Location = New System.Drawing.Point(12, 130)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(69, 20)
        Me.LabelControl10.TabIndex = 25
        Me.LabelControl10.Text = "Diễn giải:"
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Appearance.Options.UseFont = True
        Me.LabelControl11.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl11.Location = New System.Drawing.Point(470, 15)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(69, 20)
        Me.LabelControl11.TabIndex = 26
        Me.LabelControl11.Text = "Phân hệ:"
        '
        'txtMenuName2
        '
        Me.txtMenuName2.EditValue = ""
        Me.txtMenuName2.EnterMoveNextControl = True
        Me.txtMenuName2.IsASCII = False
        Me.txtMenuName2.IsCanEdit = True
        Me.txtMenuName2.Location = New System.Drawing.Point(546, 38)
        Me.txtMenuName2.Name = "txtMenuName2"
        Me.txtMenuName2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMenuName2.Properties.Appearance.Options.UseFont = True
        Me.txtMenuName2.Properties.MaxLength = 200
        Me.txtMenuName2.Size = New System.Drawing.Size(250, 20)
        Me.txtMenuName2.TabIndex = 27
        '
        'txtTooltip1
        '
        Me.txtTooltip1.EditValue = ""
        Me.txtTooltip1.EnterMoveNextControl = True
        Me.txtTooltip1.IsASCII = False
        Me.txtTooltip1.IsCanEdit = True
        Me.txtTooltip1.Location = New System.Drawing.Point(82, 61)
        Me.txtTooltip1.Name = "txtTooltip1"
        Me.txtTooltip1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTooltip1.Properties.Appearance.Options.UseFont = True
        Me.txtTooltip1.Properties.MaxLength = 200
        Me.txtTooltip1.Size = New System.Drawing.Size(353, 20)
        Me.txtTooltip1.TabIndex = 28
        '
        'txtTooltip2
        '
        Me.txtTooltip2.EditValue = ""
        Me.txtTooltip2.EnterMoveNextControl = True
        Me.txtTooltip2.IsASCII = False
        Me.txtTooltip2.IsCanEdit = True
        Me.txtTooltip2.Location = New System.Drawing.Point(546, 61)
        Me.txtTooltip2.Name = "txtTooltip2"
        Me.txtTooltip2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTooltip2.Properties.Appearance.Options.UseFont = True
        Me.txtTooltip2.Properties.MaxLength = 200
        Me.txtTooltip2.Size = New System.Drawing.Size(250, 20)
        Me.txtTooltip2.TabIndex = 29
        '
        'txtUrlLink
        '
        Me.txtUrlLink.EditValue = ""
        Me.txtUrlLink.EnterMoveNextControl = True
        Me.txtUrlLink.IsASCII = False
        Me.txtUrlLink.IsCanEdit = True
        Me.txtUrlLink.Location = New System.Drawing.Point(82, 84)
        Me.txtUrlLink.Name = "txtUrlLink"
        Me.txtUrlLink.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUrlLink.Properties.Appearance.Options.UseFont = True
        Me.txtUrlLink.Properties.MaxLength = 200
        Me.txtUrlLink.Size = New System.Drawing.Size(353, 20)
        Me.txtUrlLink.TabIndex = 30
        '
        'txtCZID
        '
        Me.txtCZID.EditValue = ""
        Me.txtCZID.EnterMoveNextControl = True
        Me.txtCZID.IsASCII = False
        Me.txtCZID.IsCanEdit = True
        Me.txtCZID.Location = New System.Drawing.Point(546, 84)
        Me.txtCZID.Name = "txtCZID"
        Me.txtCZID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCZID.Properties.Appearance.Options.UseFont = True
        Me.txtCZID.Properties.MaxLength = 10
        Me.txtCZID.Size = New System.Drawing.Size(70, 20)
        Me.txtCZID.TabIndex = 31
        '
        'txtRemark
        '
        Me.txtRemark.EditValue = ""
        Me.txtRemark.EnterMoveNextControl = True
        Me.txtRemark.IsASCII = False
        Me.txtRemark.IsCanEdit = True
        Me.txtRemark.Location = New System.Drawing.Point(82, 130)
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemark.Properties.Appearance.Options.UseFont = True
        Me.txtRemark.Properties.MaxLength = 200
        Me.txtRemark.Size = New System.Drawing.Size(714, 20)
        Me.txtRemark.TabIndex = 32
        '
        'chkIsParent
        '
        Me.chkIsParent.EnterMoveNextControl = True
        Me.chkIsParent.IsCanEdit = True
        Me.chkIsParent.Location = New System.Drawing.Point(82, 107)
        Me.chkIsParent.Name = "chkIsParent"
        Me.chkIsParent.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsParent.Properties.Appearance.Options.UseFont = True
        Me.chkIsParent.Properties.AutoHeight = False
        Me.chkIsParent.Properties.AutoWidth = True
        Me.chkIsParent.Properties.Caption = "Menu cha"
        Me.chkIsParent.Size = New System.Drawing.Size(66, 19)
        Me.chkIsParent.TabIndex = 33
        Me.chkIsParent.Value = CType(0, Byte)
        '
        'chkIsAdd
        '
        Me.chkIsAdd.EnterMoveNextControl = True
        Me.chkIsAdd.IsCanEdit = True
        Me.chkIsAdd.Location = New System.Drawing.Point(172, 107)
        Me.chkIsAdd.Name = "chkIsAdd"
        Me.chkIsAdd.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsAdd.Properties.Appearance.Options.UseFont = True
        Me.chkIsAdd.Properties.AutoHeight = False
        Me.chkIsAdd.Properties.AutoWidth = True
        Me.chkIsAdd.Properties.Caption = "Thêm"
        Me.chkIsAdd.Size = New System.Drawing.Size(66, 19)
        Me.chkIsAdd.TabIndex = 34
        Me.chkIsAdd.Value = CType(0, Byte)
        '
        'chkIsEdit
        '
        Me.chkIsEdit.EnterMoveNextControl = True
        Me.chkIsEdit.IsCanEdit = True
        Me.chkIsEdit.Location = New System.Drawing.Point(242, 107)
        Me.chkIsEdit.Name = "chkIsEdit"
        Me.chkIsEdit.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsEdit.Properties.Appearance.Options.UseFont = True
        Me.chkIsEdit.Properties.AutoHeight = False
        Me.chkIsEdit.Properties.AutoWidth = True
        Me.chkIsEdit.Properties.Caption = "Sửa"
        Me.chkIsEdit.Size = New System.Drawing.Size(66, 19)
        Me.chkIsEdit.TabIndex = 35
        Me.chkIsEdit.Value = CType(0, Byte)
        '
        'chkIsDel
        '
        Me.chkIsDel.EnterMoveNextControl = True
        Me.chkIsDel.IsCanEdit = True
        Me.chkIsDel.Location = New System.Drawing.Point(312, 107)
        Me.chkIsDel.Name = "chkIsDel"
        Me.chkIsDel.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsDel.Properties.Appearance.Options.UseFont = True
        Me.chkIsDel.Properties.AutoHeight = False
        Me.chkIsDel.Properties.AutoWidth = True
        Me.chkIsDel.Properties.Caption = "Xóa"
        Me.chkIsDel.Size = New System.Drawing.Size(66, 19)
        Me.chkIsDel.TabIndex = 36
        Me.chkIsDel.Value = CType(0, Byte)
        '
        'chkIsPrt
        '
        Me.chkIsPrt.EnterMoveNextControl = True
        Me.chkIsPrt.IsCanEdit = True
        Me.chkIsPrt.Location = New System.Drawing.Point(382, 107)
        Me.chkIsPrt.Name = "chkIsPrt"
        Me.chkIsPrt.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsPrt.Properties.Appearance.Options.UseFont = True
        Me.chkIsPrt.Properties.AutoHeight = False
        Me.chkIsPrt.Properties.AutoWidth = True
        Me.chkIsPrt.Properties.Caption = "In"
        Me.chkIsPrt.Size = New System.Drawing.Size(66, 19)
        Me.chkIsPrt.TabIndex = 37
        Me.chkIsPrt.Value = CType(0, Byte)
        '
        'chkIsAP
        '
        Me.chkIsAP.EnterMoveNextControl = True
        Me.chkIsAP.IsCanEdit = True
        Me.chkIsAP.Location = New System.Drawing.Point(452, 107)
        Me.chkIsAP.Name = "chkIsAP"
        Me.chkIsAP.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsAP.Properties.Appearance.Options.UseFont = True
        Me.chkIsAP.Properties.AutoHeight = False
        Me.chkIsAP.Properties.AutoWidth = True
        Me.chkIsAP.Properties.Caption = "Duyệt"
        Me.chkIsAP.Size = New System.Drawing.Size(66, 19)
        Me.chkIsAP.TabIndex = 38
        Me.chkIsAP.Value = CType(0, Byte)
        '
        'chkIsCL
        '
        Me.chkIsCL.EnterMoveNextControl = True
        Me.chkIsCL.IsCanEdit = True
        Me.chkIsCL.Location = New System.Drawing.Point(522, 107)
        Me.chkIsCL.Name = "chkIsCL"
        Me.chkIsCL.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsCL.Properties.Appearance.Options.UseFont = True
        Me.chkIsCL.Properties.AutoHeight = False
        Me.chkIsCL.Properties.AutoWidth = True
        Me.chkIsCL.Properties.Caption = "Đóng"
        Me.chkIsCL.Size = New System.Drawing.Size(66, 19)
        Me.chkIsCL.TabIndex = 39
        Me.chkIsCL.Value = CType(0, Byte)
        '
        'chkIsSPC
        '
        Me.chkIsSPC.EnterMoveNextControl = True
        Me.chkIsSPC.IsCanEdit = True
        Me.chkIsSPC.Location = New System.Drawing.Point(592, 107)
        Me.chkIsSPC.Name = "chkIsSPC"
        Me.chkIsSPC.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsSPC.Properties.Appearance.Options.UseFont = True
        Me.chkIsSPC.Properties.AutoHeight = False
        Me.chkIsSPC.Properties.AutoWidth = True
        Me.chkIsSPC.Properties.Caption = "Đặc biệt"
        Me.chkIsSPC.Size = New System.Drawing.Size(66, 19)
        Me.chkIsSPC.TabIndex = 40
        Me.chkIsSPC.Value = CType(0, Byte)
        '
        'cmbModuleID
        '
        Me.cmbModuleID.EnterMoveNextControl = True
        Me.cmbModuleID.IsCanEdit = False
        Me.cmbModuleID.Location = New System.Drawing.Point(546, 15)
        Me.cmbModuleID.Name = "cmbModuleID"
        Me.cmbModuleID.Size = New System.Drawing.Size(100, 20)
        Me.cmbModuleID.TabIndex = 41
        '
        'TreeList1
        '
        Me.TreeList1.Location = New System.Drawing.Point(38, 155)
        Me.TreeList1.Name = "TreeList1"
        Me.TreeList1.Size = New System.Drawing.Size(400, 92)
        Me.TreeList1.TabIndex = 2
        '
        'AD_frmMenuEditor
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(812, 600)
        Me.Controls.Add(Me.TreeList1)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Controls.Add(Me.JS_PanelControl2)
        Me.Name = "AD_frmMenuEditor"
        Me.Text = "Hiệu chỉnh menu hệ thống"
        CType(Me.JS_PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl2.ResumeLayout(False)
        CType(Me.nudiRow.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtParentID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMenuName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMenuID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMenuName2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTooltip1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTooltip2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUrlLink.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCZID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsParent.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsAdd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsDel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsPrt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsAP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsCL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsSPC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbModuleID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TreeList1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents JS_PanelControl2 As Libs.JS_PanelControl
    Friend WithEvents LabelControl2 As Libs.JS_Label
    Friend WithEvents txtMenuName1 As Libs.JS_TextBox
    Friend WithEvents LabelControl1 As Libs.JS_Label
    Friend WithEvents txtMenuID As Libs.JS_TextBox
    Friend WithEvents LabelControl3 As Libs.JS_Label
    Friend WithEvents txtParentID As Libs.JS_TextBox
    Friend WithEvents LabelControl7 As Libs.JS_Label
    Friend WithEvents nudiRow As Libs.JS_CalcEdit
    Friend WithEvents TreeList1 As DevExpress.XtraTreeList.TreeList
    Friend WithEvents btnOrder As Libs.JS_Button
    Friend WithEvents LabelControl4 As Libs.JS_Label
    Friend WithEvents LabelControl5 As Libs.JS_Label
    Friend WithEvents LabelControl6 As Libs.JS_Label
    Friend WithEvents LabelControl8 As Libs.JS_Label
    Friend WithEvents LabelControl9 As Libs.JS_Label
    Friend WithEvents LabelControl10 As Libs.JS_Label
    Friend WithEvents LabelControl11 As Libs.JS_Label
    Friend WithEvents txtMenuName2 As Libs.JS_TextBox
    Friend WithEvents txtTooltip1 As Libs.JS_TextBox
    Friend WithEvents txtTooltip2 As Libs.JS_TextBox
    Friend WithEvents txtUrlLink As Libs.JS_TextBox
    Friend WithEvents txtCZID As Libs.JS_TextBox
    Friend WithEvents txtRemark As Libs.JS_TextBox
    Friend WithEvents chkIsParent As Libs.JS_CheckBox
    Friend WithEvents chkIsAdd As Libs.JS_CheckBox
    Friend WithEvents chkIsEdit As Libs.JS_CheckBox
    Friend WithEvents chkIsDel As Libs.JS_CheckBox
    Friend WithEvents chkIsPrt As Libs.JS_CheckBox
    Friend WithEvents chkIsAP As Libs.JS_CheckBox
    Friend WithEvents chkIsCL As Libs.JS_CheckBox
    Friend WithEvents chkIsSPC As Libs.JS_CheckBox
    Friend WithEvents cmbModuleID As Libs.JS_Combo
End Class
