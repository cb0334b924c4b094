<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class YS_frmScanP2B
    Inherits JS_Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(YS_frmScanP2B))
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.txtPOno = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.txtSOno = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.txtObjectName1 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.nudPackNo = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl9 = New Welvotro.Libs.JS_Label()
        Me.txtBarcode = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.txtPackID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.dgcBox = New Welvotro.Libs.JS_GridControl()
        Me.dgvBox = New Welvotro.Libs.JS_GridView()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.txtPOno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSOno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtObjectName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPackNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBarcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPackID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Controls.Add(Me.txtPOno)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label5)
        Me.JS_GroupControl1.Controls.Add(Me.txtSOno)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label4)
        Me.JS_GroupControl1.Controls.Add(Me.txtObjectName1)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl1)
        Me.JS_GroupControl1.Controls.Add(Me.nudPackNo)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl9)
        Me.JS_GroupControl1.Controls.Add(Me.txtBarcode)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label3)
        Me.JS_GroupControl1.Controls.Add(Me.txtPackID)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label2)
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(992, 159)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.TabStop = True
        Me.JS_GroupControl1.Text = "Thông tin Thùng:"
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'txtPOno
        '
        Me.txtPOno.EditValue = ""
        Me.txtPOno.Enabled = False
        Me.txtPOno.EnterMoveNextControl = True
        Me.txtPOno.IsASCII = False
        Me.txtPOno.IsCanEdit = False
        Me.txtPOno.Location = New System.Drawing.Point(106, 99)
        Me.txtPOno.Name = "txtPOno"
        Me.txtPOno.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPOno.Properties.MaxLength = 50
        Me.txtPOno.Size = New System.Drawing.Size(358, 20)
        Me.txtPOno.TabIndex = 9
        Me.txtPOno.TabStop = False
        '
        'JS_Label5
        '
        Me.JS_Label5.Location = New System.Drawing.Point(15, 102)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(87, 14)
        Me.JS_Label5.TabIndex = 8
        Me.JS_Label5.Text = "PO khách hàng:"
        '
        'txtSOno
        '
        Me.txtSOno.EditValue = ""
        Me.txtSOno.Enabled = False
        Me.txtSOno.EnterMoveNextControl = True
        Me.txtSOno.IsASCII = False
        Me.txtSOno.IsCanEdit = False
        Me.txtSOno.Location = New System.Drawing.Point(106, 76)
        Me.txtSOno.Name = "txtSOno"
        Me.txtSOno.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSOno.Properties.MaxLength = 50
        Me.txtSOno.Size = New System.Drawing.Size(358, 20)
        Me.txtSOno.TabIndex = 7
        Me.txtSOno.TabStop = False
        '
        'JS_Label4
        '
        Me.JS_Label4.Location = New System.Drawing.Point(15, 79)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(74, 14)
        Me.JS_Label4.TabIndex = 6
        Me.JS_Label4.Text = "Số đơn hàng:"
        '
        'txtObjectName1
        '
        Me.txtObjectName1.EditValue = ""
        Me.txtObjectName1.Enabled = False
        Me.txtObjectName1.EnterMoveNextControl = True
        Me.txtObjectName1.IsASCII = False
        Me.txtObjectName1.IsCanEdit = False
        Me.txtObjectName1.Location = New System.Drawing.Point(106, 53)
        Me.txtObjectName1.Name = "txtObjectName1"
        Me.txtObjectName1.Properties.MaxLength = 200
        Me.txtObjectName1.Size = New System.Drawing.Size(358, 20)
        Me.txtObjectName1.TabIndex = 5
        Me.txtObjectName1.TabStop = False
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(15, 56)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(68, 14)
        Me.LabelControl1.TabIndex = 4
        Me.LabelControl1.Text = "Khách hàng:"
        '
        'nudPackNo
        '
        Me.nudPackNo.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPackNo.Enabled = False
        Me.nudPackNo.EnterMoveNextControl = True
        Me.nudPackNo.FormatString = "N0"
        Me.nudPackNo.IsCanEdit = False
        Me.nudPackNo.Location = New System.Drawing.Point(392, 30)
        Me.nudPackNo.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudPackNo.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudPackNo.Name = "nudPackNo"
        Me.nudPackNo.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudPackNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.[Delete])})
        Me.nudPackNo.Properties.DisplayFormat.FormatString = "N0"
        Me.nudPackNo.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPackNo.Properties.EditFormat.FormatString = "N0"
        Me.nudPackNo.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPackNo.Properties.ShowCloseButton = True
        Me.nudPackNo.Size = New System.Drawing.Size(72, 20)
        Me.nudPackNo.TabIndex = 3
        Me.nudPackNo.TabStop = False
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(314, 33)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(72, 14)
        Me.LabelControl9.TabIndex = 2
        Me.LabelControl9.Text = "Mã số thùng:"
        '
        'txtBarcode
        '
        Me.txtBarcode.EditValue = ""
        Me.txtBarcode.EnterMoveNextControl = True
        Me.txtBarcode.IsASCII = False
        Me.txtBarcode.IsCanEdit = False
        Me.txtBarcode.Location = New System.Drawing.Point(106, 125)
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBarcode.Properties.Appearance.Options.UseFont = True
        Me.txtBarcode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBarcode.Properties.MaxLength = 20
        Me.txtBarcode.Size = New System.Drawing.Size(202, 20)
        Me.txtBarcode.TabIndex = 11
        Me.txtBarcode.ToolTip = "Đọc mã vạch hộp (Phím tắt: F3 hoặc F4)"
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(15, 128)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(73, 14)
        Me.JS_Label3.TabIndex = 10
        Me.JS_Label3.Text = "Mã vạch hộp:"
        '
        'txtPackID
        '
        Me.txtPackID.EditValue = ""
        Me.txtPackID.EnterMoveNextControl = True
        Me.txtPackID.IsASCII = False
        Me.txtPackID.IsCanEdit = False
        Me.txtPackID.Location = New System.Drawing.Point(106, 30)
        Me.txtPackID.Name = "txtPackID"
        Me.txtPackID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPackID.Properties.Appearance.Options.UseFont = True
        Me.txtPackID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPackID.Properties.MaxLength = 20
        Me.txtPackID.Size = New System.Drawing.Size(202, 20)
        Me.txtPackID.TabIndex = 1
        Me.txtPackID.ToolTip = "Đọc mã vạch thùng (Phím tắt: F2 hoặc F6)"
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(15, 33)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(85, 14)
        Me.JS_Label2.TabIndex = 0
        Me.JS_Label2.Text = "Mã vạch thùng:"
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.JS_Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_Label1.Location = New System.Drawing.Point(3, 162)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(992, 2)
        Me.JS_Label1.TabIndex = 1
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText = "Thêm"
        Me.JS_ActionBar1.AddToolTip = "Thêm mới (Ctrl+T)"
        Me.JS_ActionBar1.AddVisible = False
        Me.JS_ActionBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_ActionBar1.Appearance.Options.UseFont = True
        Me.JS_ActionBar1.CloseEnable = True
        Me.JS_ActionBar1.CloseImage = CType(resources.GetObject("JS_ActionBar1.CloseImage"), System.Drawing.Image)
        Me.JS_ActionBar1.CloseText = "Đóng"
        Me.JS_ActionBar1.CloseVisible = True
        Me.JS_ActionBar1.DelEnable = True
        Me.JS_ActionBar1.DelImage = CType(resources.GetObject("JS_ActionBar1.DelImage"), System.Drawing.Image)
        Me.JS_ActionBar1.DelText = "Xóa quét lại"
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
        Me.JS_ActionBar1.SaveToolTip = "Lưu (Ctrl+L hoặc F5)"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(992, 38)
        Me.JS_ActionBar1.TabIndex = 2
        Me.JS_ActionBar1.TabStop = False
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Hủy quét hộp lại"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'dgcBox
        '
        Me.dgcBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcBox.Location = New System.Drawing.Point(3, 164)
        Me.dgcBox.MainView = Me.dgvBox
        Me.dgcBox.Name = "dgcBox"
        Me.dgcBox.Size = New System.Drawing.Size(992, 263)
        Me.dgcBox.TabIndex = 1
        Me.dgcBox.TabStop = False
        Me.dgcBox.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvBox})
        '
        'dgvBox
        '
        Me.dgvBox.GridControl = Me.dgcBox
        Me.dgvBox.Name = "dgvBox"
        '
        'YS_frmScanP2B
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(998, 468)
        Me.Controls.Add(Me.dgcBox)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Controls.Add(Me.JS_Label1)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Name = "YS_frmScanP2B"
        Me.Text = "Kiểm tra hàng đóng thùng"
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        Me.JS_GroupControl1.PerformLayout()
        CType(Me.txtPOno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSOno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtObjectName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPackNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBarcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPackID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_GroupControl1 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents dgcBox As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvBox As Welvotro.Libs.JS_GridView
    Friend WithEvents txtBarcode As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
    Friend WithEvents txtPackID As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents nudPackNo As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents LabelControl9 As Welvotro.Libs.JS_Label
    Friend WithEvents txtPOno As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label5 As Welvotro.Libs.JS_Label
    Friend WithEvents txtSOno As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label4 As Welvotro.Libs.JS_Label
    Friend WithEvents txtObjectName1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
End Class
