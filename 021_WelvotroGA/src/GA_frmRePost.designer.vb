<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GA_frmRePost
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GA_frmRePost))
        Me.AP_PeriodList1 = New Welvotro.AP.AP_PeriodList()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'AP_PeriodList1
        '
        Me.AP_PeriodList1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_PeriodList1.Appearance.Options.UseFont = True
        Me.AP_PeriodList1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_PeriodList1.iRange = CType(1, Byte)
        Me.AP_PeriodList1.Location = New System.Drawing.Point(0, 0)
        Me.AP_PeriodList1.Name = "AP_PeriodList1"
        Me.AP_PeriodList1.PeriodID1Enable = True
        Me.AP_PeriodList1.PeriodID2Enable = True
        Me.AP_PeriodList1.Size = New System.Drawing.Size(342, 70)
        Me.AP_PeriodList1.TabIndex = 0
        Me.AP_PeriodList1.TransID = ""
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.JS_PrintBar1)
        Me.Panel1.Controls.Add(Me.AP_PeriodList1)
        Me.Panel1.Location = New System.Drawing.Point(26, 22)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(342, 118)
        Me.Panel1.TabIndex = 1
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
        Me.JS_PrintBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PrintBar1.GridEnable = True
        Me.JS_PrintBar1.GridImage = CType(resources.GetObject("JS_PrintBar1.GridImage"), System.Drawing.Image)
        Me.JS_PrintBar1.GridText1 = "Xem lưới"
        Me.JS_PrintBar1.GridText2 = "Grid"
        Me.JS_PrintBar1.GridVisible = False
        Me.JS_PrintBar1.Location = New System.Drawing.Point(0, 70)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotText2 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = False
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintImage = CType(resources.GetObject("JS_PrintBar1.PrintImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PrintText1 = "Thực hiện"
        Me.JS_PrintBar1.PrintText2 = "Print"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(342, 38)
        Me.JS_PrintBar1.TabIndex = 1
        '
        'GA_frmRePost
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(394, 162)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "GA_frmRePost"
        Me.Text = "Cập nhật sổ cái"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AP_PeriodList1 As Welvotro.AP.AP_PeriodList
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents JS_PrintBar1 As Welvotro.Libs.JS_PrintBar
End Class
