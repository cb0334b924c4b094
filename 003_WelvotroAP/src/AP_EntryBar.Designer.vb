<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AP_EntryBar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AP_EntryBar))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.JS_GroupControl2 = New Welvotro.Libs.JS_GroupControl()
        Me.dgcApp = New Welvotro.Libs.JS_GridControl()
        Me.dgvApp = New Welvotro.Libs.JS_GridView()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.btnMsg = New Welvotro.Libs.JS_Button()
        Me.btnFiles = New Welvotro.Libs.JS_Button()
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.btnApproval = New Welvotro.Libs.JS_Button()
        Me.btnMultiCL = New Welvotro.Libs.JS_Button()
        Me.btniApp = New Welvotro.Libs.JS_Button()
        Me.cldCreatedDate = New Welvotro.Libs.JS_DateEdit()
        Me.txtCreatorID = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.LabelControl7 = New Welvotro.Libs.JS_Label()
        Me.cmbiApp = New Welvotro.Libs.JS_Combo()
        Me.btnCL = New Welvotro.Libs.JS_Button()
        Me.btnOP = New Welvotro.Libs.JS_Button()
        Me.cmbiClosed = New Welvotro.Libs.JS_Combo()
        Me.cldDocumentDate = New Welvotro.Libs.JS_DateEdit()
        Me.txtDocumentID = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.txtiClosedText = New Welvotro.Libs.JS_TextBox()
        Me.txtiAppText = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        CType(Me.JS_GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl2.SuspendLayout()
        CType(Me.dgcApp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvApp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.cldCreatedDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldCreatedDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCreatorID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiApp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiClosed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDocumentDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDocumentDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDocumentID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtiClosedText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtiAppText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Location = New System.Drawing.Point(0, 238)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(250, 5)
        Me.Label1.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label2.Location = New System.Drawing.Point(0, 354)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(250, 5)
        Me.Label2.TabIndex = 4
        '
        'JS_GroupControl2
        '
        Me.JS_GroupControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_GroupControl2.Appearance.Options.UseFont = True
        Me.JS_GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.JS_GroupControl2.Controls.Add(Me.dgcApp)
        Me.JS_GroupControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_GroupControl2.IsCanEdit = False
        Me.JS_GroupControl2.Location = New System.Drawing.Point(0, 243)
        Me.JS_GroupControl2.Name = "JS_GroupControl2"
        Me.JS_GroupControl2.Size = New System.Drawing.Size(250, 111)
        Me.JS_GroupControl2.TabIndex = 2
        Me.JS_GroupControl2.Text = "Nhật ký Xét duyệt"
        Me.JS_GroupControl2.Value = CType(0, Byte)
        '
        'dgcApp
        '
        Me.dgcApp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcApp.Location = New System.Drawing.Point(2, 21)
        Me.dgcApp.MainView = Me.dgvApp
        Me.dgcApp.Name = "dgcApp"
        Me.dgcApp.Size = New System.Drawing.Size(246, 88)
        Me.dgcApp.TabIndex = 0
        Me.dgcApp.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvApp})
        '
        'dgvApp
        '
        Me.dgvApp.GridControl = Me.dgcApp
        Me.dgvApp.Name = "dgvApp"
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.btnMsg)
        Me.JS_PanelControl1.Controls.Add(Me.btnFiles)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(0, 359)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(250, 41)
        Me.JS_PanelControl1.TabIndex = 3
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'btnMsg
        '
        Me.btnMsg.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMsg.Appearance.Options.UseFont = True
        Me.btnMsg.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnMsg.ImageOptions.Image = CType(resources.GetObject("btnMsg.ImageOptions.Image"), System.Drawing.Image)
        Me.btnMsg.IsCanEdit = False
        Me.btnMsg.Location = New System.Drawing.Point(152, 8)
        Me.btnMsg.MenuStrip = Nothing
        Me.btnMsg.Name = "btnMsg"
        Me.btnMsg.Size = New System.Drawing.Size(83, 25)
        Me.btnMsg.TabIndex = 1
        Me.btnMsg.Text = "Tin nhắn"
        '
        'btnFiles
        '
        Me.btnFiles.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFiles.Appearance.Options.UseFont = True
        Me.btnFiles.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnFiles.ImageOptions.Image = CType(resources.GetObject("btnFiles.ImageOptions.Image"), System.Drawing.Image)
        Me.btnFiles.IsCanEdit = False
        Me.btnFiles.Location = New System.Drawing.Point(82, 8)
        Me.btnFiles.MenuStrip = Nothing
        Me.btnFiles.Name = "btnFiles"
        Me.btnFiles.Size = New System.Drawing.Size(64, 25)
        Me.btnFiles.TabIndex = 0
        Me.btnFiles.Text = "Tài liệu"
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_GroupControl1.Appearance.Options.UseFont = True
        Me.JS_GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label1)
        Me.JS_GroupControl1.Controls.Add(Me.btnApproval)
        Me.JS_GroupControl1.Controls.Add(Me.btnMultiCL)
        Me.JS_GroupControl1.Controls.Add(Me.btniApp)
        Me.JS_GroupControl1.Controls.Add(Me.cldCreatedDate)
        Me.JS_GroupControl1.Controls.Add(Me.txtCreatorID)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl6)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl7)
        Me.JS_GroupControl1.Controls.Add(Me.cmbiApp)
        Me.JS_GroupControl1.Controls.Add(Me.btnCL)
        Me.JS_GroupControl1.Controls.Add(Me.btnOP)
        Me.JS_GroupControl1.Controls.Add(Me.cmbiClosed)
        Me.JS_GroupControl1.Controls.Add(Me.cldDocumentDate)
        Me.JS_GroupControl1.Controls.Add(Me.txtDocumentID)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl2)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl1)
        Me.JS_GroupControl1.Controls.Add(Me.txtiClosedText)
        Me.JS_GroupControl1.Controls.Add(Me.txtiAppText)
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(250, 238)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Text = "Tình trạng"
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'btnApproval
        '
        Me.btnApproval.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnApproval.Appearance.Options.UseFont = True
        Me.btnApproval.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnApproval.ImageOptions.Image = My.Resources.Resources.editrangepermission_16x16
        Me.btnApproval.IsCanEdit = False
        Me.btnApproval.Location = New System.Drawing.Point(82, 204)
        Me.btnApproval.MenuStrip = Nothing
        Me.btnApproval.Name = "btnApproval"
        Me.btnApproval.Size = New System.Drawing.Size(83, 23)
        Me.btnApproval.TabIndex = 16
        Me.btnApproval.TabStop = False
        Me.btnApproval.Text = "Xét duyệt"
        Me.btnApproval.ToolTip = "Click để cập lại tình trạng xét duyệt."
        '
        'btnMultiCL
        '
        Me.btnMultiCL.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMultiCL.Appearance.Options.UseFont = True
        Me.btnMultiCL.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnMultiCL.IsCanEdit = False
        Me.btnMultiCL.Location = New System.Drawing.Point(15, 130)
        Me.btnMultiCL.MenuStrip = Nothing
        Me.btnMultiCL.Name = "btnMultiCL"
        Me.btnMultiCL.Size = New System.Drawing.Size(64, 20)
        Me.btnMultiCL.TabIndex = 8
        Me.btnMultiCL.TabStop = False
        Me.btnMultiCL.Text = "Tình trạng"
        Me.btnMultiCL.ToolTip = "Đóng/Mở chứng từ hàng loạt"
        '
        'btniApp
        '
        Me.btniApp.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btniApp.Appearance.Options.UseFont = True
        Me.btniApp.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btniApp.ImageOptions.Image = My.Resources.Resources.convert_16x16
        Me.btniApp.IsCanEdit = False
        Me.btniApp.Location = New System.Drawing.Point(171, 204)
        Me.btniApp.MenuStrip = Nothing
        Me.btniApp.Name = "btniApp"
        Me.btniApp.Size = New System.Drawing.Size(25, 23)
        Me.btniApp.TabIndex = 17
        Me.btniApp.TabStop = False
        Me.btniApp.ToolTip = "Click để cập lại tình trạng xét duyệt."
        '
        'cldCreatedDate
        '
        Me.cldCreatedDate.EditValue = New Date(CType(0, Long))
        Me.cldCreatedDate.Enabled = False
        Me.cldCreatedDate.EnterMoveNextControl = True
        Me.cldCreatedDate.IsCanEdit = False
        Me.cldCreatedDate.Location = New System.Drawing.Point(82, 99)
        Me.cldCreatedDate.Name = "cldCreatedDate"
        Me.cldCreatedDate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldCreatedDate.Properties.Appearance.Options.UseFont = True
        Me.cldCreatedDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldCreatedDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldCreatedDate.Properties.DisplayFormat.FormatString = "dd/MM/yyyy HH:mm tt"
        Me.cldCreatedDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.cldCreatedDate.Size = New System.Drawing.Size(153, 20)
        Me.cldCreatedDate.TabIndex = 7
        '
        'txtCreatorID
        '
        Me.txtCreatorID.EditValue = ""
        Me.txtCreatorID.Enabled = False
        Me.txtCreatorID.EnterMoveNextControl = True
        Me.txtCreatorID.IsASCII = False
        Me.txtCreatorID.IsCanEdit = False
        Me.txtCreatorID.Location = New System.Drawing.Point(82, 76)
        Me.txtCreatorID.Name = "txtCreatorID"
        Me.txtCreatorID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCreatorID.Properties.Appearance.Options.UseFont = True
        Me.txtCreatorID.Size = New System.Drawing.Size(153, 20)
        Me.txtCreatorID.TabIndex = 5
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Location = New System.Drawing.Point(15, 103)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(62, 14)
        Me.LabelControl6.TabIndex = 6
        Me.LabelControl6.Text = "Ngày nhập:"
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Location = New System.Drawing.Point(15, 80)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(67, 14)
        Me.LabelControl7.TabIndex = 4
        Me.LabelControl7.Text = "Người nhập:"
        '
        'cmbiApp
        '
        Me.cmbiApp.ComboID = ""
        Me.cmbiApp.DataSource = Nothing
        Me.cmbiApp.EditValue = ""
        Me.cmbiApp.Enabled = False
        Me.cmbiApp.EnterMoveNextControl = True
        Me.cmbiApp.IsCanEdit = False
        Me.cmbiApp.IsMenuHide = False
        Me.cmbiApp.Location = New System.Drawing.Point(49, 154)
        Me.cmbiApp.MenuID = ""
        Me.cmbiApp.Name = "cmbiApp"
        Me.cmbiApp.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiApp.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiApp.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbiApp.Properties.Appearance.Options.UseFont = True
        Me.cmbiApp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiApp.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbiApp.Size = New System.Drawing.Size(30, 20)
        Me.cmbiApp.TabIndex = 11
        '
        'btnCL
        '
        Me.btnCL.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCL.Appearance.Options.UseFont = True
        Me.btnCL.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCL.ImageOptions.Image = CType(resources.GetObject("btnCL.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCL.IsCanEdit = False
        Me.btnCL.Location = New System.Drawing.Point(152, 153)
        Me.btnCL.MenuStrip = Nothing
        Me.btnCL.Name = "btnCL"
        Me.btnCL.Size = New System.Drawing.Size(83, 23)
        Me.btnCL.TabIndex = 13
        Me.btnCL.Text = "Đóng"
        '
        'btnOP
        '
        Me.btnOP.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOP.Appearance.Options.UseFont = True
        Me.btnOP.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnOP.ImageOptions.Image = CType(resources.GetObject("btnOP.ImageOptions.Image"), System.Drawing.Image)
        Me.btnOP.IsCanEdit = False
        Me.btnOP.Location = New System.Drawing.Point(82, 153)
        Me.btnOP.MenuStrip = Nothing
        Me.btnOP.Name = "btnOP"
        Me.btnOP.Size = New System.Drawing.Size(64, 23)
        Me.btnOP.TabIndex = 12
        Me.btnOP.Text = "Mở"
        '
        'cmbiClosed
        '
        Me.cmbiClosed.ComboID = ""
        Me.cmbiClosed.DataSource = Nothing
        Me.cmbiClosed.EditValue = ""
        Me.cmbiClosed.Enabled = False
        Me.cmbiClosed.EnterMoveNextControl = True
        Me.cmbiClosed.IsCanEdit = False
        Me.cmbiClosed.IsMenuHide = False
        Me.cmbiClosed.Location = New System.Drawing.Point(15, 154)
        Me.cmbiClosed.MenuID = ""
        Me.cmbiClosed.Name = "cmbiClosed"
        Me.cmbiClosed.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiClosed.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiClosed.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbiClosed.Properties.Appearance.Options.UseFont = True
        Me.cmbiClosed.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiClosed.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbiClosed.Size = New System.Drawing.Size(30, 20)
        Me.cmbiClosed.TabIndex = 10
        '
        'cldDocumentDate
        '
        Me.cldDocumentDate.EditValue = New Date(2016, 12, 27, 0, 0, 0, 0)
        Me.cldDocumentDate.Enabled = False
        Me.cldDocumentDate.EnterMoveNextControl = True
        Me.cldDocumentDate.IsCanEdit = False
        Me.cldDocumentDate.Location = New System.Drawing.Point(82, 53)
        Me.cldDocumentDate.Name = "cldDocumentDate"
        Me.cldDocumentDate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldDocumentDate.Properties.Appearance.Options.UseFont = True
        Me.cldDocumentDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDocumentDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDocumentDate.Size = New System.Drawing.Size(153, 20)
        Me.cldDocumentDate.TabIndex = 3
        '
        'txtDocumentID
        '
        Me.txtDocumentID.EditValue = ""
        Me.txtDocumentID.Enabled = False
        Me.txtDocumentID.EnterMoveNextControl = True
        Me.txtDocumentID.IsASCII = False
        Me.txtDocumentID.IsCanEdit = False
        Me.txtDocumentID.Location = New System.Drawing.Point(82, 30)
        Me.txtDocumentID.Name = "txtDocumentID"
        Me.txtDocumentID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDocumentID.Properties.Appearance.Options.UseFont = True
        Me.txtDocumentID.Size = New System.Drawing.Size(153, 20)
        Me.txtDocumentID.TabIndex = 1
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Location = New System.Drawing.Point(15, 57)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(58, 14)
        Me.LabelControl2.TabIndex = 2
        Me.LabelControl2.Text = "Ngày c.từ:"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(15, 34)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(57, 14)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Chứng từ:"
        '
        'txtiClosedText
        '
        Me.txtiClosedText.EditValue = ""
        Me.txtiClosedText.Enabled = False
        Me.txtiClosedText.EnterMoveNextControl = True
        Me.txtiClosedText.IsASCII = False
        Me.txtiClosedText.IsCanEdit = False
        Me.txtiClosedText.Location = New System.Drawing.Point(82, 130)
        Me.txtiClosedText.Name = "txtiClosedText"
        Me.txtiClosedText.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtiClosedText.Properties.Appearance.Options.UseFont = True
        Me.txtiClosedText.Size = New System.Drawing.Size(153, 20)
        Me.txtiClosedText.TabIndex = 9
        '
        'txtiAppText
        '
        Me.txtiAppText.EditValue = ""
        Me.txtiAppText.Enabled = False
        Me.txtiAppText.EnterMoveNextControl = True
        Me.txtiAppText.IsASCII = False
        Me.txtiAppText.IsCanEdit = False
        Me.txtiAppText.Location = New System.Drawing.Point(82, 181)
        Me.txtiAppText.Name = "txtiAppText"
        Me.txtiAppText.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtiAppText.Properties.Appearance.Options.UseFont = True
        Me.txtiAppText.Size = New System.Drawing.Size(153, 20)
        Me.txtiAppText.TabIndex = 15
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(15, 184)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(59, 14)
        Me.JS_Label1.TabIndex = 14
        Me.JS_Label1.Text = "Xét duyệt:"
        '
        'AP_EntryBar
        '
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.JS_GroupControl2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Name = "AP_EntryBar"
        Me.Size = New System.Drawing.Size(250, 400)
        CType(Me.JS_GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl2.ResumeLayout(False)
        CType(Me.dgcApp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvApp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        Me.JS_GroupControl1.PerformLayout()
        CType(Me.cldCreatedDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldCreatedDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCreatorID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiApp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiClosed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDocumentDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDocumentDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDocumentID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtiClosedText.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtiAppText.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_GroupControl1 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents cldDocumentDate As Welvotro.Libs.JS_DateEdit
    Friend WithEvents txtDocumentID As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl2 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
    Friend WithEvents txtiClosedText As Welvotro.Libs.JS_TextBox
    Friend WithEvents cmbiClosed As Welvotro.Libs.JS_Combo
    Friend WithEvents btnCL As Welvotro.Libs.JS_Button
    Friend WithEvents btnOP As Welvotro.Libs.JS_Button
    Friend WithEvents txtiAppText As Welvotro.Libs.JS_TextBox
    Friend WithEvents cmbiApp As Welvotro.Libs.JS_Combo
    Friend WithEvents JS_GroupControl2 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnFiles As Welvotro.Libs.JS_Button
    Friend WithEvents btnMsg As Welvotro.Libs.JS_Button
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents cldCreatedDate As Welvotro.Libs.JS_DateEdit
    Friend WithEvents txtCreatorID As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl6 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl7 As Welvotro.Libs.JS_Label
    Friend WithEvents dgcApp As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvApp As Welvotro.Libs.JS_GridView
    Friend WithEvents btniApp As Welvotro.Libs.JS_Button
    Friend WithEvents btnMultiCL As Welvotro.Libs.JS_Button
    Friend WithEvents btnApproval As Welvotro.Libs.JS_Button
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
End Class
