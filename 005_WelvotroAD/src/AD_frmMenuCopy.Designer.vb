<CompilerServices.DesignerGenerated()> _
Partial Public Class AD_frmMenuCopy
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AD_frmMenuCopy))
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.txtUser1Name = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.grbSource = New Welvotro.Libs.JS_GroupControl()
        Me.slkUser1ID = New Welvotro.Libs.JS_Search()
        Me.dgvUser1ID = New Welvotro.Libs.JS_GridView()
        Me.cmbBranch1ID = New Welvotro.Libs.JS_Combo()
        Me.Jx_Label3 = New Welvotro.Libs.JS_Label()
        Me.grbTarget = New Welvotro.Libs.JS_GroupControl()
        Me.slkUser2ID = New Welvotro.Libs.JS_Search()
        Me.dgvUser2ID = New Welvotro.Libs.JS_GridView()
        Me.cmbBranch2ID = New Welvotro.Libs.JS_Combo()
        Me.Jx_Label1 = New Welvotro.Libs.JS_Label()
        Me.txtUser2Name = New Welvotro.Libs.JS_TextBox()
        Me.Jx_Label2 = New Welvotro.Libs.JS_Label()
        Me.Jx_Label4 = New Welvotro.Libs.JS_Label()
        Me.dgcModule = New Welvotro.Libs.JS_GridControl()
        Me.dgvModule = New Welvotro.Libs.JS_GridView()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        CType(Me.txtUser1Name.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grbSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbSource.SuspendLayout()
        CType(Me.slkUser1ID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvUser1ID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbBranch1ID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grbTarget, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbTarget.SuspendLayout()
        CType(Me.slkUser2ID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvUser2ID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbBranch2ID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUser2Name.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcModule, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvModule, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_PrintBar1
        '
        Me.JS_PrintBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_PrintBar1.Appearance.Options.UseFont = True
        Me.JS_PrintBar1.CloseEnable = True
        Me.JS_PrintBar1.CloseImage = CType(resources.GetObject("JS_PrintBar1.CloseImage"), System.Drawing.Image)
        Me.JS_PrintBar1.CloseText1 = "Đóng"
        Me.JS_PrintBar1.CloseVisible = True
        Me.JS_PrintBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_PrintBar1.GridEnable = True
        Me.JS_PrintBar1.GridHint = "Xem dữ liệu trên lưới (Ctrl+G)"
        Me.JS_PrintBar1.GridImage = CType(resources.GetObject("JS_PrintBar1.GridImage"), System.Drawing.Image)
        Me.JS_PrintBar1.GridText1 = "Xem lưới"
        Me.JS_PrintBar1.GridVisible = False
        Me.JS_PrintBar1.Location = New System.Drawing.Point(3, 450)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.Padding = New System.Windows.Forms.Padding(2)
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotHint = "Xem dữ liệu trên lưới (Ctrl+G)"
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = False
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintHint = "Thực hiện"
        Me.JS_PrintBar1.PrintImage = My.Resources.Resources.Apply_16x16
        Me.JS_PrintBar1.PrintText1 = "Sao chép"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(509, 40)
        Me.JS_PrintBar1.TabIndex = 4
        '
        'txtUser1Name
        '
        Me.txtUser1Name.EditValue = ""
        Me.txtUser1Name.Enabled = False
        Me.txtUser1Name.EnterMoveNextControl = True
        Me.txtUser1Name.IsASCII = False
        Me.txtUser1Name.IsCanEdit = False
        Me.txtUser1Name.Location = New System.Drawing.Point(181, 31)
        Me.txtUser1Name.Name = "txtUser1Name"
        Me.txtUser1Name.Size = New System.Drawing.Size(200, 20)
        Me.txtUser1Name.TabIndex = 2
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(15, 34)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(57, 14)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Tài khoản:"
        '
        'grbSource
        '
        Me.grbSource.Controls.Add(Me.slkUser1ID)
        Me.grbSource.Controls.Add(Me.cmbBranch1ID)
        Me.grbSource.Controls.Add(Me.Jx_Label3)
        Me.grbSource.Controls.Add(Me.txtUser1Name)
        Me.grbSource.Controls.Add(Me.LabelControl1)
        Me.grbSource.Dock = System.Windows.Forms.DockStyle.Top
        Me.grbSource.IsCanEdit = False
        Me.grbSource.Location = New System.Drawing.Point(3, 3)
        Me.grbSource.Name = "grbSource"
        Me.grbSource.Size = New System.Drawing.Size(509, 65)
        Me.grbSource.TabIndex = 0
        Me.grbSource.Text = "Sao chép từ User:"
        Me.grbSource.Value = CType(0, Byte)
        '
        'slkUser1ID
        '
        Me.slkUser1ID.EnterMoveNextControl = True
        Me.slkUser1ID.IsCanEdit = False
        Me.slkUser1ID.IsMenuHide = False
        Me.slkUser1ID.Location = New System.Drawing.Point(78, 31)
        Me.slkUser1ID.Name = "slkUser1ID"
        Me.slkUser1ID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkUser1ID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkUser1ID.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.slkUser1ID.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.slkUser1ID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkUser1ID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.slkUser1ID.Properties.NullText = ""
        Me.slkUser1ID.Properties.PopupView = Me.dgvUser1ID
        Me.slkUser1ID.Properties.ShowClearButton = False
        Me.slkUser1ID.Properties.ShowNullValuePrompt = CType((DevExpress.XtraEditors.ShowNullValuePromptOptions.NullValue Or DevExpress.XtraEditors.ShowNullValuePromptOptions.EditorFocused), DevExpress.XtraEditors.ShowNullValuePromptOptions)
        Me.slkUser1ID.Properties.ValidateOnEnterKey = True
        Me.slkUser1ID.Size = New System.Drawing.Size(100, 20)
        Me.slkUser1ID.TabIndex = 1
        '
        'dgvUser1ID
        '
        Me.dgvUser1ID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvUser1ID.Name = "dgvUser1ID"
        Me.dgvUser1ID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvUser1ID.OptionsView.ShowGroupPanel = False
        '
        'cmbBranch1ID
        '
        Me.cmbBranch1ID.EditValue = ""
        Me.cmbBranch1ID.EnterMoveNextControl = True
        Me.cmbBranch1ID.IsCanEdit = True
        Me.cmbBranch1ID.IsMenuHide = False
        Me.cmbBranch1ID.Location = New System.Drawing.Point(431, 31)
        Me.cmbBranch1ID.Name = "cmbBranch1ID"
        Me.cmbBranch1ID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbBranch1ID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranch1ID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranch1ID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBranch1ID.Properties.Appearance.Options.UseFont = True
        Me.cmbBranch1ID.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.cmbBranch1ID.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cmbBranch1ID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbBranch1ID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbBranch1ID.Properties.DropDownRows = 10
        Me.cmbBranch1ID.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbBranch1ID.Size = New System.Drawing.Size(60, 20)
        Me.cmbBranch1ID.TabIndex = 4
        Me.cmbBranch1ID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'Jx_Label3
        '
        Me.Jx_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Jx_Label3.Appearance.Options.UseFont = True
        Me.Jx_Label3.Location = New System.Drawing.Point(387, 34)
        Me.Jx_Label3.Name = "Jx_Label3"
        Me.Jx_Label3.Size = New System.Drawing.Size(38, 14)
        Me.Jx_Label3.TabIndex = 3
        Me.Jx_Label3.Text = "Đơn vị:"
        '
        'grbTarget
        '
        Me.grbTarget.Controls.Add(Me.slkUser2ID)
        Me.grbTarget.Controls.Add(Me.cmbBranch2ID)
        Me.grbTarget.Controls.Add(Me.Jx_Label1)
        Me.grbTarget.Controls.Add(Me.txtUser2Name)
        Me.grbTarget.Controls.Add(Me.Jx_Label2)
        Me.grbTarget.Dock = System.Windows.Forms.DockStyle.Top
        Me.grbTarget.IsCanEdit = False
        Me.grbTarget.Location = New System.Drawing.Point(3, 71)
        Me.grbTarget.Name = "grbTarget"
        Me.grbTarget.Size = New System.Drawing.Size(509, 65)
        Me.grbTarget.TabIndex = 2
        Me.grbTarget.Text = "Sao chép cho User:"
        Me.grbTarget.Value = CType(0, Byte)
        '
        'slkUser2ID
        '
        Me.slkUser2ID.EnterMoveNextControl = True
        Me.slkUser2ID.IsCanEdit = False
        Me.slkUser2ID.IsMenuHide = False
        Me.slkUser2ID.Location = New System.Drawing.Point(78, 31)
        Me.slkUser2ID.Name = "slkUser2ID"
        Me.slkUser2ID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkUser2ID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkUser2ID.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.slkUser2ID.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.slkUser2ID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkUser2ID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.slkUser2ID.Properties.NullText = ""
        Me.slkUser2ID.Properties.PopupView = Me.dgvUser2ID
        Me.slkUser2ID.Properties.ShowClearButton = False
        Me.slkUser2ID.Properties.ShowNullValuePrompt = CType((DevExpress.XtraEditors.ShowNullValuePromptOptions.NullValue Or DevExpress.XtraEditors.ShowNullValuePromptOptions.EditorFocused), DevExpress.XtraEditors.ShowNullValuePromptOptions)
        Me.slkUser2ID.Properties.ValidateOnEnterKey = True
        Me.slkUser2ID.Size = New System.Drawing.Size(100, 20)
        Me.slkUser2ID.TabIndex = 1
        '
        'dgvUser2ID
        '
        Me.dgvUser2ID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvUser2ID.Name = "dgvUser2ID"
        Me.dgvUser2ID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvUser2ID.OptionsView.ShowGroupPanel = False
        '
        'cmbBranch2ID
        '
        Me.cmbBranch2ID.EditValue = ""
        Me.cmbBranch2ID.EnterMoveNextControl = True
        Me.cmbBranch2ID.IsCanEdit = True
        Me.cmbBranch2ID.IsMenuHide = False
        Me.cmbBranch2ID.Location = New System.Drawing.Point(431, 31)
        Me.cmbBranch2ID.Name = "cmbBranch2ID"
        Me.cmbBranch2ID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbBranch2ID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranch2ID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranch2ID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBranch2ID.Properties.Appearance.Options.UseFont = True
        Me.cmbBranch2ID.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.cmbBranch2ID.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cmbBranch2ID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbBranch2ID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbBranch2ID.Properties.DropDownRows = 10
        Me.cmbBranch2ID.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbBranch2ID.Size = New System.Drawing.Size(60, 20)
        Me.cmbBranch2ID.TabIndex = 4
        Me.cmbBranch2ID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'Jx_Label1
        '
        Me.Jx_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Jx_Label1.Appearance.Options.UseFont = True
        Me.Jx_Label1.Location = New System.Drawing.Point(387, 34)
        Me.Jx_Label1.Name = "Jx_Label1"
        Me.Jx_Label1.Size = New System.Drawing.Size(38, 14)
        Me.Jx_Label1.TabIndex = 3
        Me.Jx_Label1.Text = "Đơn vị:"
        '
        'txtUser2Name
        '
        Me.txtUser2Name.EditValue = ""
        Me.txtUser2Name.Enabled = False
        Me.txtUser2Name.EnterMoveNextControl = True
        Me.txtUser2Name.IsASCII = False
        Me.txtUser2Name.IsCanEdit = False
        Me.txtUser2Name.Location = New System.Drawing.Point(181, 31)
        Me.txtUser2Name.Name = "txtUser2Name"
        Me.txtUser2Name.Size = New System.Drawing.Size(200, 20)
        Me.txtUser2Name.TabIndex = 2
        '
        'Jx_Label2
        '
        Me.Jx_Label2.Location = New System.Drawing.Point(15, 34)
        Me.Jx_Label2.Name = "Jx_Label2"
        Me.Jx_Label2.Size = New System.Drawing.Size(57, 14)
        Me.Jx_Label2.TabIndex = 0
        Me.Jx_Label2.Text = "Tài khoản:"
        '
        'Jx_Label4
        '
        Me.Jx_Label4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Jx_Label4.Appearance.Options.UseFont = True
        Me.Jx_Label4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.Jx_Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Jx_Label4.Location = New System.Drawing.Point(3, 68)
        Me.Jx_Label4.Name = "Jx_Label4"
        Me.Jx_Label4.Size = New System.Drawing.Size(509, 3)
        Me.Jx_Label4.TabIndex = 1
        '
        'dgcModule
        '
        Me.dgcModule.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcModule.Location = New System.Drawing.Point(3, 139)
        Me.dgcModule.MainView = Me.dgvModule
        Me.dgcModule.Name = "dgcModule"
        Me.dgcModule.Size = New System.Drawing.Size(509, 311)
        Me.dgcModule.TabIndex = 3
        Me.dgcModule.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvModule})
        '
        'dgvModule
        '
        Me.dgvModule.GridControl = Me.dgcModule
        Me.dgvModule.Name = "dgvModule"
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.JS_Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_Label1.Location = New System.Drawing.Point(3, 136)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(509, 3)
        Me.JS_Label1.TabIndex = 5
        '
        'AD_frmMenuCopy
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(515, 493)
        Me.Controls.Add(Me.dgcModule)
        Me.Controls.Add(Me.JS_Label1)
        Me.Controls.Add(Me.grbTarget)
        Me.Controls.Add(Me.Jx_Label4)
        Me.Controls.Add(Me.JS_PrintBar1)
        Me.Controls.Add(Me.grbSource)
        Me.Name = "AD_frmMenuCopy"
        Me.Text = "Sao chép quyền"
        CType(Me.txtUser1Name.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grbSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbSource.ResumeLayout(False)
        Me.grbSource.PerformLayout()
        CType(Me.slkUser1ID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvUser1ID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbBranch1ID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grbTarget, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbTarget.ResumeLayout(False)
        Me.grbTarget.PerformLayout()
        CType(Me.slkUser2ID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvUser2ID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbBranch2ID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUser2Name.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcModule, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvModule, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_PrintBar1 As Welvotro.Libs.JS_PrintBar
    Friend WithEvents txtUser1Name As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
    Friend WithEvents grbSource As Welvotro.Libs.JS_GroupControl
    Friend WithEvents Jx_Label3 As Welvotro.Libs.JS_Label
    Friend WithEvents grbTarget As Welvotro.Libs.JS_GroupControl
    Friend WithEvents slkUser1ID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvUser1ID As Welvotro.Libs.JS_GridView
    Friend WithEvents slkUser2ID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvUser2ID As Welvotro.Libs.JS_GridView
    Friend WithEvents cmbBranch1ID As Welvotro.Libs.JS_Combo
    Friend WithEvents cmbBranch2ID As Welvotro.Libs.JS_Combo
    Friend WithEvents Jx_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents txtUser2Name As Welvotro.Libs.JS_TextBox
    Friend WithEvents Jx_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents Jx_Label4 As Welvotro.Libs.JS_Label
    Friend WithEvents dgcModule As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvModule As Welvotro.Libs.JS_GridView
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
End Class
