<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HK_frmBonusCalc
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HK_frmBonusCalc))
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.grbOption = New Welvotro.Libs.JS_GroupControl()
        Me.chkIsPit = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsOut = New Welvotro.Libs.JS_CheckBox()
        Me.AP_Depart = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_Branch1 = New Welvotro.AP.AP_ucBranch()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.AP_PeriodDate1 = New Welvotro.AP.AP_ucPeriodDate()
        Me.AP_Periodic1 = New Welvotro.AP.AP_ucPeriodic()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.grbOption, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbOption.SuspendLayout()
        CType(Me.chkIsPit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsOut.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.JS_PanelControl1.Controls.Add(Me.grbOption)
        Me.JS_PanelControl1.Controls.Add(Me.AP_Depart)
        Me.JS_PanelControl1.Controls.Add(Me.AP_Branch1)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.JS_PrintBar1)
        Me.JS_PanelControl1.Controls.Add(Me.AP_PeriodDate1)
        Me.JS_PanelControl1.Controls.Add(Me.AP_Periodic1)
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(68, 30)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(411, 345)
        Me.JS_PanelControl1.TabIndex = 1
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'grbOption
        '
        Me.grbOption.Controls.Add(Me.chkIsPit)
        Me.grbOption.Controls.Add(Me.chkIsOut)
        Me.grbOption.Dock = System.Windows.Forms.DockStyle.Top
        Me.grbOption.IsCanEdit = False
        Me.grbOption.Location = New System.Drawing.Point(0, 162)
        Me.grbOption.Name = "grbOption"
        Me.grbOption.Size = New System.Drawing.Size(411, 52)
        Me.grbOption.TabIndex = 4
        Me.grbOption.Text = "Tùy chọn khác"
        Me.grbOption.Value = CType(0, Byte)
        '
        'chkIsPit
        '
        Me.chkIsPit.EnterMoveNextControl = True
        Me.chkIsPit.IsCanEdit = False
        Me.chkIsPit.Location = New System.Drawing.Point(252, 25)
        Me.chkIsPit.Name = "chkIsPit"
        Me.chkIsPit.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsPit.Properties.Appearance.Options.UseFont = True
        Me.chkIsPit.Properties.AutoHeight = False
        Me.chkIsPit.Properties.AutoWidth = True
        Me.chkIsPit.Properties.Caption = "Thu nhập chịu thuế"
        Me.chkIsPit.Size = New System.Drawing.Size(132, 20)
        Me.chkIsPit.TabIndex = 1
        Me.chkIsPit.Value = 0
        '
        'chkIsOut
        '
        Me.chkIsOut.EnterMoveNextControl = True
        Me.chkIsOut.IsCanEdit = False
        Me.chkIsOut.Location = New System.Drawing.Point(15, 25)
        Me.chkIsOut.Name = "chkIsOut"
        Me.chkIsOut.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsOut.Properties.Appearance.Options.UseFont = True
        Me.chkIsOut.Properties.AutoHeight = False
        Me.chkIsOut.Properties.AutoWidth = True
        Me.chkIsOut.Properties.Caption = "Thu nhập ngoài bảng lương"
        Me.chkIsOut.Size = New System.Drawing.Size(175, 20)
        Me.chkIsOut.TabIndex = 0
        Me.chkIsOut.Value = 0
        '
        'AP_Depart
        '
        Me.AP_Depart.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_Depart.Appearance.Options.UseFont = True
        Me.AP_Depart.ButtonChecked = False
        Me.AP_Depart.ButtonVisible = False
        Me.AP_Depart.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Depart.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_Depart.IsAllowListed = True
        Me.AP_Depart.Location = New System.Drawing.Point(0, 122)
        Me.AP_Depart.Name = "AP_Depart"
        Me.AP_Depart.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_Depart.Size = New System.Drawing.Size(411, 40)
        Me.AP_Depart.TabIndex = 3
        Me.AP_Depart.TextTitle = "Bộ phận"
        '
        'AP_Branch1
        '
        Me.AP_Branch1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_Branch1.Appearance.Options.UseFont = True
        Me.AP_Branch1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Branch1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_Branch1.IsAllowListed = True
        Me.AP_Branch1.IsBranch = True
        Me.AP_Branch1.IsBranchEnable = False
        Me.AP_Branch1.Location = New System.Drawing.Point(0, 82)
        Me.AP_Branch1.Name = "AP_Branch1"
        Me.AP_Branch1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_Branch1.Size = New System.Drawing.Size(411, 40)
        Me.AP_Branch1.TabIndex = 2
        Me.AP_Branch1.TextCheck = "Xử lý công riêng từng đơn vị"
        Me.AP_Branch1.TextEnable = True
        Me.AP_Branch1.TextTitle = "Đơn vị"
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.JS_Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_Label2.Location = New System.Drawing.Point(0, 80)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(411, 2)
        Me.JS_Label2.TabIndex = 5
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
        Me.JS_PrintBar1.Location = New System.Drawing.Point(0, 305)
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
        Me.JS_PrintBar1.PrintImage = CType(resources.GetObject("JS_PrintBar1.PrintImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PrintText1 = "Thực hiện"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(411, 40)
        Me.JS_PrintBar1.TabIndex = 5
        '
        'AP_PeriodDate1
        '
        Me.AP_PeriodDate1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_PeriodDate1.Appearance.Options.UseFont = True
        Me.AP_PeriodDate1.Date1Enable = False
        Me.AP_PeriodDate1.Date2Enable = False
        Me.AP_PeriodDate1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_PeriodDate1.iPeriodic = CType(1, Byte)
        Me.AP_PeriodDate1.iRange = CType(2, Byte)
        Me.AP_PeriodDate1.Location = New System.Drawing.Point(0, 40)
        Me.AP_PeriodDate1.Name = "AP_PeriodDate1"
        Me.AP_PeriodDate1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_PeriodDate1.PeriodIDEnable = True
        Me.AP_PeriodDate1.PeriodTitle = "Kỳ lương"
        Me.AP_PeriodDate1.Size = New System.Drawing.Size(411, 40)
        Me.AP_PeriodDate1.TabIndex = 1
        '
        'AP_Periodic1
        '
        Me.AP_Periodic1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_Periodic1.Appearance.Options.UseFont = True
        Me.AP_Periodic1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Periodic1.Location = New System.Drawing.Point(0, 0)
        Me.AP_Periodic1.Name = "AP_Periodic1"
        Me.AP_Periodic1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_Periodic1.Period = CType(1, Byte)
        Me.AP_Periodic1.PeriodicEnable = True
        Me.AP_Periodic1.PeriodID1Enable = True
        Me.AP_Periodic1.PeriodID2Enable = False
        Me.AP_Periodic1.Range = CType(0, Byte)
        Me.AP_Periodic1.Size = New System.Drawing.Size(411, 40)
        Me.AP_Periodic1.TabIndex = 0
        '
        'HK_frmBonusCalc
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(548, 412)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Name = "HK_frmBonusCalc"
        Me.Text = "Tính lương-thưởng HTCV"
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        CType(Me.grbOption, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbOption.ResumeLayout(False)
        Me.grbOption.PerformLayout()
        CType(Me.chkIsPit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsOut.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents JS_PrintBar1 As Welvotro.Libs.JS_PrintBar
    Friend WithEvents AP_Branch1 As Welvotro.AP.AP_ucBranch
    Friend WithEvents AP_PeriodDate1 As Welvotro.AP.AP_ucPeriodDate
    Friend WithEvents AP_Depart As Welvotro.AP.AP_ucPrintListed
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents AP_Periodic1 As Welvotro.AP.AP_ucPeriodic
    Friend WithEvents grbOption As Welvotro.Libs.JS_GroupControl
    Friend WithEvents chkIsPit As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsOut As Welvotro.Libs.JS_CheckBox
End Class
