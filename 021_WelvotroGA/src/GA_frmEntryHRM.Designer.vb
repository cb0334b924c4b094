<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GA_frmEntryHRM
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GA_frmEntryHRM))
        Me.cmbPeriodID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.chkIsKPI = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsPIT = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsUnion = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsInsurance = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsAllowance = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsSalary = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsDel = New Welvotro.Libs.JS_CheckBox()
        CType(Me.cmbPeriodID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.chkIsKPI.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsPIT.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsUnion.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsInsurance.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsAllowance.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsSalary.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsDel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbPeriodID
        '
        Me.cmbPeriodID.ComboID = ""
        Me.cmbPeriodID.DataSource = Nothing
        Me.cmbPeriodID.EditValue = ""
        Me.cmbPeriodID.EnterMoveNextControl = True
        Me.cmbPeriodID.IsCanEdit = False
        Me.cmbPeriodID.IsMenuHide = False
        Me.cmbPeriodID.Location = New System.Drawing.Point(105, 16)
        Me.cmbPeriodID.MenuID = ""
        Me.cmbPeriodID.Name = "cmbPeriodID"
        Me.cmbPeriodID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbPeriodID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPeriodID.Properties.Appearance.Options.UseFont = True
        Me.cmbPeriodID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPeriodID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbPeriodID.Properties.DropDownRows = 10
        Me.cmbPeriodID.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbPeriodID.Size = New System.Drawing.Size(100, 20)
        Me.cmbPeriodID.TabIndex = 1
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(22, 19)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(77, 14)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text = "Kỳ tính lương:"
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
        Me.JS_PrintBar1.GridEnable = True
        Me.JS_PrintBar1.GridImage = CType(resources.GetObject("JS_PrintBar1.GridImage"), System.Drawing.Image)
        Me.JS_PrintBar1.GridText1 = "Xem lưới"
        Me.JS_PrintBar1.GridText2 = "Grid"
        Me.JS_PrintBar1.GridVisible = False
        Me.JS_PrintBar1.Location = New System.Drawing.Point(18, 183)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotText2 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = False
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintImage = My.Resources.Resources.Notes2
        Me.JS_PrintBar1.PrintText1 = "Thực hiện"
        Me.JS_PrintBar1.PrintText2 = "Execute"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(297, 38)
        Me.JS_PrintBar1.TabIndex = 2
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.chkIsKPI)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsPIT)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsUnion)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsInsurance)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsAllowance)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsSalary)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.cmbPeriodID)
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(18, 12)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(297, 137)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'chkIsKPI
        '
        Me.chkIsKPI.EditValue = True
        Me.chkIsKPI.EnterMoveNextControl = True
        Me.chkIsKPI.IsCanEdit = False
        Me.chkIsKPI.Location = New System.Drawing.Point(18, 104)
        Me.chkIsKPI.Name = "chkIsKPI"
        Me.chkIsKPI.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsKPI.Properties.Appearance.Options.UseFont = True
        Me.chkIsKPI.Properties.AutoHeight = False
        Me.chkIsKPI.Properties.AutoWidth = True
        Me.chkIsKPI.Properties.Caption = "Lương HTCV"
        Me.chkIsKPI.Size = New System.Drawing.Size(92, 20)
        Me.chkIsKPI.TabIndex = 6
        Me.chkIsKPI.Text1 = Nothing
        Me.chkIsKPI.Text2 = Nothing
        Me.chkIsKPI.ToolTip = "Lương hoàn thành công việc (Lương đánh giá)"
        Me.chkIsKPI.Value = 0
        '
        'chkIsPIT
        '
        Me.chkIsPIT.EditValue = True
        Me.chkIsPIT.EnterMoveNextControl = True
        Me.chkIsPIT.IsCanEdit = False
        Me.chkIsPIT.Location = New System.Drawing.Point(145, 78)
        Me.chkIsPIT.Name = "chkIsPIT"
        Me.chkIsPIT.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsPIT.Properties.Appearance.Options.UseFont = True
        Me.chkIsPIT.Properties.AutoHeight = False
        Me.chkIsPIT.Properties.AutoWidth = True
        Me.chkIsPIT.Properties.Caption = "Thuế TNCN"
        Me.chkIsPIT.Size = New System.Drawing.Size(86, 20)
        Me.chkIsPIT.TabIndex = 5
        Me.chkIsPIT.Text1 = Nothing
        Me.chkIsPIT.Text2 = Nothing
        Me.chkIsPIT.Value = 0
        '
        'chkIsUnion
        '
        Me.chkIsUnion.EditValue = True
        Me.chkIsUnion.EnterMoveNextControl = True
        Me.chkIsUnion.IsCanEdit = False
        Me.chkIsUnion.Location = New System.Drawing.Point(145, 52)
        Me.chkIsUnion.Name = "chkIsUnion"
        Me.chkIsUnion.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsUnion.Properties.Appearance.Options.UseFont = True
        Me.chkIsUnion.Properties.AutoHeight = False
        Me.chkIsUnion.Properties.AutoWidth = True
        Me.chkIsUnion.Properties.Caption = "Công đoàn"
        Me.chkIsUnion.Size = New System.Drawing.Size(81, 20)
        Me.chkIsUnion.TabIndex = 3
        Me.chkIsUnion.Text1 = Nothing
        Me.chkIsUnion.Text2 = Nothing
        Me.chkIsUnion.Value = 0
        '
        'chkIsInsurance
        '
        Me.chkIsInsurance.EditValue = True
        Me.chkIsInsurance.EnterMoveNextControl = True
        Me.chkIsInsurance.IsCanEdit = False
        Me.chkIsInsurance.Location = New System.Drawing.Point(145, 104)
        Me.chkIsInsurance.Name = "chkIsInsurance"
        Me.chkIsInsurance.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsInsurance.Properties.Appearance.Options.UseFont = True
        Me.chkIsInsurance.Properties.AutoHeight = False
        Me.chkIsInsurance.Properties.AutoWidth = True
        Me.chkIsInsurance.Properties.Caption = "Bảo hiểm (XH-YT-TN)"
        Me.chkIsInsurance.Size = New System.Drawing.Size(141, 20)
        Me.chkIsInsurance.TabIndex = 7
        Me.chkIsInsurance.Text1 = Nothing
        Me.chkIsInsurance.Text2 = Nothing
        Me.chkIsInsurance.Value = 0
        '
        'chkIsAllowance
        '
        Me.chkIsAllowance.EditValue = True
        Me.chkIsAllowance.EnterMoveNextControl = True
        Me.chkIsAllowance.IsCanEdit = False
        Me.chkIsAllowance.Location = New System.Drawing.Point(18, 78)
        Me.chkIsAllowance.Name = "chkIsAllowance"
        Me.chkIsAllowance.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsAllowance.Properties.Appearance.Options.UseFont = True
        Me.chkIsAllowance.Properties.AutoHeight = False
        Me.chkIsAllowance.Properties.AutoWidth = True
        Me.chkIsAllowance.Properties.Caption = "Phụ cấp - biệt lệ"
        Me.chkIsAllowance.Size = New System.Drawing.Size(112, 20)
        Me.chkIsAllowance.TabIndex = 4
        Me.chkIsAllowance.Text1 = Nothing
        Me.chkIsAllowance.Text2 = Nothing
        Me.chkIsAllowance.Value = 0
        '
        'chkIsSalary
        '
        Me.chkIsSalary.EditValue = True
        Me.chkIsSalary.EnterMoveNextControl = True
        Me.chkIsSalary.IsCanEdit = False
        Me.chkIsSalary.Location = New System.Drawing.Point(18, 52)
        Me.chkIsSalary.Name = "chkIsSalary"
        Me.chkIsSalary.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsSalary.Properties.Appearance.Options.UseFont = True
        Me.chkIsSalary.Properties.AutoHeight = False
        Me.chkIsSalary.Properties.AutoWidth = True
        Me.chkIsSalary.Properties.Caption = "Lương (TG+SP)"
        Me.chkIsSalary.Size = New System.Drawing.Size(109, 20)
        Me.chkIsSalary.TabIndex = 2
        Me.chkIsSalary.Text1 = Nothing
        Me.chkIsSalary.Text2 = Nothing
        Me.chkIsSalary.Value = 0
        '
        'chkIsDel
        '
        Me.chkIsDel.EnterMoveNextControl = True
        Me.chkIsDel.IsCanEdit = False
        Me.chkIsDel.Location = New System.Drawing.Point(18, 156)
        Me.chkIsDel.Name = "chkIsDel"
        Me.chkIsDel.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsDel.Properties.Appearance.ForeColor = System.Drawing.Color.Red
        Me.chkIsDel.Properties.Appearance.Options.UseFont = True
        Me.chkIsDel.Properties.Appearance.Options.UseForeColor = True
        Me.chkIsDel.Properties.AutoHeight = False
        Me.chkIsDel.Properties.AutoWidth = True
        Me.chkIsDel.Properties.Caption = "Xóa phiếu hạch toán lương cũ"
        Me.chkIsDel.Size = New System.Drawing.Size(187, 20)
        Me.chkIsDel.TabIndex = 1
        Me.chkIsDel.Text1 = Nothing
        Me.chkIsDel.Text2 = Nothing
        Me.chkIsDel.ToolTip = "-Tick: Xóa tất cả phiếu của kỳ lương." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Không tick: Có thể hạch to" &
    "án lương nhiều lần."
        Me.chkIsDel.Value = 0
        '
        'GA_frmEntryHRM
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(331, 239)
        Me.Controls.Add(Me.chkIsDel)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Controls.Add(Me.JS_PrintBar1)
        Me.Name = "GA_frmEntryHRM"
        Me.Text = "Kỳ tính lương"
        CType(Me.cmbPeriodID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.chkIsKPI.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsPIT.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsUnion.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsInsurance.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsAllowance.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsSalary.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsDel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbPeriodID As Welvotro.Libs.JS_Combo
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_PrintBar1 As Welvotro.Libs.JS_PrintBar
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents chkIsPIT As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsUnion As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsInsurance As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsAllowance As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsSalary As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsDel As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsKPI As Welvotro.Libs.JS_CheckBox
End Class
