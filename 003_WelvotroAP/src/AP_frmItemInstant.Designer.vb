<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AP_frmItemInstant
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AP_frmItemInstant))
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.chkIsSO1 = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsME = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsMF = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsPO = New Welvotro.Libs.JS_CheckBox()
        Me.txtUMID2 = New Welvotro.Libs.JS_TextBox()
        Me.nudQtyUM2 = New Welvotro.Libs.JS_CalcEdit()
        Me.nudQtyUM1 = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.txtUMID1 = New Welvotro.Libs.JS_TextBox()
        Me.txtItemName = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.txtItemID = New Welvotro.Libs.JS_TextBox()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.dgcInst = New Welvotro.Libs.JS_GridControl()
        Me.dgvInst = New Welvotro.Libs.JS_GridBand()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.page1 = New DevExpress.XtraTab.XtraTabPage()
        Me.page2 = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcVirtual = New Welvotro.Libs.JS_GridControl()
        Me.dgvVirtual = New Welvotro.Libs.JS_GridBand()
        Me.nudQtyUM3 = New Welvotro.Libs.JS_CalcEdit()
        Me.txtUMID3 = New Welvotro.Libs.JS_TextBox()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.chkIsSO1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsME.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsMF.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsPO.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUMID2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudQtyUM2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudQtyUM1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUMID1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcInst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvInst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.page1.SuspendLayout()
        Me.page2.SuspendLayout()
        CType(Me.dgcVirtual, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvVirtual, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudQtyUM3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUMID3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Controls.Add(Me.txtUMID3)
        Me.JS_GroupControl1.Controls.Add(Me.nudQtyUM3)
        Me.JS_GroupControl1.Controls.Add(Me.chkIsSO1)
        Me.JS_GroupControl1.Controls.Add(Me.chkIsME)
        Me.JS_GroupControl1.Controls.Add(Me.chkIsMF)
        Me.JS_GroupControl1.Controls.Add(Me.chkIsPO)
        Me.JS_GroupControl1.Controls.Add(Me.txtUMID2)
        Me.JS_GroupControl1.Controls.Add(Me.nudQtyUM2)
        Me.JS_GroupControl1.Controls.Add(Me.nudQtyUM1)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl6)
        Me.JS_GroupControl1.Controls.Add(Me.txtUMID1)
        Me.JS_GroupControl1.Controls.Add(Me.txtItemName)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl1)
        Me.JS_GroupControl1.Controls.Add(Me.txtItemID)
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(1078, 92)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Text = "Chi tiết mặt hàng"
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'chkIsSO1
        '
        Me.chkIsSO1.EditValue = True
        Me.chkIsSO1.EnterMoveNextControl = True
        Me.chkIsSO1.IsCanEdit = False
        Me.chkIsSO1.Location = New System.Drawing.Point(616, 56)
        Me.chkIsSO1.Name = "chkIsSO1"
        Me.chkIsSO1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsSO1.Properties.Appearance.Options.UseFont = True
        Me.chkIsSO1.Properties.AutoHeight = False
        Me.chkIsSO1.Properties.AutoWidth = True
        Me.chkIsSO1.Properties.Caption = "Đơn hàng (-)"
        Me.chkIsSO1.Size = New System.Drawing.Size(94, 20)
        Me.chkIsSO1.TabIndex = 30
        Me.chkIsSO1.ToolTip = "Đơn hàng đang mở chưa giao"
        Me.chkIsSO1.Value = 0
        '
        'chkIsME
        '
        Me.chkIsME.EditValue = True
        Me.chkIsME.EnterMoveNextControl = True
        Me.chkIsME.IsCanEdit = False
        Me.chkIsME.Location = New System.Drawing.Point(741, 56)
        Me.chkIsME.Name = "chkIsME"
        Me.chkIsME.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsME.Properties.Appearance.Options.UseFont = True
        Me.chkIsME.Properties.AutoHeight = False
        Me.chkIsME.Properties.AutoWidth = True
        Me.chkIsME.Properties.Caption = "Nguyên liệu LSX (-)"
        Me.chkIsME.Size = New System.Drawing.Size(129, 20)
        Me.chkIsME.TabIndex = 29
        Me.chkIsME.ToolTip = "Lệnh SX/GC đang mở chưa xuất NL"
        Me.chkIsME.Value = 0
        '
        'chkIsMF
        '
        Me.chkIsMF.EditValue = True
        Me.chkIsMF.EnterMoveNextControl = True
        Me.chkIsMF.IsCanEdit = False
        Me.chkIsMF.Location = New System.Drawing.Point(741, 32)
        Me.chkIsMF.Name = "chkIsMF"
        Me.chkIsMF.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsMF.Properties.Appearance.Options.UseFont = True
        Me.chkIsMF.Properties.AutoHeight = False
        Me.chkIsMF.Properties.AutoWidth = True
        Me.chkIsMF.Properties.Caption = "Sản phẩm LSX (+)"
        Me.chkIsMF.Size = New System.Drawing.Size(123, 20)
        Me.chkIsMF.TabIndex = 28
        Me.chkIsMF.ToolTip = "Lệnh SX/GC đang mở chưa nhập SP"
        Me.chkIsMF.Value = 0
        '
        'chkIsPO
        '
        Me.chkIsPO.EditValue = True
        Me.chkIsPO.EnterMoveNextControl = True
        Me.chkIsPO.IsCanEdit = False
        Me.chkIsPO.Location = New System.Drawing.Point(616, 32)
        Me.chkIsPO.Name = "chkIsPO"
        Me.chkIsPO.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsPO.Properties.Appearance.Options.UseFont = True
        Me.chkIsPO.Properties.AutoHeight = False
        Me.chkIsPO.Properties.AutoWidth = True
        Me.chkIsPO.Properties.Caption = "Đơn đặt hàng (+)"
        Me.chkIsPO.Size = New System.Drawing.Size(120, 20)
        Me.chkIsPO.TabIndex = 27
        Me.chkIsPO.ToolTip = "Đơn đặt hàng đang mở chưa nhận"
        Me.chkIsPO.Value = 0
        '
        'txtUMID2
        '
        Me.txtUMID2.EditValue = ""
        Me.txtUMID2.Enabled = False
        Me.txtUMID2.EnterMoveNextControl = True
        Me.txtUMID2.IsASCII = False
        Me.txtUMID2.IsCanEdit = False
        Me.txtUMID2.Location = New System.Drawing.Point(482, 56)
        Me.txtUMID2.Name = "txtUMID2"
        Me.txtUMID2.Properties.ReadOnly = True
        Me.txtUMID2.Size = New System.Drawing.Size(60, 20)
        Me.txtUMID2.TabIndex = 26
        '
        'nudQtyUM2
        '
        Me.nudQtyUM2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudQtyUM2.Enabled = False
        Me.nudQtyUM2.EnterMoveNextControl = True
        Me.nudQtyUM2.FormatString = "N2"
        Me.nudQtyUM2.IsCanEdit = True
        Me.nudQtyUM2.Location = New System.Drawing.Point(204, 56)
        Me.nudQtyUM2.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudQtyUM2.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudQtyUM2.Name = "nudQtyUM2"
        Me.nudQtyUM2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudQtyUM2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.nudQtyUM2.Properties.DisplayFormat.FormatString = "N2"
        Me.nudQtyUM2.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQtyUM2.Properties.EditFormat.FormatString = "N2"
        Me.nudQtyUM2.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQtyUM2.Properties.ShowCloseButton = True
        Me.nudQtyUM2.Size = New System.Drawing.Size(100, 20)
        Me.nudQtyUM2.TabIndex = 23
        '
        'nudQtyUM1
        '
        Me.nudQtyUM1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudQtyUM1.Enabled = False
        Me.nudQtyUM1.EnterMoveNextControl = True
        Me.nudQtyUM1.FormatString = "N2"
        Me.nudQtyUM1.IsCanEdit = True
        Me.nudQtyUM1.Location = New System.Drawing.Point(98, 56)
        Me.nudQtyUM1.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudQtyUM1.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudQtyUM1.Name = "nudQtyUM1"
        Me.nudQtyUM1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudQtyUM1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.nudQtyUM1.Properties.DisplayFormat.FormatString = "N2"
        Me.nudQtyUM1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQtyUM1.Properties.EditFormat.FormatString = "N2"
        Me.nudQtyUM1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQtyUM1.Properties.ShowCloseButton = True
        Me.nudQtyUM1.Size = New System.Drawing.Size(100, 20)
        Me.nudQtyUM1.TabIndex = 21
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(14, 59)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(76, 14)
        Me.LabelControl6.TabIndex = 20
        Me.LabelControl6.Text = "Số lượng tồn:"
        '
        'txtUMID1
        '
        Me.txtUMID1.EditValue = ""
        Me.txtUMID1.Enabled = False
        Me.txtUMID1.EnterMoveNextControl = True
        Me.txtUMID1.IsASCII = False
        Me.txtUMID1.IsCanEdit = False
        Me.txtUMID1.Location = New System.Drawing.Point(416, 56)
        Me.txtUMID1.Name = "txtUMID1"
        Me.txtUMID1.Properties.ReadOnly = True
        Me.txtUMID1.Size = New System.Drawing.Size(60, 20)
        Me.txtUMID1.TabIndex = 7
        '
        'txtItemName
        '
        Me.txtItemName.EditValue = ""
        Me.txtItemName.Enabled = False
        Me.txtItemName.EnterMoveNextControl = True
        Me.txtItemName.IsASCII = False
        Me.txtItemName.IsCanEdit = False
        Me.txtItemName.Location = New System.Drawing.Point(201, 32)
        Me.txtItemName.Name = "txtItemName"
        Me.txtItemName.Properties.ReadOnly = True
        Me.txtItemName.Size = New System.Drawing.Size(407, 20)
        Me.txtItemName.TabIndex = 6
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(14, 35)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(55, 14)
        Me.LabelControl1.TabIndex = 4
        Me.LabelControl1.Text = "Mặt hàng:"
        '
        'txtItemID
        '
        Me.txtItemID.EditValue = ""
        Me.txtItemID.Enabled = False
        Me.txtItemID.EnterMoveNextControl = True
        Me.txtItemID.IsASCII = False
        Me.txtItemID.IsCanEdit = False
        Me.txtItemID.Location = New System.Drawing.Point(78, 32)
        Me.txtItemID.Name = "txtItemID"
        Me.txtItemID.Properties.ReadOnly = True
        Me.txtItemID.Size = New System.Drawing.Size(120, 20)
        Me.txtItemID.TabIndex = 5
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = Global.Welvotro.AP.My.Resources.Resources.Apply_16x16
        Me.JS_ActionBar1.AddText = "Tính lại số dư"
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
        Me.JS_ActionBar1.DelVisible = False
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditVisible = False
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 520)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = False
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.SaveEnable = False
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText = "Lưu"
        Me.JS_ActionBar1.SaveVisible = False
        Me.JS_ActionBar1.Size = New System.Drawing.Size(1078, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoVisible = False
        '
        'dgcInst
        '
        Me.dgcInst.Location = New System.Drawing.Point(271, 73)
        Me.dgcInst.MainView = Me.dgvInst
        Me.dgcInst.Name = "dgcInst"
        Me.dgcInst.Size = New System.Drawing.Size(343, 198)
        Me.dgcInst.TabIndex = 2
        Me.dgcInst.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvInst})
        '
        'dgvInst
        '
        Me.dgvInst.GridControl = Me.dgcInst
        Me.dgvInst.IsCustomSelection = False
        Me.dgvInst.Name = "dgvInst"
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(3, 95)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.page1
        Me.XtraTabControl1.Size = New System.Drawing.Size(1078, 425)
        Me.XtraTabControl1.TabIndex = 3
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.page1, Me.page2})
        '
        'page1
        '
        Me.page1.Controls.Add(Me.dgcInst)
        Me.page1.Name = "page1"
        Me.page1.Size = New System.Drawing.Size(1076, 399)
        Me.page1.Text = "Tồn thực tế"
        '
        'page2
        '
        Me.page2.Controls.Add(Me.dgcVirtual)
        Me.page2.Name = "page2"
        Me.page2.Size = New System.Drawing.Size(1076, 399)
        Me.page2.Text = "Tồn tạm tính"
        '
        'dgcVirtual
        '
        Me.dgcVirtual.Location = New System.Drawing.Point(303, 50)
        Me.dgcVirtual.MainView = Me.dgvVirtual
        Me.dgcVirtual.Name = "dgcVirtual"
        Me.dgcVirtual.Size = New System.Drawing.Size(343, 198)
        Me.dgcVirtual.TabIndex = 3
        Me.dgcVirtual.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvVirtual})
        '
        'dgvVirtual
        '
        Me.dgvVirtual.GridControl = Me.dgcVirtual
        Me.dgvVirtual.IsCustomSelection = False
        Me.dgvVirtual.Name = "dgvVirtual"
        '
        'nudQtyUM3
        '
        Me.nudQtyUM3.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudQtyUM3.Enabled = False
        Me.nudQtyUM3.EnterMoveNextControl = True
        Me.nudQtyUM3.FormatString = "N2"
        Me.nudQtyUM3.IsCanEdit = True
        Me.nudQtyUM3.Location = New System.Drawing.Point(310, 56)
        Me.nudQtyUM3.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudQtyUM3.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudQtyUM3.Name = "nudQtyUM3"
        Me.nudQtyUM3.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudQtyUM3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.nudQtyUM3.Properties.DisplayFormat.FormatString = "N2"
        Me.nudQtyUM3.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQtyUM3.Properties.EditFormat.FormatString = "N2"
        Me.nudQtyUM3.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQtyUM3.Properties.ShowCloseButton = True
        Me.nudQtyUM3.Size = New System.Drawing.Size(100, 20)
        Me.nudQtyUM3.TabIndex = 31
        '
        'txtUMID3
        '
        Me.txtUMID3.EditValue = ""
        Me.txtUMID3.Enabled = False
        Me.txtUMID3.EnterMoveNextControl = True
        Me.txtUMID3.IsASCII = False
        Me.txtUMID3.IsCanEdit = False
        Me.txtUMID3.Location = New System.Drawing.Point(548, 56)
        Me.txtUMID3.Name = "txtUMID3"
        Me.txtUMID3.Properties.ReadOnly = True
        Me.txtUMID3.Size = New System.Drawing.Size(60, 20)
        Me.txtUMID3.TabIndex = 32
        '
        'AP_frmItemInstant
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 561)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Name = "AP_frmItemInstant"
        Me.Text = "Chi tiết dữ liệu"
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        Me.JS_GroupControl1.PerformLayout()
        CType(Me.chkIsSO1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsME.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsMF.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsPO.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUMID2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudQtyUM2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudQtyUM1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUMID1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcInst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvInst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.page1.ResumeLayout(False)
        Me.page2.ResumeLayout(False)
        CType(Me.dgcVirtual, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvVirtual, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudQtyUM3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUMID3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_GroupControl1 As Libs.JS_GroupControl
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents dgcInst As Libs.JS_GridControl
    Friend WithEvents dgvInst As Libs.JS_GridBand
    Friend WithEvents txtUMID1 As Libs.JS_TextBox
    Friend WithEvents txtItemName As Libs.JS_TextBox
    Friend WithEvents LabelControl1 As Libs.JS_Label
    Friend WithEvents txtItemID As Libs.JS_TextBox
    Friend WithEvents txtUMID2 As Libs.JS_TextBox
    Friend WithEvents nudQtyUM2 As Libs.JS_CalcEdit
    Friend WithEvents nudQtyUM1 As Libs.JS_CalcEdit
    Friend WithEvents LabelControl6 As Libs.JS_Label
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents page1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents page2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcVirtual As Libs.JS_GridControl
    Friend WithEvents dgvVirtual As Libs.JS_GridBand
    Friend WithEvents chkIsSO1 As Libs.JS_CheckBox
    Friend WithEvents chkIsME As Libs.JS_CheckBox
    Friend WithEvents chkIsMF As Libs.JS_CheckBox
    Friend WithEvents chkIsPO As Libs.JS_CheckBox
    Friend WithEvents txtUMID3 As Libs.JS_TextBox
    Friend WithEvents nudQtyUM3 As Libs.JS_CalcEdit
End Class
