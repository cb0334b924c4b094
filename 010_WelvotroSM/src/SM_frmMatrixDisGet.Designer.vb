<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SM_frmMatrixDisGet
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SM_frmMatrixDisGet))
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.btnClose = New Welvotro.Libs.JS_Button()
        Me.btnOK = New Welvotro.Libs.JS_Button()
        Me.btnCalc = New Welvotro.Libs.JS_Button()
        Me.nudSaleAmt = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.txtObjectName = New Welvotro.Libs.JS_TextBox()
        Me.txtObjectID = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.dgcDisC12 = New Welvotro.Libs.JS_GridControl()
        Me.dgvDisC12 = New Welvotro.Libs.JS_GridView()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.dgcDisC03 = New Welvotro.Libs.JS_GridControl()
        Me.dgvDisC03 = New Welvotro.Libs.JS_GridView()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.nudSaleAmt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtObjectName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtObjectID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.dgcDisC12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDisC12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcDisC03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDisC03, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_GroupControl1.Appearance.Options.UseFont = True
        Me.JS_GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.JS_GroupControl1.Controls.Add(Me.btnClose)
        Me.JS_GroupControl1.Controls.Add(Me.btnOK)
        Me.JS_GroupControl1.Controls.Add(Me.btnCalc)
        Me.JS_GroupControl1.Controls.Add(Me.nudSaleAmt)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl2)
        Me.JS_GroupControl1.Controls.Add(Me.txtObjectName)
        Me.JS_GroupControl1.Controls.Add(Me.txtObjectID)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl1)
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(908, 96)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Text = "Thông tin phiếu bán hàng"
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'btnClose
        '
        Me.btnClose.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Appearance.Options.UseFont = True
        Me.btnClose.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.IsCanEdit = False
        Me.btnClose.Location = New System.Drawing.Point(803, 57)
        Me.btnClose.MenuStrip = Nothing
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(90, 24)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "Đóng"
        '
        'btnOK
        '
        Me.btnOK.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Appearance.Options.UseFont = True
        Me.btnOK.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnOK.Image = CType(resources.GetObject("btnOK.Image"), System.Drawing.Image)
        Me.btnOK.IsCanEdit = False
        Me.btnOK.Location = New System.Drawing.Point(604, 57)
        Me.btnOK.MenuStrip = Nothing
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(90, 24)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "Chấp nhận"
        '
        'btnCalc
        '
        Me.btnCalc.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalc.Appearance.Options.UseFont = True
        Me.btnCalc.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCalc.Image = CType(resources.GetObject("btnCalc.Image"), System.Drawing.Image)
        Me.btnCalc.IsCanEdit = False
        Me.btnCalc.Location = New System.Drawing.Point(508, 57)
        Me.btnCalc.MenuStrip = Nothing
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(90, 24)
        Me.btnCalc.TabIndex = 5
        Me.btnCalc.Text = "Tính CK"
        '
        'nudSaleAmt
        '
        Me.nudSaleAmt.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudSaleAmt.Enabled = False
        Me.nudSaleAmt.EnterMoveNextControl = True
        Me.nudSaleAmt.FormatString = "N2"
        Me.nudSaleAmt.IsCanEdit = False
        Me.nudSaleAmt.Location = New System.Drawing.Point(92, 59)
        Me.nudSaleAmt.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudSaleAmt.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudSaleAmt.Name = "nudSaleAmt"
        Me.nudSaleAmt.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudSaleAmt.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSaleAmt.Properties.Appearance.Options.UseFont = True
        Me.nudSaleAmt.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudSaleAmt.Properties.DisplayFormat.FormatString = "N2"
        Me.nudSaleAmt.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudSaleAmt.Properties.EditFormat.FormatString = "N2"
        Me.nudSaleAmt.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudSaleAmt.Properties.ShowCloseButton = True
        Me.nudSaleAmt.Size = New System.Drawing.Size(120, 20)
        Me.nudSaleAmt.TabIndex = 4
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Location = New System.Drawing.Point(17, 62)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(55, 14)
        Me.LabelControl2.TabIndex = 3
        Me.LabelControl2.Text = "Doanh số:"
        '
        'txtObjectName
        '
        Me.txtObjectName.EditValue = ""
        Me.txtObjectName.Enabled = False
        Me.txtObjectName.EnterMoveNextControl = True
        Me.txtObjectName.IsASCII = False
        Me.txtObjectName.IsCanEdit = False
        Me.txtObjectName.Location = New System.Drawing.Point(218, 31)
        Me.txtObjectName.Name = "txtObjectName"
        Me.txtObjectName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObjectName.Properties.Appearance.Options.UseFont = True
        Me.txtObjectName.Size = New System.Drawing.Size(380, 20)
        Me.txtObjectName.TabIndex = 2
        '
        'txtObjectID
        '
        Me.txtObjectID.EditValue = ""
        Me.txtObjectID.Enabled = False
        Me.txtObjectID.EnterMoveNextControl = True
        Me.txtObjectID.IsASCII = False
        Me.txtObjectID.IsCanEdit = False
        Me.txtObjectID.Location = New System.Drawing.Point(92, 31)
        Me.txtObjectID.Name = "txtObjectID"
        Me.txtObjectID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObjectID.Properties.Appearance.Options.UseFont = True
        Me.txtObjectID.Size = New System.Drawing.Size(120, 20)
        Me.txtObjectID.TabIndex = 1
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Location = New System.Drawing.Point(17, 34)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(68, 14)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Khách hàng:"
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.None
        Me.SplitContainerControl1.Location = New System.Drawing.Point(3, 99)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        Me.SplitContainerControl1.Panel1.AppearanceCaption.Options.UseTextOptions = True
        Me.SplitContainerControl1.Panel1.AppearanceCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.SplitContainerControl1.Panel1.CaptionLocation = DevExpress.Utils.Locations.Right
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.dgcDisC12)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.LabelControl3)
        Me.SplitContainerControl1.Panel1.ShowCaption = True
        Me.SplitContainerControl1.Panel1.Text = "Chiết khấu mặt hàng"
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.dgcDisC03)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.LabelControl4)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(908, 459)
        Me.SplitContainerControl1.SplitterPosition = 473
        Me.SplitContainerControl1.TabIndex = 1
        Me.SplitContainerControl1.Text = ""
        '
        'dgcDisC12
        '
        Me.dgcDisC12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcDisC12.Location = New System.Drawing.Point(0, 20)
        Me.dgcDisC12.MainView = Me.dgvDisC12
        Me.dgcDisC12.Name = "dgcDisC12"
        Me.dgcDisC12.Size = New System.Drawing.Size(473, 439)
        Me.dgcDisC12.TabIndex = 0
        Me.dgcDisC12.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvDisC12})
        '
        'dgvDisC12
        '
        Me.dgvDisC12.GridControl = Me.dgcDisC12
        Me.dgvDisC12.GridID = Nothing
        Me.dgvDisC12.Name = "dgvDisC12"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl3.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelControl3.Location = New System.Drawing.Point(0, 0)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(473, 20)
        Me.LabelControl3.TabIndex = 4
        Me.LabelControl3.Text = "Chiết khấu doanh số mặt hàng"
        '
        'dgcDisC03
        '
        Me.dgcDisC03.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcDisC03.Location = New System.Drawing.Point(0, 20)
        Me.dgcDisC03.MainView = Me.dgvDisC03
        Me.dgcDisC03.Name = "dgcDisC03"
        Me.dgcDisC03.Size = New System.Drawing.Size(430, 439)
        Me.dgcDisC03.TabIndex = 1
        Me.dgcDisC03.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvDisC03})
        '
        'dgvDisC03
        '
        Me.dgvDisC03.GridControl = Me.dgcDisC03
        Me.dgvDisC03.GridID = Nothing
        Me.dgvDisC03.Name = "dgvDisC03"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl4.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelControl4.Location = New System.Drawing.Point(0, 0)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(430, 20)
        Me.LabelControl4.TabIndex = 5
        Me.LabelControl4.Text = "Chiết khấu doanh số đơn hàng"
        '
        'SM_frmDeliveryDis
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(914, 561)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.IsShowed = False
        Me.Name = "SM_frmDeliveryDis"
        Me.Text = "Tính chiết khấu ngay"
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        Me.JS_GroupControl1.PerformLayout()
        CType(Me.nudSaleAmt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtObjectName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtObjectID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.dgcDisC12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDisC12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcDisC03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDisC03, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_GroupControl1 As Libs.JS_GroupControl
    Friend WithEvents LabelControl1 As Libs.JS_Label
    Friend WithEvents txtObjectName As Libs.JS_TextBox
    Friend WithEvents txtObjectID As Libs.JS_TextBox
    Friend WithEvents nudSaleAmt As Libs.JS_CalcEdit
    Friend WithEvents LabelControl2 As Libs.JS_Label
    Friend WithEvents btnCalc As Libs.JS_Button
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents dgcDisC12 As Libs.JS_GridControl
    Friend WithEvents dgvDisC12 As Libs.JS_GridView
    Friend WithEvents dgcDisC03 As Libs.JS_GridControl
    Friend WithEvents dgvDisC03 As Libs.JS_GridView
    Friend WithEvents LabelControl3 As Libs.JS_Label
    Friend WithEvents LabelControl4 As Libs.JS_Label
    Friend WithEvents btnClose As Libs.JS_Button
    Friend WithEvents btnOK As Libs.JS_Button
End Class
