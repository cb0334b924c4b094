<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class YP_frmDailyScheAdd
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(YP_frmDailyScheAdd))
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.txtNoted3 = New Welvotro.Libs.JS_MemoText()
        Me.lblNoted3 = New Welvotro.Libs.JS_Label()
        Me.txtNoted2 = New Welvotro.Libs.JS_MemoText()
        Me.lblNoted2 = New Welvotro.Libs.JS_Label()
        Me.btnCalc = New Welvotro.Libs.JS_Button()
        Me.txtNoted1 = New Welvotro.Libs.JS_MemoText()
        Me.lblNoted1 = New Welvotro.Libs.JS_Label()
        Me.JS_Label9 = New Welvotro.Libs.JS_Label()
        Me.txtSOID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label8 = New Welvotro.Libs.JS_Label()
        Me.txtAbcID = New Welvotro.Libs.JS_TextBox()
        Me.txtItemName1 = New Welvotro.Libs.JS_MemoText()
        Me.txtMOfRowID = New Welvotro.Libs.JS_TextBox()
        Me.txtRemark = New Welvotro.Libs.JS_MemoText()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.nudQtyUM1 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label7 = New Welvotro.Libs.JS_Label()
        Me.btnData = New Welvotro.Libs.JS_Button()
        Me.txtMOID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label6 = New Welvotro.Libs.JS_Label()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.slkItemID = New Welvotro.Libs.JS_Search()
        Me.dgvItemID = New Welvotro.Libs.JS_GridView()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.cldTime2 = New DevExpress.XtraEditors.TimeEdit()
        Me.cldTime1 = New DevExpress.XtraEditors.TimeEdit()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.cldWorkDate = New Welvotro.Libs.JS_DateEdit()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.txtMachineName1 = New Welvotro.Libs.JS_TextBox()
        Me.txtMachineID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.dgcDetail = New Welvotro.Libs.JS_GridControl()
        Me.dgbDetail = New Welvotro.Libs.JS_GridBand()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtNoted3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNoted2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNoted1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSOID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAbcID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMOfRowID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudQtyUM1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMOID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItemID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldTime2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldTime1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldWorkDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldWorkDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMachineName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMachineID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgbDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.txtNoted3)
        Me.JS_PanelControl1.Controls.Add(Me.lblNoted3)
        Me.JS_PanelControl1.Controls.Add(Me.txtNoted2)
        Me.JS_PanelControl1.Controls.Add(Me.lblNoted2)
        Me.JS_PanelControl1.Controls.Add(Me.btnCalc)
        Me.JS_PanelControl1.Controls.Add(Me.txtNoted1)
        Me.JS_PanelControl1.Controls.Add(Me.lblNoted1)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label9)
        Me.JS_PanelControl1.Controls.Add(Me.txtSOID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label8)
        Me.JS_PanelControl1.Controls.Add(Me.txtAbcID)
        Me.JS_PanelControl1.Controls.Add(Me.txtItemName1)
        Me.JS_PanelControl1.Controls.Add(Me.txtMOfRowID)
        Me.JS_PanelControl1.Controls.Add(Me.txtRemark)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl2)
        Me.JS_PanelControl1.Controls.Add(Me.nudQtyUM1)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label7)
        Me.JS_PanelControl1.Controls.Add(Me.btnData)
        Me.JS_PanelControl1.Controls.Add(Me.txtMOID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label6)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label5)
        Me.JS_PanelControl1.Controls.Add(Me.slkItemID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label4)
        Me.JS_PanelControl1.Controls.Add(Me.cldTime2)
        Me.JS_PanelControl1.Controls.Add(Me.cldTime1)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Controls.Add(Me.cldWorkDate)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.txtMachineName1)
        Me.JS_PanelControl1.Controls.Add(Me.txtMachineID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(992, 153)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'txtNoted3
        '
        Me.txtNoted3.EditValue = ""
        Me.txtNoted3.EnterMoveNextControl = True
        Me.txtNoted3.IsCanEdit = True
        Me.txtNoted3.Location = New System.Drawing.Point(697, 103)
        Me.txtNoted3.Name = "txtNoted3"
        Me.txtNoted3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNoted3.Properties.Appearance.Options.UseFont = True
        Me.txtNoted3.Properties.MaxLength = 250
        Me.txtNoted3.Size = New System.Drawing.Size(200, 40)
        Me.txtNoted3.TabIndex = 30
        Me.txtNoted3.ToolTip = "Nhấn giữ Ctrl+Enter để xuống dòng."
        Me.txtNoted3.Visible = False
        '
        'lblNoted3
        '
        Me.lblNoted3.Location = New System.Drawing.Point(624, 116)
        Me.lblNoted3.Name = "lblNoted3"
        Me.lblNoted3.Size = New System.Drawing.Size(41, 14)
        Me.lblNoted3.TabIndex = 29
        Me.lblNoted3.Text = "Noted3"
        Me.lblNoted3.Visible = False
        '
        'txtNoted2
        '
        Me.txtNoted2.EditValue = ""
        Me.txtNoted2.EnterMoveNextControl = True
        Me.txtNoted2.IsCanEdit = True
        Me.txtNoted2.Location = New System.Drawing.Point(697, 60)
        Me.txtNoted2.Name = "txtNoted2"
        Me.txtNoted2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNoted2.Properties.Appearance.Options.UseFont = True
        Me.txtNoted2.Properties.MaxLength = 250
        Me.txtNoted2.Size = New System.Drawing.Size(200, 40)
        Me.txtNoted2.TabIndex = 28
        Me.txtNoted2.ToolTip = "Nhấn giữ Ctrl+Enter để xuống dòng."
        Me.txtNoted2.Visible = False
        '
        'lblNoted2
        '
        Me.lblNoted2.Location = New System.Drawing.Point(624, 73)
        Me.lblNoted2.Name = "lblNoted2"
        Me.lblNoted2.Size = New System.Drawing.Size(41, 14)
        Me.lblNoted2.TabIndex = 27
        Me.lblNoted2.Text = "Noted2"
        Me.lblNoted2.Visible = False
        '
        'btnCalc
        '
        Me.btnCalc.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalc.Appearance.Options.UseFont = True
        Me.btnCalc.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCalc.ImageOptions.Image = Global.Welvotro.YP.My.Resources.Resources.addcalculatedfield_16x16
        Me.btnCalc.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnCalc.IsCanEdit = False
        Me.btnCalc.Location = New System.Drawing.Point(590, 45)
        Me.btnCalc.MenuStrip = Nothing
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(22, 20)
        Me.btnCalc.TabIndex = 24
        Me.btnCalc.ToolTip = "Tính số lượng cần chạy dựa vào thời gian + năng suất máy"
        '
        'txtNoted1
        '
        Me.txtNoted1.EditValue = ""
        Me.txtNoted1.EnterMoveNextControl = True
        Me.txtNoted1.IsCanEdit = True
        Me.txtNoted1.Location = New System.Drawing.Point(697, 17)
        Me.txtNoted1.Name = "txtNoted1"
        Me.txtNoted1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNoted1.Properties.Appearance.Options.UseFont = True
        Me.txtNoted1.Properties.MaxLength = 250
        Me.txtNoted1.Size = New System.Drawing.Size(200, 40)
        Me.txtNoted1.TabIndex = 26
        Me.txtNoted1.ToolTip = "Nhấn giữ Ctrl+Enter để xuống dòng."
        Me.txtNoted1.Visible = False
        '
        'lblNoted1
        '
        Me.lblNoted1.Location = New System.Drawing.Point(624, 30)
        Me.lblNoted1.Name = "lblNoted1"
        Me.lblNoted1.Size = New System.Drawing.Size(41, 14)
        Me.lblNoted1.TabIndex = 25
        Me.lblNoted1.Text = "Noted1"
        Me.lblNoted1.Visible = False
        '
        'JS_Label9
        '
        Me.JS_Label9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label9.Appearance.Options.UseFont = True
        Me.JS_Label9.Location = New System.Drawing.Point(443, 60)
        Me.JS_Label9.Name = "JS_Label9"
        Me.JS_Label9.Size = New System.Drawing.Size(46, 14)
        Me.JS_Label9.TabIndex = 20
        Me.JS_Label9.Text = "Đến giờ:"
        '
        'txtSOID
        '
        Me.txtSOID.EditValue = ""
        Me.txtSOID.EnterMoveNextControl = True
        Me.txtSOID.IsASCII = True
        Me.txtSOID.IsCanEdit = False
        Me.txtSOID.Location = New System.Drawing.Point(80, 34)
        Me.txtSOID.Name = "txtSOID"
        Me.txtSOID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSOID.Properties.Appearance.Options.UseFont = True
        Me.txtSOID.Properties.MaxLength = 15
        Me.txtSOID.Size = New System.Drawing.Size(160, 20)
        Me.txtSOID.TabIndex = 4
        '
        'JS_Label8
        '
        Me.JS_Label8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label8.Appearance.Options.UseFont = True
        Me.JS_Label8.Location = New System.Drawing.Point(16, 37)
        Me.JS_Label8.Name = "JS_Label8"
        Me.JS_Label8.Size = New System.Drawing.Size(57, 14)
        Me.JS_Label8.TabIndex = 3
        Me.JS_Label8.Text = "Đơn hàng:"
        '
        'txtAbcID
        '
        Me.txtAbcID.EditValue = ""
        Me.txtAbcID.Enabled = False
        Me.txtAbcID.EnterMoveNextControl = True
        Me.txtAbcID.IsASCII = False
        Me.txtAbcID.IsCanEdit = False
        Me.txtAbcID.Location = New System.Drawing.Point(323, 57)
        Me.txtAbcID.Name = "txtAbcID"
        Me.txtAbcID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAbcID.Properties.Appearance.Options.UseFont = True
        Me.txtAbcID.Size = New System.Drawing.Size(110, 20)
        Me.txtAbcID.TabIndex = 11
        '
        'txtItemName1
        '
        Me.txtItemName1.EditValue = ""
        Me.txtItemName1.Enabled = False
        Me.txtItemName1.EnterMoveNextControl = True
        Me.txtItemName1.IsCanEdit = False
        Me.txtItemName1.Location = New System.Drawing.Point(80, 103)
        Me.txtItemName1.Name = "txtItemName1"
        Me.txtItemName1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemName1.Properties.Appearance.Options.UseFont = True
        Me.txtItemName1.Properties.MaxLength = 250
        Me.txtItemName1.Size = New System.Drawing.Size(353, 40)
        Me.txtItemName1.TabIndex = 15
        Me.txtItemName1.ToolTip = "Nhấn giữ Ctrl+Enter để xuống dòng."
        '
        'txtMOfRowID
        '
        Me.txtMOfRowID.EditValue = ""
        Me.txtMOfRowID.Enabled = False
        Me.txtMOfRowID.EnterMoveNextControl = True
        Me.txtMOfRowID.IsASCII = False
        Me.txtMOfRowID.IsCanEdit = False
        Me.txtMOfRowID.Location = New System.Drawing.Point(16, 113)
        Me.txtMOfRowID.Name = "txtMOfRowID"
        Me.txtMOfRowID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMOfRowID.Properties.Appearance.Options.UseFont = True
        Me.txtMOfRowID.Size = New System.Drawing.Size(33, 20)
        Me.txtMOfRowID.TabIndex = 14
        '
        'txtRemark
        '
        Me.txtRemark.EditValue = ""
        Me.txtRemark.EnterMoveNextControl = True
        Me.txtRemark.IsCanEdit = True
        Me.txtRemark.Location = New System.Drawing.Point(443, 103)
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemark.Properties.Appearance.Options.UseFont = True
        Me.txtRemark.Properties.MaxLength = 250
        Me.txtRemark.Size = New System.Drawing.Size(144, 40)
        Me.txtRemark.TabIndex = 23
        Me.txtRemark.ToolTip = "Nhấn giữ Ctrl+Enter để xuống dòng."
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(443, 86)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(45, 14)
        Me.LabelControl2.TabIndex = 22
        Me.LabelControl2.Text = "Ghi chú:"
        '
        'nudQtyUM1
        '
        Me.nudQtyUM1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudQtyUM1.Enabled = False
        Me.nudQtyUM1.EnterMoveNextControl = True
        Me.nudQtyUM1.FormatString = "N2"
        Me.nudQtyUM1.IsCanEdit = False
        Me.nudQtyUM1.Location = New System.Drawing.Point(347, 80)
        Me.nudQtyUM1.MaxValue = New Decimal(New Integer() {1, 0, 0, Integer.MinValue})
        Me.nudQtyUM1.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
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
        Me.nudQtyUM1.Size = New System.Drawing.Size(86, 20)
        Me.nudQtyUM1.TabIndex = 13
        Me.nudQtyUM1.Tag = "QtyUM1"
        Me.nudQtyUM1.ToolTip = "Số lượng cần chạy (theo đvt 1)"
        '
        'JS_Label7
        '
        Me.JS_Label7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label7.Appearance.Options.UseFont = True
        Me.JS_Label7.Location = New System.Drawing.Point(269, 83)
        Me.JS_Label7.Name = "JS_Label7"
        Me.JS_Label7.Size = New System.Drawing.Size(74, 14)
        Me.JS_Label7.TabIndex = 12
        Me.JS_Label7.Text = "Số lượng (1):"
        '
        'btnData
        '
        Me.btnData.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnData.Appearance.Options.UseFont = True
        Me.btnData.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnData.ImageOptions.Image = Global.Welvotro.YP.My.Resources.Resources.addcalculatedfield_16x16
        Me.btnData.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnData.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnData.IsCanEdit = True
        Me.btnData.Location = New System.Drawing.Point(243, 34)
        Me.btnData.MenuStrip = Nothing
        Me.btnData.Name = "btnData"
        Me.btnData.Size = New System.Drawing.Size(20, 66)
        Me.btnData.TabIndex = 9
        '
        'txtMOID
        '
        Me.txtMOID.EditValue = ""
        Me.txtMOID.EnterMoveNextControl = True
        Me.txtMOID.IsASCII = True
        Me.txtMOID.IsCanEdit = False
        Me.txtMOID.Location = New System.Drawing.Point(80, 57)
        Me.txtMOID.Name = "txtMOID"
        Me.txtMOID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMOID.Properties.Appearance.Options.UseFont = True
        Me.txtMOID.Properties.MaxLength = 15
        Me.txtMOID.Size = New System.Drawing.Size(160, 20)
        Me.txtMOID.TabIndex = 6
        '
        'JS_Label6
        '
        Me.JS_Label6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label6.Appearance.Options.UseFont = True
        Me.JS_Label6.Location = New System.Drawing.Point(16, 60)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(49, 14)
        Me.JS_Label6.TabIndex = 5
        Me.JS_Label6.Text = "Lệnh SX:"
        '
        'JS_Label5
        '
        Me.JS_Label5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label5.Appearance.Options.UseFont = True
        Me.JS_Label5.Location = New System.Drawing.Point(269, 60)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(52, 14)
        Me.JS_Label5.TabIndex = 10
        Me.JS_Label5.Text = "Phân loại:"
        '
        'slkItemID
        '
        Me.slkItemID.EnterMoveNextControl = True
        Me.slkItemID.IsCanEdit = True
        Me.slkItemID.IsMenuHide = False
        Me.slkItemID.Location = New System.Drawing.Point(80, 80)
        Me.slkItemID.Name = "slkItemID"
        Me.slkItemID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkItemID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkItemID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkItemID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkItemID.Properties.NullText = ""
        Me.slkItemID.Properties.PopupView = Me.dgvItemID
        Me.slkItemID.Properties.ShowClearButton = False
        Me.slkItemID.Properties.ShowNullValuePrompt = CType(5, DevExpress.XtraEditors.ShowNullValuePromptOptions)
        Me.slkItemID.Properties.ValidateOnEnterKey = True
        Me.slkItemID.Size = New System.Drawing.Size(160, 20)
        Me.slkItemID.TabIndex = 8
        '
        'dgvItemID
        '
        Me.dgvItemID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvItemID.Name = "dgvItemID"
        Me.dgvItemID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvItemID.OptionsView.ShowGroupPanel = False
        '
        'JS_Label4
        '
        Me.JS_Label4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label4.Appearance.Options.UseFont = True
        Me.JS_Label4.Location = New System.Drawing.Point(16, 84)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(58, 14)
        Me.JS_Label4.TabIndex = 7
        Me.JS_Label4.Text = "Sản phẩm:"
        '
        'cldTime2
        '
        Me.cldTime2.EditValue = New Date(2019, 11, 28, 0, 0, 0, 0)
        Me.cldTime2.EnterMoveNextControl = True
        Me.cldTime2.Location = New System.Drawing.Point(497, 57)
        Me.cldTime2.Name = "cldTime2"
        Me.cldTime2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldTime2.Properties.DisplayFormat.FormatString = "HH:mm tt"
        Me.cldTime2.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.cldTime2.Properties.EditFormat.FormatString = "HH:mm"
        Me.cldTime2.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.cldTime2.Properties.Mask.EditMask = "HH:mm"
        Me.cldTime2.Properties.TimeEditStyle = DevExpress.XtraEditors.Repository.TimeEditStyle.TouchUI
        Me.cldTime2.Size = New System.Drawing.Size(90, 20)
        Me.cldTime2.TabIndex = 21
        '
        'cldTime1
        '
        Me.cldTime1.EditValue = New Date(2019, 11, 28, 0, 0, 0, 0)
        Me.cldTime1.EnterMoveNextControl = True
        Me.cldTime1.Location = New System.Drawing.Point(497, 34)
        Me.cldTime1.Name = "cldTime1"
        Me.cldTime1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldTime1.Properties.DisplayFormat.FormatString = "HH:mm tt"
        Me.cldTime1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.cldTime1.Properties.EditFormat.FormatString = "HH:mm"
        Me.cldTime1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.cldTime1.Properties.Mask.EditMask = "HH:mm"
        Me.cldTime1.Properties.TimeEditStyle = DevExpress.XtraEditors.Repository.TimeEditStyle.TouchUI
        Me.cldTime1.Size = New System.Drawing.Size(90, 20)
        Me.cldTime1.TabIndex = 19
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(443, 37)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(40, 14)
        Me.JS_Label3.TabIndex = 18
        Me.JS_Label3.Text = "Từ giờ:"
        '
        'cldWorkDate
        '
        Me.cldWorkDate.EditValue = Nothing
        Me.cldWorkDate.Enabled = False
        Me.cldWorkDate.EnterMoveNextControl = True
        Me.cldWorkDate.IsCanEdit = False
        Me.cldWorkDate.Location = New System.Drawing.Point(497, 10)
        Me.cldWorkDate.Name = "cldWorkDate"
        Me.cldWorkDate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldWorkDate.Properties.Appearance.Options.UseFont = True
        Me.cldWorkDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldWorkDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldWorkDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldWorkDate.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldWorkDate.Size = New System.Drawing.Size(90, 20)
        Me.cldWorkDate.TabIndex = 17
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(443, 13)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(49, 14)
        Me.JS_Label2.TabIndex = 16
        Me.JS_Label2.Text = "Ngày SX:"
        '
        'txtMachineName1
        '
        Me.txtMachineName1.EditValue = ""
        Me.txtMachineName1.Enabled = False
        Me.txtMachineName1.EnterMoveNextControl = True
        Me.txtMachineName1.IsASCII = False
        Me.txtMachineName1.IsCanEdit = False
        Me.txtMachineName1.Location = New System.Drawing.Point(158, 10)
        Me.txtMachineName1.Name = "txtMachineName1"
        Me.txtMachineName1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMachineName1.Properties.Appearance.Options.UseFont = True
        Me.txtMachineName1.Size = New System.Drawing.Size(275, 20)
        Me.txtMachineName1.TabIndex = 2
        '
        'txtMachineID
        '
        Me.txtMachineID.EditValue = ""
        Me.txtMachineID.Enabled = False
        Me.txtMachineID.EnterMoveNextControl = True
        Me.txtMachineID.IsASCII = False
        Me.txtMachineID.IsCanEdit = False
        Me.txtMachineID.Location = New System.Drawing.Point(54, 10)
        Me.txtMachineID.Name = "txtMachineID"
        Me.txtMachineID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMachineID.Properties.Appearance.Options.UseFont = True
        Me.txtMachineID.Size = New System.Drawing.Size(100, 20)
        Me.txtMachineID.TabIndex = 1
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(16, 13)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(25, 14)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text = "Máy:"
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText = "Lưu và Thêm mới"
        Me.JS_ActionBar1.AddToolTip = "Phím tắt: Ctrl+T"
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
        Me.JS_ActionBar1.DelVisible = False
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditToolTip = "Sửa (Ctrl+E)"
        Me.JS_ActionBar1.EditVisible = False
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 427)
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
        Me.JS_ActionBar1.Size = New System.Drawing.Size(992, 38)
        Me.JS_ActionBar1.TabIndex = 2
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = False
        '
        'dgcDetail
        '
        Me.dgcDetail.Location = New System.Drawing.Point(192, 213)
        Me.dgcDetail.MainView = Me.dgbDetail
        Me.dgcDetail.Name = "dgcDetail"
        Me.dgcDetail.Size = New System.Drawing.Size(400, 200)
        Me.dgcDetail.TabIndex = 0
        Me.dgcDetail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgbDetail})
        '
        'dgbDetail
        '
        Me.dgbDetail.GridControl = Me.dgcDetail
        Me.dgbDetail.IsCustomSelection = False
        Me.dgbDetail.Name = "dgbDetail"
        '
        'YP_frmDailyScheAdd
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(998, 468)
        Me.Controls.Add(Me.dgcDetail)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Name = "YP_frmDailyScheAdd"
        Me.Text = "Chọn mặt hàng cần sản xuất: Thêm lịch"
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.txtNoted3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNoted2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNoted1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSOID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAbcID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMOfRowID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudQtyUM1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMOID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkItemID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItemID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldTime2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldTime1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldWorkDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldWorkDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMachineName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMachineID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgbDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents txtMachineName1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtMachineID As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
    Friend WithEvents cldWorkDate As Welvotro.Libs.JS_DateEdit
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents cldTime1 As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents cldTime2 As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents dgcDetail As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgbDetail As Welvotro.Libs.JS_GridBand
    Friend WithEvents slkItemID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvItemID As Welvotro.Libs.JS_GridView
    Friend WithEvents JS_Label4 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_Label5 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_Label6 As Welvotro.Libs.JS_Label
    Friend WithEvents nudQtyUM1 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label7 As Welvotro.Libs.JS_Label
    Friend WithEvents btnData As Welvotro.Libs.JS_Button
    Friend WithEvents txtMOID As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtRemark As Welvotro.Libs.JS_MemoText
    Friend WithEvents LabelControl2 As Welvotro.Libs.JS_Label
    Friend WithEvents txtMOfRowID As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtItemName1 As Welvotro.Libs.JS_MemoText
    Friend WithEvents txtAbcID As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtSOID As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label8 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_Label9 As Welvotro.Libs.JS_Label
    Friend WithEvents txtNoted1 As Welvotro.Libs.JS_MemoText
    Friend WithEvents lblNoted1 As Welvotro.Libs.JS_Label
    Friend WithEvents btnCalc As Welvotro.Libs.JS_Button
    Friend WithEvents txtNoted3 As Welvotro.Libs.JS_MemoText
    Friend WithEvents lblNoted3 As Welvotro.Libs.JS_Label
    Friend WithEvents txtNoted2 As Welvotro.Libs.JS_MemoText
    Friend WithEvents lblNoted2 As Welvotro.Libs.JS_Label
End Class
