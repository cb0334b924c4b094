<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HK_frmRating_Calc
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HK_frmRating_Calc))
        Me.pnlGroup = New Welvotro.Libs.JS_PanelControl()
        Me.AP_EmpList = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_Depart = New Welvotro.AP.AP_ucPrintListed()
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.AP_Branch1 = New Welvotro.AP.AP_ucBranch()
        Me.AP_Periodic1 = New Welvotro.AP.AP_ucPeriodic()
        CType(Me.pnlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlGroup
        '
        Me.pnlGroup.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnlGroup.Controls.Add(Me.AP_EmpList)
        Me.pnlGroup.Controls.Add(Me.AP_Depart)
        Me.pnlGroup.Controls.Add(Me.JS_PrintBar1)
        Me.pnlGroup.Controls.Add(Me.AP_Branch1)
        Me.pnlGroup.Controls.Add(Me.AP_Periodic1)
        Me.pnlGroup.IsCanEdit = False
        Me.pnlGroup.Location = New System.Drawing.Point(48, 32)
        Me.pnlGroup.Name = "pnlGroup"
        Me.pnlGroup.Size = New System.Drawing.Size(411, 280)
        Me.pnlGroup.TabIndex = 0
        Me.pnlGroup.Value = CType(0, Byte)
        '
        'AP_EmpList
        '
        Me.AP_EmpList.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_EmpList.Appearance.Options.UseFont = True
        Me.AP_EmpList.ButtonChecked = False
        Me.AP_EmpList.ButtonVisible = False
        Me.AP_EmpList.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_EmpList.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_EmpList.IsAllowListed = True
        Me.AP_EmpList.Location = New System.Drawing.Point(0, 194)
        Me.AP_EmpList.Name = "AP_EmpList"
        Me.AP_EmpList.Size = New System.Drawing.Size(411, 56)
        Me.AP_EmpList.TabIndex = 3
        Me.AP_EmpList.TextTitle = "Nhân viên"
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
        Me.AP_Depart.Location = New System.Drawing.Point(0, 138)
        Me.AP_Depart.Name = "AP_Depart"
        Me.AP_Depart.Size = New System.Drawing.Size(411, 56)
        Me.AP_Depart.TabIndex = 2
        Me.AP_Depart.TextTitle = "Bộ phận"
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
        Me.JS_PrintBar1.Location = New System.Drawing.Point(0, 242)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotHint = "Xem dữ liệu trên lưới (Ctrl+G)"
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = False
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintHint = "Xem trước khi in (Ctrl+I)"
        Me.JS_PrintBar1.PrintImage = Global.Welvotro.HK.My.Resources.Resources.Notes2
        Me.JS_PrintBar1.PrintText1 = "Thực hiện"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(411, 38)
        Me.JS_PrintBar1.TabIndex = 5
        '
        'AP_Branch1
        '
        Me.AP_Branch1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_Branch1.Appearance.Options.UseFont = True
        Me.AP_Branch1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Branch1.IsBranch = True
        Me.AP_Branch1.IsBranchEnable = False
        Me.AP_Branch1.Location = New System.Drawing.Point(0, 58)
        Me.AP_Branch1.Name = "AP_Branch1"
        Me.AP_Branch1.Size = New System.Drawing.Size(411, 80)
        Me.AP_Branch1.TabIndex = 1
        Me.AP_Branch1.TextCheck = "Xử lý công riêng từng đơn vị"
        Me.AP_Branch1.TextEnable = True
        Me.AP_Branch1.TextTitle = "Đơn vị"
        '
        'AP_Periodic1
        '
        Me.AP_Periodic1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_Periodic1.Appearance.Options.UseFont = True
        Me.AP_Periodic1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Periodic1.Location = New System.Drawing.Point(0, 0)
        Me.AP_Periodic1.Name = "AP_Periodic1"
        Me.AP_Periodic1.Period = CType(0, Byte)
        Me.AP_Periodic1.PeriodicEnable = True
        Me.AP_Periodic1.PeriodID1Enable = True
        Me.AP_Periodic1.PeriodID2Enable = False
        Me.AP_Periodic1.Range = CType(0, Byte)
        Me.AP_Periodic1.Size = New System.Drawing.Size(411, 58)
        Me.AP_Periodic1.TabIndex = 6
        '
        'HK_frmRating_Calc
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(505, 345)
        Me.Controls.Add(Me.pnlGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "HK_frmRating_Calc"
        Me.Text = "Cập nhật kết quả đánh giá"
        CType(Me.pnlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlGroup As Libs.JS_PanelControl
    Friend WithEvents AP_Branch1 As AP.AP_ucBranch
    Friend WithEvents JS_PrintBar1 As Libs.JS_PrintBar
    Friend WithEvents AP_Depart As AP.AP_ucPrintListed
    Friend WithEvents AP_EmpList As AP.AP_ucPrintListed
    Friend WithEvents AP_Periodic1 As AP.AP_ucPeriodic
End Class
