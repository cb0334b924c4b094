<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AD_frmSupports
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AD_frmSupports))
        Me.JS_Label1 = New Libs.JS_Label()
        Me.txtSubjects = New Libs.JS_TextBox()
        Me.JS_Label2 = New Libs.JS_Label()
        Me.JS_PrintBar1 = New Libs.JS_PrintBar()
        Me.txtRemark = New Libs.JS_MemoText()
        Me.txtEmail = New Libs.JS_TextBox()
        Me.JS_Label3 = New Libs.JS_Label()
        CType(Me.txtSubjects.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(23, 13)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(39, 14)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text = "Chủ đề"
        '
        'txtSubjects
        '
        Me.txtSubjects.EditValue = ""
        Me.txtSubjects.EnterMoveNextControl = True
        Me.txtSubjects.IsASCII = False
        Me.txtSubjects.IsCanEdit = False
        Me.txtSubjects.Location = New System.Drawing.Point(83, 10)
        Me.txtSubjects.Name = "txtSubjects"
        Me.txtSubjects.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubjects.Properties.Appearance.Options.UseFont = True
        Me.txtSubjects.Size = New System.Drawing.Size(477, 20)
        Me.txtSubjects.TabIndex = 1
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(23, 37)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(53, 14)
        Me.JS_Label2.TabIndex = 2
        Me.JS_Label2.Text = "Nội dung:"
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
        Me.JS_PrintBar1.Location = New System.Drawing.Point(3, 320)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotHint = "Xem dữ liệu trên lưới (Ctrl+G)"
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = False
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintHint = "Xem trước khi in (Ctrl+I)"
        Me.JS_PrintBar1.PrintImage = CType(My.Resources.Resources.Save, System.Drawing.Image)
        Me.JS_PrintBar1.PrintText1 = "Lưu"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(578, 38)
        Me.JS_PrintBar1.TabIndex = 3
        '
        'txtRemark
        '
        Me.txtRemark.Location = New System.Drawing.Point(83, 37)
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Properties.AcceptsTab = True
        Me.txtRemark.Properties.MaxLength = 1000
        Me.txtRemark.Size = New System.Drawing.Size(477, 250)
        Me.txtRemark.TabIndex = 4
        '
        'txtEmail
        '
        Me.txtEmail.EditValue = ""
        Me.txtEmail.EnterMoveNextControl = True
        Me.txtEmail.IsASCII = False
        Me.txtEmail.IsCanEdit = False
        Me.txtEmail.Location = New System.Drawing.Point(100, 294)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.Properties.Appearance.Options.UseFont = True
        Me.txtEmail.Size = New System.Drawing.Size(460, 20)
        Me.txtEmail.TabIndex = 6
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(23, 297)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(71, 14)
        Me.JS_Label3.TabIndex = 5
        Me.JS_Label3.Text = "Email liên hệ:"
        '
        'AD_frmSupports
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 361)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.JS_Label3)
        Me.Controls.Add(Me.txtRemark)
        Me.Controls.Add(Me.JS_PrintBar1)
        Me.Controls.Add(Me.JS_Label2)
        Me.Controls.Add(Me.txtSubjects)
        Me.Controls.Add(Me.JS_Label1)
        Me.Name = "AD_frmSupports"
        CType(Me.txtSubjects.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents txtSubjects As Libs.JS_TextBox
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents JS_PrintBar1 As Libs.JS_PrintBar
    Friend WithEvents txtRemark As Libs.JS_MemoText
    Friend WithEvents txtEmail As Libs.JS_TextBox
    Friend WithEvents JS_Label3 As Libs.JS_Label
End Class
