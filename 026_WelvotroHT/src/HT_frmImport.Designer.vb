<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class HT_frmImport
    Inherits Libs.JS_Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HT_frmImport))
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.cldDate1 = New Welvotro.Libs.JS_DateEdit()
        Me.cldDate2 = New Welvotro.Libs.JS_DateEdit()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.cmbPeriodID = New Welvotro.Libs.JS_Combo()
        CType(Me.cldDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPeriodID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(69, 42)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(50, 14)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text = "Từ ngày:"
        '
        'cldDate1
        '
        Me.cldDate1.EditValue = Nothing
        Me.cldDate1.EnterMoveNextControl = True
        Me.cldDate1.IsCanEdit = False
        Me.cldDate1.Location = New System.Drawing.Point(131, 39)
        Me.cldDate1.Name = "cldDate1"
        Me.cldDate1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldDate1.Properties.Appearance.Options.UseFont = True
        Me.cldDate1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate1.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate1.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDate1.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldDate1.Size = New System.Drawing.Size(112, 20)
        Me.cldDate1.TabIndex = 1
        '
        'cldDate2
        '
        Me.cldDate2.EditValue = Nothing
        Me.cldDate2.EnterMoveNextControl = True
        Me.cldDate2.IsCanEdit = False
        Me.cldDate2.Location = New System.Drawing.Point(131, 63)
        Me.cldDate2.Name = "cldDate2"
        Me.cldDate2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldDate2.Properties.Appearance.Options.UseFont = True
        Me.cldDate2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate2.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate2.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDate2.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldDate2.Size = New System.Drawing.Size(112, 20)
        Me.cldDate2.TabIndex = 3
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(69, 66)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(56, 14)
        Me.JS_Label2.TabIndex = 2
        Me.JS_Label2.Text = "Đến ngày:"
        '
        'JS_PrintBar1
        '
        Me.JS_PrintBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_PrintBar1.Appearance.Options.UseFont = True
        Me.JS_PrintBar1.CloseEnable = True
        Me.JS_PrintBar1.CloseImage = CType(resources.GetObject("JS_PrintBar1.CloseImage"), System.Drawing.Image)
        Me.JS_PrintBar1.CloseText1 = "Đóng"
        Me.JS_PrintBar1.CloseVisible = True
        Me.JS_PrintBar1.GridEnable = True
        Me.JS_PrintBar1.GridImage = CType(resources.GetObject("JS_PrintBar1.GridImage"), System.Drawing.Image)
        Me.JS_PrintBar1.GridText1 = "Xem lưới"
        Me.JS_PrintBar1.GridVisible = False
        Me.JS_PrintBar1.Location = New System.Drawing.Point(14, 98)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = False
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintImage = CType(resources.GetObject("JS_PrintBar1.PrintImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PrintText1 = "Chấp nhận"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(270, 38)
        Me.JS_PrintBar1.TabIndex = 4
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(69, 18)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(77, 14)
        Me.JS_Label3.TabIndex = 5
        Me.JS_Label3.Text = "Kỳ tính lương:"
        '
        'cmbPeriodID
        '
        Me.cmbPeriodID.ComboID = ""
        Me.cmbPeriodID.DataSource = Nothing
        Me.cmbPeriodID.EnterMoveNextControl = True
        Me.cmbPeriodID.IsCanEdit = False
        Me.cmbPeriodID.IsMenuHide = False
        Me.cmbPeriodID.Location = New System.Drawing.Point(153, 15)
        Me.cmbPeriodID.MenuID = ""
        Me.cmbPeriodID.Name = "cmbPeriodID"
        Me.cmbPeriodID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbPeriodID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPeriodID.Properties.Appearance.Options.UseFont = True
        Me.cmbPeriodID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPeriodID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbPeriodID.Properties.DropDownRows = 10
        Me.cmbPeriodID.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbPeriodID.Size = New System.Drawing.Size(90, 20)
        Me.cmbPeriodID.TabIndex = 6
        '
        'HT_frmImport
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(303, 158)
        Me.Controls.Add(Me.cmbPeriodID)
        Me.Controls.Add(Me.JS_Label3)
        Me.Controls.Add(Me.JS_PrintBar1)
        Me.Controls.Add(Me.cldDate2)
        Me.Controls.Add(Me.JS_Label2)
        Me.Controls.Add(Me.cldDate1)
        Me.Controls.Add(Me.JS_Label1)
        Me.Name = "HT_frmImport"
        Me.Text = "Khoảng thời gian chấm công:"
        CType(Me.cldDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPeriodID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents cldDate1 As Libs.JS_DateEdit
    Friend WithEvents cldDate2 As Libs.JS_DateEdit
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents JS_PrintBar1 As Libs.JS_PrintBar
    Friend WithEvents JS_Label3 As Libs.JS_Label
    Friend WithEvents cmbPeriodID As Libs.JS_Combo
End Class
