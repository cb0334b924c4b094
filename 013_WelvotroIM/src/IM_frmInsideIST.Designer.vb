<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IM_frmInsideIST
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(IM_frmInsideIST))
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.chkIsNoneAmt = New Welvotro.Libs.JS_CheckBox()
        Me.optAdj = New Welvotro.Libs.JS_RadioGroup()
        Me.cmbStoreID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.chkIsNoneAmt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optAdj.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbStoreID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.JS_PrintBar1.Location = New System.Drawing.Point(5, 184)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotHint = "Xem dữ liệu trên lưới (Ctrl+G)"
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = False
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintHint = "Xem trước khi in (Ctrl+I)"
        Me.JS_PrintBar1.PrintImage = My.Resources.Resources.Notes2
        Me.JS_PrintBar1.PrintText1 = "Thực hiện"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(339, 38)
        Me.JS_PrintBar1.TabIndex = 1
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Controls.Add(Me.chkIsNoneAmt)
        Me.JS_GroupControl1.Controls.Add(Me.optAdj)
        Me.JS_GroupControl1.Controls.Add(Me.cmbStoreID)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl1)
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(5, 5)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(339, 175)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Text = "Tùy chọn"
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'chkIsNoneAmt
        '
        Me.chkIsNoneAmt.EditValue = True
        Me.chkIsNoneAmt.EnterMoveNextControl = True
        Me.chkIsNoneAmt.IsCanEdit = False
        Me.chkIsNoneAmt.Location = New System.Drawing.Point(106, 54)
        Me.chkIsNoneAmt.Name = "chkIsNoneAmt"
        Me.chkIsNoneAmt.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsNoneAmt.Properties.Appearance.Options.UseFont = True
        Me.chkIsNoneAmt.Properties.AutoHeight = False
        Me.chkIsNoneAmt.Properties.AutoWidth = True
        Me.chkIsNoneAmt.Properties.Caption = "Không điều chỉnh giá trị tồn kho"
        Me.chkIsNoneAmt.Size = New System.Drawing.Size(199, 20)
        Me.chkIsNoneAmt.TabIndex = 2
        Me.chkIsNoneAmt.Value = 0
        '
        'optAdj
        '
        Me.optAdj.EditValue = CType(2, Byte)
        Me.optAdj.EnterMoveNextControl = True
        Me.optAdj.IsCanEdit = False
        Me.optAdj.Location = New System.Drawing.Point(15, 80)
        Me.optAdj.Name = "optAdj"
        Me.optAdj.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAdj.Properties.Appearance.Options.UseFont = True
        Me.optAdj.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(1, Byte), "Điều chỉnh Mã định danh theo Kiểm kê"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(2, Byte), "Điều chỉnh Mã hàng theo Kiểm kê"), New DevExpress.XtraEditors.Controls.RadioGroupItem(9.0R, "Điều chỉnh tất cả mặt hàng có trong kho")})
        Me.optAdj.Size = New System.Drawing.Size(304, 82)
        Me.optAdj.TabIndex = 3
        '
        'cmbStoreID
        '
        Me.cmbStoreID.ComboID = ""
        Me.cmbStoreID.DataSource = Nothing
        Me.cmbStoreID.EditValue = ""
        Me.cmbStoreID.EnterMoveNextControl = True
        Me.cmbStoreID.IsCanEdit = False
        Me.cmbStoreID.IsMenuHide = False
        Me.cmbStoreID.Location = New System.Drawing.Point(106, 27)
        Me.cmbStoreID.MenuID = ""
        Me.cmbStoreID.Name = "cmbStoreID"
        Me.cmbStoreID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbStoreID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbStoreID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStoreID.Properties.Appearance.Options.UseFont = True
        Me.cmbStoreID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbStoreID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbStoreID.Properties.DropDownRows = 10
        Me.cmbStoreID.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbStoreID.Size = New System.Drawing.Size(100, 20)
        Me.cmbStoreID.TabIndex = 1
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(15, 30)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(85, 14)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Kho điều chỉnh:"
        '
        'IM_frmInsideIST
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(349, 227)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Controls.Add(Me.JS_PrintBar1)
        Me.Name = "IM_frmInsideIST"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Text = "Điều chỉnh kiểm kê"
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        Me.JS_GroupControl1.PerformLayout()
        CType(Me.chkIsNoneAmt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optAdj.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbStoreID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_PrintBar1 As Libs.JS_PrintBar
    Friend WithEvents JS_GroupControl1 As Libs.JS_GroupControl
    Friend WithEvents cmbStoreID As Libs.JS_Combo
    Friend WithEvents LabelControl1 As Libs.JS_Label
    Friend WithEvents optAdj As Libs.JS_RadioGroup
    Friend WithEvents chkIsNoneAmt As Libs.JS_CheckBox
End Class
