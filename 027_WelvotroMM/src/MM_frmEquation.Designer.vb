<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MM_frmEquation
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MM_frmEquation))
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.txtUMID1 = New Welvotro.Libs.JS_TextBox()
        Me.nudQtyUM1 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.cmbVerID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.txtSizeID = New DevExpress.XtraEditors.ButtonEdit()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.txtColorID = New DevExpress.XtraEditors.ButtonEdit()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.txtItemName = New Welvotro.Libs.JS_TextBox()
        Me.txtItemID = New DevExpress.XtraEditors.ButtonEdit()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.dgcDetail = New Welvotro.Libs.JS_GridControl()
        Me.dgvDetail = New Welvotro.Libs.JS_GridView()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtUMID1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudQtyUM1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbVerID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSizeID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColorID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.txtUMID1)
        Me.JS_PanelControl1.Controls.Add(Me.nudQtyUM1)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label5)
        Me.JS_PanelControl1.Controls.Add(Me.cmbVerID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label4)
        Me.JS_PanelControl1.Controls.Add(Me.txtSizeID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Controls.Add(Me.txtColorID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.txtItemName)
        Me.JS_PanelControl1.Controls.Add(Me.txtItemID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(1078, 67)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'txtUMID1
        '
        Me.txtUMID1.EditValue = ""
        Me.txtUMID1.Enabled = False
        Me.txtUMID1.EnterMoveNextControl = True
        Me.txtUMID1.IsASCII = False
        Me.txtUMID1.IsCanEdit = False
        Me.txtUMID1.Location = New System.Drawing.Point(745, 35)
        Me.txtUMID1.Name = "txtUMID1"
        Me.txtUMID1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUMID1.Properties.Appearance.Options.UseFont = True
        Me.txtUMID1.Size = New System.Drawing.Size(48, 20)
        Me.txtUMID1.TabIndex = 11
        '
        'nudQtyUM1
        '
        Me.nudQtyUM1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudQtyUM1.EnterMoveNextControl = True
        Me.nudQtyUM1.FormatString = "N2"
        Me.nudQtyUM1.IsCanEdit = False
        Me.nudQtyUM1.Location = New System.Drawing.Point(639, 35)
        Me.nudQtyUM1.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudQtyUM1.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudQtyUM1.Name = "nudQtyUM1"
        Me.nudQtyUM1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudQtyUM1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudQtyUM1.Properties.Appearance.Options.UseFont = True
        Me.nudQtyUM1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.nudQtyUM1.Properties.DisplayFormat.FormatString = "N2"
        Me.nudQtyUM1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQtyUM1.Properties.EditFormat.FormatString = "N2"
        Me.nudQtyUM1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQtyUM1.Properties.ShowCloseButton = True
        Me.nudQtyUM1.Size = New System.Drawing.Size(100, 20)
        Me.nudQtyUM1.TabIndex = 10
        Me.nudQtyUM1.ToolTip = "Số lượng sản phẩm dự tính cần SX"
        '
        'JS_Label5
        '
        Me.JS_Label5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label5.Appearance.Options.UseFont = True
        Me.JS_Label5.Location = New System.Drawing.Point(574, 38)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(53, 14)
        Me.JS_Label5.TabIndex = 9
        Me.JS_Label5.Text = "Số lượng:"
        Me.JS_Label5.Text1 = Nothing
        Me.JS_Label5.Text2 = Nothing
        '
        'cmbVerID
        '
        Me.cmbVerID.ComboID = ""
        Me.cmbVerID.DataSource = Nothing
        Me.cmbVerID.EditValue = ""
        Me.cmbVerID.EnterMoveNextControl = True
        Me.cmbVerID.IsCanEdit = False
        Me.cmbVerID.IsMenuHide = False
        Me.cmbVerID.Location = New System.Drawing.Point(693, 12)
        Me.cmbVerID.MenuID = ""
        Me.cmbVerID.Name = "cmbVerID"
        Me.cmbVerID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbVerID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbVerID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbVerID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbVerID.Properties.Appearance.Options.UseFont = True
        Me.cmbVerID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.cmbVerID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbVerID.Properties.DropDownRows = 10
        Me.cmbVerID.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbVerID.Size = New System.Drawing.Size(100, 20)
        Me.cmbVerID.TabIndex = 8
        '
        'JS_Label4
        '
        Me.JS_Label4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label4.Appearance.Options.UseFont = True
        Me.JS_Label4.Location = New System.Drawing.Point(574, 15)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(113, 14)
        Me.JS_Label4.TabIndex = 7
        Me.JS_Label4.Text = "Phiên bản định mức:"
        Me.JS_Label4.Text1 = Nothing
        Me.JS_Label4.Text2 = Nothing
        '
        'txtSizeID
        '
        Me.txtSizeID.Location = New System.Drawing.Point(453, 12)
        Me.txtSizeID.Name = "txtSizeID"
        Me.txtSizeID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSizeID.Size = New System.Drawing.Size(110, 20)
        Me.txtSizeID.TabIndex = 6
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(405, 15)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(42, 14)
        Me.JS_Label3.TabIndex = 5
        Me.JS_Label3.Text = "Mã size:"
        Me.JS_Label3.Text1 = Nothing
        Me.JS_Label3.Text2 = Nothing
        '
        'txtColorID
        '
        Me.txtColorID.Location = New System.Drawing.Point(289, 12)
        Me.txtColorID.Name = "txtColorID"
        Me.txtColorID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtColorID.Size = New System.Drawing.Size(110, 20)
        Me.txtColorID.TabIndex = 4
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(237, 15)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(46, 14)
        Me.JS_Label2.TabIndex = 3
        Me.JS_Label2.Text = "Mã màu:"
        Me.JS_Label2.Text1 = Nothing
        Me.JS_Label2.Text2 = Nothing
        '
        'txtItemName
        '
        Me.txtItemName.EditValue = ""
        Me.txtItemName.Enabled = False
        Me.txtItemName.EnterMoveNextControl = True
        Me.txtItemName.IsASCII = False
        Me.txtItemName.IsCanEdit = False
        Me.txtItemName.Location = New System.Drawing.Point(81, 35)
        Me.txtItemName.Name = "txtItemName"
        Me.txtItemName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemName.Properties.Appearance.Options.UseFont = True
        Me.txtItemName.Size = New System.Drawing.Size(482, 20)
        Me.txtItemName.TabIndex = 2
        '
        'txtItemID
        '
        Me.txtItemID.Location = New System.Drawing.Point(81, 12)
        Me.txtItemID.Name = "txtItemID"
        Me.txtItemID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtItemID.Size = New System.Drawing.Size(150, 20)
        Me.txtItemID.TabIndex = 1
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(17, 15)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(58, 14)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text = "Sản phẩm:"
        Me.JS_Label1.Text1 = Nothing
        Me.JS_Label1.Text2 = Nothing
        '
        'JS_PrintBar1
        '
        Me.JS_PrintBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_PrintBar1.Appearance.Options.UseFont = True
        Me.JS_PrintBar1.CloseEnable = True
        Me.JS_PrintBar1.CloseImage = CType(resources.GetObject("JS_PrintBar1.CloseImage"), System.Drawing.Image)
        Me.JS_PrintBar1.CloseText1 = "Đóng"
        Me.JS_PrintBar1.CloseText2 = "Close"
        Me.JS_PrintBar1.CloseVisible = True
        Me.JS_PrintBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PrintBar1.GridEnable = True
        Me.JS_PrintBar1.GridImage = CType(resources.GetObject("JS_PrintBar1.GridImage"), System.Drawing.Image)
        Me.JS_PrintBar1.GridText1 = "Xem lưới"
        Me.JS_PrintBar1.GridText2 = "Grid"
        Me.JS_PrintBar1.GridVisible = False
        Me.JS_PrintBar1.Location = New System.Drawing.Point(3, 70)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotText2 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = False
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintImage = Global.Welvotro.MM.My.Resources.Resources.apply_16x16
        Me.JS_PrintBar1.PrintText1 = "Kiểm tra"
        Me.JS_PrintBar1.PrintText2 = "Print"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(1078, 38)
        Me.JS_PrintBar1.TabIndex = 1
        '
        'dgcDetail
        '
        Me.dgcDetail.Location = New System.Drawing.Point(145, 164)
        Me.dgcDetail.MainView = Me.dgvDetail
        Me.dgcDetail.Name = "dgcDetail"
        Me.dgcDetail.Size = New System.Drawing.Size(400, 200)
        Me.dgcDetail.TabIndex = 2
        Me.dgcDetail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvDetail})
        '
        'dgvDetail
        '
        Me.dgvDetail.ColumnCheck = CType(resources.GetObject("dgvDetail.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvDetail.GridControl = Me.dgcDetail
        Me.dgvDetail.GridID = ""
        Me.dgvDetail.IsCopyRight = False
        Me.dgvDetail.IsEnterFocus = False
        Me.dgvDetail.IsRowHeader = True
        Me.dgvDetail.MenuID = ""
        Me.dgvDetail.MouseMoving = False
        Me.dgvDetail.Name = "dgvDetail"
        '
        'MM_frmEquation
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 661)
        Me.Controls.Add(Me.dgcDetail)
        Me.Controls.Add(Me.JS_PrintBar1)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Name = "MM_frmEquation"
        Me.Text = "Kiểm tra tồn kho đồng bộ"
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.txtUMID1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudQtyUM1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbVerID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSizeID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColorID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents JS_PrintBar1 As Libs.JS_PrintBar
    Friend WithEvents dgcDetail As Libs.JS_GridControl
    Friend WithEvents dgvDetail As Libs.JS_GridView
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents txtItemName As Libs.JS_TextBox
    Friend WithEvents txtItemID As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents JS_Label4 As Libs.JS_Label
    Friend WithEvents txtSizeID As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents JS_Label3 As Libs.JS_Label
    Friend WithEvents txtColorID As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents nudQtyUM1 As Libs.JS_CalcEdit
    Friend WithEvents JS_Label5 As Libs.JS_Label
    Friend WithEvents cmbVerID As Libs.JS_Combo
    Friend WithEvents txtUMID1 As Libs.JS_TextBox
End Class
