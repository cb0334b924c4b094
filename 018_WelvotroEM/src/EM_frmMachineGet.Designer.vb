<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EM_frmMachineGet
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EM_frmMachineGet))
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.AP_Model = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_Machine = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_MacCate = New Welvotro.AP.AP_ucPrintListed()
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
        Me.JS_PrintBar1.GridImage = CType(resources.GetObject("JS_PrintBar1.GridImage"), System.Drawing.Image)
        Me.JS_PrintBar1.GridText1 = "Xem lưới"
        Me.JS_PrintBar1.GridVisible = False
        Me.JS_PrintBar1.Location = New System.Drawing.Point(3, 171)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = False
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintImage = My.Resources.Resources.apply_16x16
        Me.JS_PrintBar1.PrintText1 = "OK"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(320, 38)
        Me.JS_PrintBar1.TabIndex = 3
        '
        'AP_Model
        '
        Me.AP_Model.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_Model.Appearance.Options.UseFont = True
        Me.AP_Model.ButtonChecked = False
        Me.AP_Model.ButtonVisible = False
        Me.AP_Model.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Model.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_Model.IsAllowListed = True
        Me.AP_Model.Location = New System.Drawing.Point(3, 59)
        Me.AP_Model.Name = "AP_Model"
        Me.AP_Model.Size = New System.Drawing.Size(320, 56)
        Me.AP_Model.TabIndex = 1
        Me.AP_Model.TextTitle = "Kiểu máy"
        '
        'AP_Machine
        '
        Me.AP_Machine.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_Machine.Appearance.Options.UseFont = True
        Me.AP_Machine.ButtonChecked = False
        Me.AP_Machine.ButtonVisible = False
        Me.AP_Machine.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Machine.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_Machine.IsAllowListed = True
        Me.AP_Machine.Location = New System.Drawing.Point(3, 115)
        Me.AP_Machine.Name = "AP_Machine"
        Me.AP_Machine.Size = New System.Drawing.Size(320, 56)
        Me.AP_Machine.TabIndex = 2
        Me.AP_Machine.TextTitle = "Máy"
        '
        'AP_MacCate
        '
        Me.AP_MacCate.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_MacCate.Appearance.Options.UseFont = True
        Me.AP_MacCate.ButtonChecked = False
        Me.AP_MacCate.ButtonVisible = False
        Me.AP_MacCate.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_MacCate.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_MacCate.IsAllowListed = True
        Me.AP_MacCate.Location = New System.Drawing.Point(3, 3)
        Me.AP_MacCate.Name = "AP_MacCate"
        Me.AP_MacCate.Size = New System.Drawing.Size(320, 56)
        Me.AP_MacCate.TabIndex = 0
        Me.AP_MacCate.TextTitle = "Phân loại máy"
        '
        'EM_frmMachineGet
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(326, 212)
        Me.Controls.Add(Me.AP_Machine)
        Me.Controls.Add(Me.AP_Model)
        Me.Controls.Add(Me.JS_PrintBar1)
        Me.Controls.Add(Me.AP_MacCate)
        Me.Name = "EM_frmMachineGet"
        Me.Text = "Chọn máy"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_PrintBar1 As Welvotro.Libs.JS_PrintBar
    Friend WithEvents AP_Model As Welvotro.AP.AP_ucPrintListed
    Friend WithEvents AP_Machine As Welvotro.AP.AP_ucPrintListed
    Friend WithEvents AP_MacCate As Welvotro.AP.AP_ucPrintListed
End Class
