<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MZ_frmNormCost
    Inherits Welvotro.Libs.JS_Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MZ_frmNormCost))
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.AP_iData1 = New Welvotro.AP.AP_ucData()
        Me.JS_GroupControl2 = New Welvotro.Libs.JS_GroupControl()
        Me.chkIsLot = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsReal = New Welvotro.Libs.JS_CheckBox()
        Me.AP_Branch1 = New Welvotro.AP.AP_ucBranch()
        Me.AP_PeriodDate1 = New Welvotro.AP.AP_ucPeriodDate()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.JS_GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl2.SuspendLayout()
        CType(Me.chkIsLot.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsReal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Controls.Add(Me.JS_PrintBar1)
        Me.JS_GroupControl1.Controls.Add(Me.AP_iData1)
        Me.JS_GroupControl1.Controls.Add(Me.JS_GroupControl2)
        Me.JS_GroupControl1.Controls.Add(Me.AP_Branch1)
        Me.JS_GroupControl1.Controls.Add(Me.AP_PeriodDate1)
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(54, 32)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Padding = New System.Windows.Forms.Padding(5)
        Me.JS_GroupControl1.Size = New System.Drawing.Size(500, 246)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Text = "Tính giá thành định mức"
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'JS_PrintBar1
        '
        Me.JS_PrintBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_PrintBar1.Appearance.Options.UseFont = True
        Me.JS_PrintBar1.CloseEnable = True
        Me.JS_PrintBar1.CloseImage = CType(resources.GetObject("JS_PrintBar1.CloseImage"), System.Drawing.Image)
        Me.JS_PrintBar1.CloseText1 = "Đóng"
        Me.JS_PrintBar1.CloseVisible = True
        Me.JS_PrintBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PrintBar1.GridEnable = True
        Me.JS_PrintBar1.GridHint = "Xem dữ liệu trên lưới (Ctrl+G)"
        Me.JS_PrintBar1.GridImage = CType(resources.GetObject("JS_PrintBar1.GridImage"), System.Drawing.Image)
        Me.JS_PrintBar1.GridText1 = "Xem lưới"
        Me.JS_PrintBar1.GridVisible = False
        Me.JS_PrintBar1.Location = New System.Drawing.Point(7, 198)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.Padding = New System.Windows.Forms.Padding(2)
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotHint = "Xem dữ liệu trên lưới (Ctrl+G)"
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = False
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintHint = "Xem trước khi in (Ctrl+I)"
        Me.JS_PrintBar1.PrintImage = My.Resources.Resources.Ok
        Me.JS_PrintBar1.PrintText1 = "Thực hiện"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(486, 40)
        Me.JS_PrintBar1.TabIndex = 3
        '
        'AP_iData1
        '
        Me.AP_iData1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_iData1.Appearance.Options.UseFont = True
        Me.AP_iData1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_iData1.Location = New System.Drawing.Point(7, 164)
        Me.AP_iData1.Name = "AP_iData1"
        Me.AP_iData1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_iData1.Size = New System.Drawing.Size(486, 34)
        Me.AP_iData1.TabIndex = 2
        Me.AP_iData1.TextOpt1 = "Quản trị"
        Me.AP_iData1.TextOpt2 = "Tài chính"
        Me.AP_iData1.TextTitle = "Lớp dữ liệu"
        Me.AP_iData1.Value = CType(1, Byte)
        '
        'JS_GroupControl2
        '
        Me.JS_GroupControl2.Controls.Add(Me.chkIsLot)
        Me.JS_GroupControl2.Controls.Add(Me.chkIsReal)
        Me.JS_GroupControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_GroupControl2.IsCanEdit = False
        Me.JS_GroupControl2.Location = New System.Drawing.Point(7, 108)
        Me.JS_GroupControl2.Name = "JS_GroupControl2"
        Me.JS_GroupControl2.Size = New System.Drawing.Size(486, 56)
        Me.JS_GroupControl2.TabIndex = 5
        Me.JS_GroupControl2.Text = "Tùy chọn"
        Me.JS_GroupControl2.Value = CType(0, Byte)
        '
        'chkIsLot
        '
        Me.chkIsLot.EnterMoveNextControl = True
        Me.chkIsLot.IsCanEdit = False
        Me.chkIsLot.Location = New System.Drawing.Point(141, 27)
        Me.chkIsLot.Name = "chkIsLot"
        Me.chkIsLot.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsLot.Properties.Appearance.Options.UseFont = True
        Me.chkIsLot.Properties.AutoHeight = False
        Me.chkIsLot.Properties.AutoWidth = True
        Me.chkIsLot.Properties.Caption = "Tính giá vốn hàng tồn kho theo Lô"
        Me.chkIsLot.Size = New System.Drawing.Size(215, 20)
        Me.chkIsLot.TabIndex = 1
        Me.chkIsLot.Value = 0
        '
        'chkIsReal
        '
        Me.chkIsReal.EnterMoveNextControl = True
        Me.chkIsReal.IsCanEdit = False
        Me.chkIsReal.Location = New System.Drawing.Point(23, 27)
        Me.chkIsReal.Name = "chkIsReal"
        Me.chkIsReal.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsReal.Properties.Appearance.Options.UseFont = True
        Me.chkIsReal.Properties.AutoHeight = False
        Me.chkIsReal.Properties.AutoWidth = True
        Me.chkIsReal.Properties.Caption = "Áp giá định mức"
        Me.chkIsReal.Size = New System.Drawing.Size(112, 20)
        Me.chkIsReal.TabIndex = 0
        Me.chkIsReal.Value = 0
        '
        'AP_Branch1
        '
        Me.AP_Branch1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_Branch1.Appearance.Options.UseFont = True
        Me.AP_Branch1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Branch1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_Branch1.IsAllowListed = True
        Me.AP_Branch1.IsBranch = False
        Me.AP_Branch1.IsBranchEnable = True
        Me.AP_Branch1.Location = New System.Drawing.Point(7, 68)
        Me.AP_Branch1.Name = "AP_Branch1"
        Me.AP_Branch1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_Branch1.Size = New System.Drawing.Size(486, 40)
        Me.AP_Branch1.TabIndex = 1
        Me.AP_Branch1.TextCheck = "Tính giá riêng cho từng Đơn vị"
        Me.AP_Branch1.TextEnable = True
        Me.AP_Branch1.TextTitle = "Đơn vị"
        '
        'AP_PeriodDate1
        '
        Me.AP_PeriodDate1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_PeriodDate1.Appearance.Options.UseFont = True
        Me.AP_PeriodDate1.Date1Enable = False
        Me.AP_PeriodDate1.Date2Enable = False
        Me.AP_PeriodDate1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_PeriodDate1.iPeriodic = CType(1, Byte)
        Me.AP_PeriodDate1.iRange = CType(0, Byte)
        Me.AP_PeriodDate1.Location = New System.Drawing.Point(7, 28)
        Me.AP_PeriodDate1.Name = "AP_PeriodDate1"
        Me.AP_PeriodDate1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_PeriodDate1.PeriodIDEnable = True
        Me.AP_PeriodDate1.PeriodTitle = "Thời gian"
        Me.AP_PeriodDate1.Size = New System.Drawing.Size(486, 40)
        Me.AP_PeriodDate1.TabIndex = 0
        '
        'MZ_frmNormCost
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(604, 327)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Name = "MZ_frmNormCost"
        Me.Text = "Tính giá thành định mức"
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        CType(Me.JS_GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl2.ResumeLayout(False)
        Me.JS_GroupControl2.PerformLayout()
        CType(Me.chkIsLot.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsReal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_GroupControl1 As Libs.JS_GroupControl
    Friend WithEvents AP_Branch1 As AP.AP_ucBranch
    Friend WithEvents JS_PrintBar1 As Libs.JS_PrintBar
    Friend WithEvents AP_PeriodDate1 As AP.AP_ucPeriodDate
    Friend WithEvents AP_iData1 As AP.AP_ucData
    Friend WithEvents JS_GroupControl2 As Libs.JS_GroupControl
    Friend WithEvents chkIsReal As Libs.JS_CheckBox
    Friend WithEvents chkIsLot As Libs.JS_CheckBox
End Class
