<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CB_ucSetup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CB_ucSetup))
        Me.JS_GroupControl5 = New Welvotro.Libs.JS_GroupControl()
        Me.chkiDenySM2 = New Welvotro.Libs.JS_CheckBox()
        Me.nudiDenySM1 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.nudiPrmDay = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.chkIsDenyTerm = New Welvotro.Libs.JS_CheckBox()
        Me.btnAllowCB = New Welvotro.Libs.JS_Button()
        Me.dgcCB = New Welvotro.Libs.JS_GridControl()
        Me.dgvCB = New Welvotro.Libs.JS_GridView()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.dgcDM = New Welvotro.Libs.JS_GridControl()
        Me.dgvDM = New Welvotro.Libs.JS_GridView()
        CType(Me.JS_GroupControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl5.SuspendLayout()
        CType(Me.chkiDenySM2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiDenySM1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiPrmDay.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsDenyTerm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcCB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.dgcDM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_GroupControl5
        '
        Me.JS_GroupControl5.Controls.Add(Me.chkiDenySM2)
        Me.JS_GroupControl5.Controls.Add(Me.nudiDenySM1)
        Me.JS_GroupControl5.Controls.Add(Me.JS_Label2)
        Me.JS_GroupControl5.Controls.Add(Me.nudiPrmDay)
        Me.JS_GroupControl5.Controls.Add(Me.JS_Label1)
        Me.JS_GroupControl5.Controls.Add(Me.chkIsDenyTerm)
        Me.JS_GroupControl5.Controls.Add(Me.btnAllowCB)
        Me.JS_GroupControl5.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_GroupControl5.IsCanEdit = False
        Me.JS_GroupControl5.Location = New System.Drawing.Point(0, 0)
        Me.JS_GroupControl5.Name = "JS_GroupControl5"
        Me.JS_GroupControl5.Size = New System.Drawing.Size(775, 132)
        Me.JS_GroupControl5.TabIndex = 0
        Me.JS_GroupControl5.Text = "Thông số"
        Me.JS_GroupControl5.Value = CType(0, Byte)
        '
        'chkiDenySM2
        '
        Me.chkiDenySM2.EnterMoveNextControl = True
        Me.chkiDenySM2.IsCanEdit = True
        Me.chkiDenySM2.Location = New System.Drawing.Point(22, 51)
        Me.chkiDenySM2.Name = "chkiDenySM2"
        Me.chkiDenySM2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkiDenySM2.Properties.Appearance.Options.UseFont = True
        Me.chkiDenySM2.Properties.AutoHeight = False
        Me.chkiDenySM2.Properties.AutoWidth = True
        Me.chkiDenySM2.Properties.Caption = "Cấm bán hàng, nếu công nợ quá hạn mức"
        Me.chkiDenySM2.Size = New System.Drawing.Size(255, 20)
        Me.chkiDenySM2.TabIndex = 1
        Me.chkiDenySM2.Value = 0
        '
        'nudiDenySM1
        '
        Me.nudiDenySM1.EditValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudiDenySM1.EnterMoveNextControl = True
        Me.nudiDenySM1.FormatString = "N0"
        Me.nudiDenySM1.IsCanEdit = True
        Me.nudiDenySM1.Location = New System.Drawing.Point(332, 97)
        Me.nudiDenySM1.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudiDenySM1.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudiDenySM1.Name = "nudiDenySM1"
        Me.nudiDenySM1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiDenySM1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiDenySM1.Properties.Appearance.Options.UseFont = True
        Me.nudiDenySM1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudiDenySM1.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiDenySM1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiDenySM1.Properties.EditFormat.FormatString = "N0"
        Me.nudiDenySM1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiDenySM1.Properties.ShowCloseButton = True
        Me.nudiDenySM1.Size = New System.Drawing.Size(80, 20)
        Me.nudiDenySM1.TabIndex = 5
        Me.nudiDenySM1.ToolTip = "Không sử dụng, nhập: -1"
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(22, 100)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(279, 14)
        Me.JS_Label2.TabIndex = 4
        Me.JS_Label2.Text = "Cấm giao dịch bán hàng nếu CN quá hạn (> ngày):"
        '
        'nudiPrmDay
        '
        Me.nudiPrmDay.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiPrmDay.EnterMoveNextControl = True
        Me.nudiPrmDay.FormatString = "N0"
        Me.nudiPrmDay.IsCanEdit = True
        Me.nudiPrmDay.Location = New System.Drawing.Point(332, 74)
        Me.nudiPrmDay.MaxValue = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudiPrmDay.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiPrmDay.Name = "nudiPrmDay"
        Me.nudiPrmDay.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiPrmDay.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiPrmDay.Properties.Appearance.Options.UseFont = True
        Me.nudiPrmDay.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudiPrmDay.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiPrmDay.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiPrmDay.Properties.EditFormat.FormatString = "N0"
        Me.nudiPrmDay.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiPrmDay.Properties.ShowCloseButton = True
        Me.nudiPrmDay.Size = New System.Drawing.Size(80, 20)
        Me.nudiPrmDay.TabIndex = 3
        Me.nudiPrmDay.ToolTip = "Cộng thêm (n) ngày vào hạn thanh toán."
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(22, 77)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(304, 14)
        Me.JS_Label1.TabIndex = 2
        Me.JS_Label1.Text = "Số ngày được phép gia hạn công nợ phải thu (n ngày):"
        '
        'chkIsDenyTerm
        '
        Me.chkIsDenyTerm.EnterMoveNextControl = True
        Me.chkIsDenyTerm.IsCanEdit = True
        Me.chkIsDenyTerm.Location = New System.Drawing.Point(22, 28)
        Me.chkIsDenyTerm.Name = "chkIsDenyTerm"
        Me.chkIsDenyTerm.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsDenyTerm.Properties.Appearance.Options.UseFont = True
        Me.chkIsDenyTerm.Properties.AutoHeight = False
        Me.chkIsDenyTerm.Properties.AutoWidth = True
        Me.chkIsDenyTerm.Properties.Caption = "Cấm thay đổi điều khoản thanh toán (bán hàng)"
        Me.chkIsDenyTerm.Size = New System.Drawing.Size(288, 20)
        Me.chkIsDenyTerm.TabIndex = 0
        Me.chkIsDenyTerm.Value = 0
        '
        'btnAllowCB
        '
        Me.btnAllowCB.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAllowCB.Appearance.Options.UseFont = True
        Me.btnAllowCB.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnAllowCB.ImageOptions.Image = CType(resources.GetObject("btnAllowCB.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAllowCB.IsCanEdit = False
        Me.btnAllowCB.Location = New System.Drawing.Point(576, 100)
        Me.btnAllowCB.MenuStrip = Nothing
        Me.btnAllowCB.Name = "btnAllowCB"
        Me.btnAllowCB.Size = New System.Drawing.Size(174, 23)
        Me.btnAllowCB.TabIndex = 0
        Me.btnAllowCB.Text = "Cấp quyền tài khoản tiền"
        '
        'dgcCB
        '
        Me.dgcCB.Location = New System.Drawing.Point(49, 16)
        Me.dgcCB.MainView = Me.dgvCB
        Me.dgcCB.Name = "dgcCB"
        Me.dgcCB.Size = New System.Drawing.Size(291, 184)
        Me.dgcCB.TabIndex = 1
        Me.dgcCB.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvCB})
        '
        'dgvCB
        '
        Me.dgvCB.GridControl = Me.dgcCB
        Me.dgvCB.GroupPanelText = "Cho phép chi âm tiền"
        Me.dgvCB.Name = "dgvCB"
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.None
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 132)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.dgcCB)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.dgcDM)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(775, 246)
        Me.SplitContainerControl1.SplitterPosition = 384
        Me.SplitContainerControl1.TabIndex = 2
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'dgcDM
        '
        Me.dgcDM.Location = New System.Drawing.Point(70, 31)
        Me.dgcDM.MainView = Me.dgvDM
        Me.dgcDM.Name = "dgcDM"
        Me.dgcDM.Size = New System.Drawing.Size(291, 184)
        Me.dgcDM.TabIndex = 2
        Me.dgcDM.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvDM})
        '
        'dgvDM
        '
        Me.dgvDM.GridControl = Me.dgcDM
        Me.dgvDM.GroupPanelText = "Cấm thanh toán công nợ (phải trả) khi chưa đến hạn"
        Me.dgvDM.Name = "dgvDM"
        '
        'CB_ucSetup
        '
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.JS_GroupControl5)
        Me.Name = "CB_ucSetup"
        Me.Size = New System.Drawing.Size(775, 378)
        CType(Me.JS_GroupControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl5.ResumeLayout(False)
        Me.JS_GroupControl5.PerformLayout()
        CType(Me.chkiDenySM2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiDenySM1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiPrmDay.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsDenyTerm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcCB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.dgcDM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_GroupControl5 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents btnAllowCB As Welvotro.Libs.JS_Button
    Friend WithEvents dgcCB As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvCB As Welvotro.Libs.JS_GridView
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents dgcDM As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvDM As Welvotro.Libs.JS_GridView
    Friend WithEvents nudiPrmDay As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents chkIsDenyTerm As Welvotro.Libs.JS_CheckBox
    Friend WithEvents nudiDenySM1 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents chkiDenySM2 As Welvotro.Libs.JS_CheckBox

End Class
