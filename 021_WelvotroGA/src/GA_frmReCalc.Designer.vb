<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GA_frmReCalc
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GA_frmReCalc))
        Me.AP_PeriodList1 = New Welvotro.AP.AP_PeriodList()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chk6 = New Welvotro.Libs.JS_CheckBox()
        Me.chk5 = New Welvotro.Libs.JS_CheckBox()
        Me.chk4 = New Welvotro.Libs.JS_CheckBox()
        Me.chk3 = New Welvotro.Libs.JS_CheckBox()
        Me.chk2 = New Welvotro.Libs.JS_CheckBox()
        Me.chk1 = New Welvotro.Libs.JS_CheckBox()
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.Panel1.SuspendLayout()
        CType(Me.chk6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chk5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chk4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chk3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chk2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chk1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.AP_PeriodList1.Size = New System.Drawing.Size(342, 64)
        Me.AP_PeriodList1.TabIndex = 0
        Me.AP_PeriodList1.TransID = ""
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chk6)
        Me.Panel1.Controls.Add(Me.chk5)
        Me.Panel1.Controls.Add(Me.chk4)
        Me.Panel1.Controls.Add(Me.chk3)
        Me.Panel1.Controls.Add(Me.chk2)
        Me.Panel1.Controls.Add(Me.chk1)
        Me.Panel1.Controls.Add(Me.JS_PrintBar1)
        Me.Panel1.Controls.Add(Me.AP_PeriodList1)
        Me.Panel1.Location = New System.Drawing.Point(26, 22)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(342, 193)
        Me.Panel1.TabIndex = 1
        '
        'chk6
        '
        Me.chk6.EditValue = True
        Me.chk6.EnterMoveNextControl = True
        Me.chk6.IsCanEdit = False
        Me.chk6.Location = New System.Drawing.Point(167, 123)
        Me.chk6.Name = "chk6"
        Me.chk6.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk6.Properties.Appearance.Options.UseFont = True
        Me.chk6.Properties.AutoHeight = False
        Me.chk6.Properties.AutoWidth = True
        Me.chk6.Properties.Caption = "Số dư LSX/LGC"
        Me.chk6.Size = New System.Drawing.Size(105, 20)
        Me.chk6.TabIndex = 7
        Me.chk6.Text1 = Nothing
        Me.chk6.Text2 = Nothing
        Me.chk6.Value = 0
        '
        'chk5
        '
        Me.chk5.EnterMoveNextControl = True
        Me.chk5.IsCanEdit = False
        Me.chk5.Location = New System.Drawing.Point(167, 97)
        Me.chk5.Name = "chk5"
        Me.chk5.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk5.Properties.Appearance.Options.UseFont = True
        Me.chk5.Properties.AutoHeight = False
        Me.chk5.Properties.AutoWidth = True
        Me.chk5.Properties.Caption = "Giá bán gần nhất"
        Me.chk5.Size = New System.Drawing.Size(115, 20)
        Me.chk5.TabIndex = 6
        Me.chk5.Text1 = Nothing
        Me.chk5.Text2 = Nothing
        Me.chk5.Value = 0
        '
        'chk4
        '
        Me.chk4.EnterMoveNextControl = True
        Me.chk4.IsCanEdit = False
        Me.chk4.Location = New System.Drawing.Point(167, 71)
        Me.chk4.Name = "chk4"
        Me.chk4.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk4.Properties.Appearance.Options.UseFont = True
        Me.chk4.Properties.AutoHeight = False
        Me.chk4.Properties.AutoWidth = True
        Me.chk4.Properties.Caption = "Giá mua gần nhất"
        Me.chk4.Size = New System.Drawing.Size(118, 20)
        Me.chk4.TabIndex = 5
        Me.chk4.Text1 = Nothing
        Me.chk4.Text2 = Nothing
        Me.chk4.Value = 0
        '
        'chk3
        '
        Me.chk3.EditValue = True
        Me.chk3.EnterMoveNextControl = True
        Me.chk3.IsCanEdit = False
        Me.chk3.Location = New System.Drawing.Point(19, 123)
        Me.chk3.Name = "chk3"
        Me.chk3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk3.Properties.Appearance.Options.UseFont = True
        Me.chk3.Properties.AutoHeight = False
        Me.chk3.Properties.AutoWidth = True
        Me.chk3.Properties.Caption = "Số dư tài khoản"
        Me.chk3.Size = New System.Drawing.Size(109, 20)
        Me.chk3.TabIndex = 3
        Me.chk3.Text1 = Nothing
        Me.chk3.Text2 = Nothing
        Me.chk3.Value = 0
        '
        'chk2
        '
        Me.chk2.EditValue = True
        Me.chk2.EnterMoveNextControl = True
        Me.chk2.IsCanEdit = False
        Me.chk2.Location = New System.Drawing.Point(19, 97)
        Me.chk2.Name = "chk2"
        Me.chk2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk2.Properties.Appearance.Options.UseFont = True
        Me.chk2.Properties.AutoHeight = False
        Me.chk2.Properties.AutoWidth = True
        Me.chk2.Properties.Caption = "Số dư công nợ"
        Me.chk2.Size = New System.Drawing.Size(104, 20)
        Me.chk2.TabIndex = 2
        Me.chk2.Text1 = Nothing
        Me.chk2.Text2 = Nothing
        Me.chk2.Value = 0
        '
        'chk1
        '
        Me.chk1.EditValue = True
        Me.chk1.EnterMoveNextControl = True
        Me.chk1.IsCanEdit = False
        Me.chk1.Location = New System.Drawing.Point(19, 71)
        Me.chk1.Name = "chk1"
        Me.chk1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk1.Properties.Appearance.Options.UseFont = True
        Me.chk1.Properties.AutoHeight = False
        Me.chk1.Properties.AutoWidth = True
        Me.chk1.Properties.Caption = "Số dư hàng tồn kho"
        Me.chk1.Size = New System.Drawing.Size(133, 20)
        Me.chk1.TabIndex = 1
        Me.chk1.Text1 = Nothing
        Me.chk1.Text2 = Nothing
        Me.chk1.Value = 0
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
        Me.JS_PrintBar1.Location = New System.Drawing.Point(0, 155)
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
        Me.JS_PrintBar1.TabIndex = 4
        '
        'GA_frmReCalc
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(394, 241)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "GA_frmReCalc"
        Me.Text = "Cập nhật lại số dư"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.chk6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chk5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chk4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chk3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chk2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chk1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents AP_PeriodList1 As AP.AP_PeriodList
    Friend WithEvents Panel1 As Windows.Forms.Panel
    Friend WithEvents JS_PrintBar1 As Libs.JS_PrintBar
    Friend WithEvents chk3 As Libs.JS_CheckBox
    Friend WithEvents chk2 As Libs.JS_CheckBox
    Friend WithEvents chk1 As Libs.JS_CheckBox
    Friend WithEvents chk5 As Libs.JS_CheckBox
    Friend WithEvents chk4 As Libs.JS_CheckBox
    Friend WithEvents chk6 As Libs.JS_CheckBox
End Class
