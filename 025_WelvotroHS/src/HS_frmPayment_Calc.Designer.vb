<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HS_frmPayment_Calc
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HS_frmPayment_Calc))
        Me.pnlGroup = New Welvotro.Libs.JS_PanelControl()
        Me.AP_Depart = New Welvotro.AP.AP_PrintListed()
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.AP_Branch1 = New Welvotro.AP.AP_Branch()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.AP_PeriodDate1 = New Welvotro.AP.AP_PeriodDate()
        CType(Me.pnlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlGroup
        '
        Me.pnlGroup.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnlGroup.Controls.Add(Me.AP_Depart)
        Me.pnlGroup.Controls.Add(Me.JS_PrintBar1)
        Me.pnlGroup.Controls.Add(Me.AP_Branch1)
        Me.pnlGroup.Controls.Add(Me.JS_Label1)
        Me.pnlGroup.Controls.Add(Me.AP_PeriodDate1)
        Me.pnlGroup.IsCanEdit = False
        Me.pnlGroup.Location = New System.Drawing.Point(48, 28)
        Me.pnlGroup.Name = "pnlGroup"
        Me.pnlGroup.Size = New System.Drawing.Size(411, 235)
        Me.pnlGroup.TabIndex = 0
        Me.pnlGroup.Value = CType(0, Byte)
        '
        'AP_Depart
        '
        Me.AP_Depart.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_Depart.Appearance.Options.UseFont = True
        Me.AP_Depart.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Depart.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_Depart.IsAllowListed = True
        Me.AP_Depart.Location = New System.Drawing.Point(0, 140)
        Me.AP_Depart.Name = "AP_Depart"
        Me.AP_Depart.Size = New System.Drawing.Size(411, 56)
        Me.AP_Depart.TabIndex = 2
        Me.AP_Depart.Text1Name = "Chọn Bộ phận:"
        Me.AP_Depart.Text1Title = "Bộ phận"
        Me.AP_Depart.Text2Name = Nothing
        Me.AP_Depart.Text2Title = Nothing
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
        Me.JS_PrintBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_PrintBar1.GridEnable = True
        Me.JS_PrintBar1.GridImage = CType(resources.GetObject("JS_PrintBar1.GridImage"), System.Drawing.Image)
        Me.JS_PrintBar1.GridText1 = "Xem lưới"
        Me.JS_PrintBar1.GridText2 = "Grid"
        Me.JS_PrintBar1.GridVisible = False
        Me.JS_PrintBar1.Location = New System.Drawing.Point(0, 197)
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
        Me.JS_PrintBar1.Size = New System.Drawing.Size(411, 38)
        Me.JS_PrintBar1.TabIndex = 3
        '
        'AP_Branch1
        '
        Me.AP_Branch1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_Branch1.Appearance.Options.UseFont = True
        Me.AP_Branch1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Branch1.IsBranch = True
        Me.AP_Branch1.IsBranchEnable = False
        Me.AP_Branch1.Location = New System.Drawing.Point(0, 60)
        Me.AP_Branch1.Name = "AP_Branch1"
        Me.AP_Branch1.Size = New System.Drawing.Size(411, 80)
        Me.AP_Branch1.TabIndex = 1
        Me.AP_Branch1.TextCheck = "Xử lý công riêng từng đơn vị"
        Me.AP_Branch1.TextName = "Chọn đơn vị:"
        Me.AP_Branch1.TextTitle = "Đơn vị"
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.JS_Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_Label1.Location = New System.Drawing.Point(0, 58)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(411, 2)
        Me.JS_Label1.TabIndex = 5
        Me.JS_Label1.Text1 = Nothing
        Me.JS_Label1.Text2 = Nothing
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
        Me.AP_PeriodDate1.Location = New System.Drawing.Point(0, 0)
        Me.AP_PeriodDate1.Name = "AP_PeriodDate1"
        Me.AP_PeriodDate1.PeriodIDEnable = True
        Me.AP_PeriodDate1.Size = New System.Drawing.Size(411, 58)
        Me.AP_PeriodDate1.TabIndex = 0
        '
        'HS_frmPayment_Calc
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(505, 290)
        Me.Controls.Add(Me.pnlGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "HS_frmPayment_Calc"
        Me.Text = "Thanh toán lương"
        Me.Text2 = "Calc advance salary"
        CType(Me.pnlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlGroup As Welvotro.Libs.JS_PanelControl
    Friend WithEvents AP_Branch1 As Welvotro.AP.AP_Branch
    Friend WithEvents AP_PeriodDate1 As Welvotro.AP.AP_PeriodDate
    Friend WithEvents JS_PrintBar1 As Welvotro.Libs.JS_PrintBar
    Friend WithEvents AP_Depart As Welvotro.AP.AP_PrintListed
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
End Class
