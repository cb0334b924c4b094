<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CZ_frmApiSF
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CZ_frmApiSF))
        Me.ucDateTime = New Welvotro.AP.AP_ucDateTime()
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.chkUpdate = New Welvotro.Libs.JS_CheckBox()
        Me.chkCreate = New Welvotro.Libs.JS_CheckBox()
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.chkJson = New Welvotro.Libs.JS_CheckBox()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.chkUpdate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCreate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkJson.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ucDateTime
        '
        Me.ucDateTime.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucDateTime.Appearance.Options.UseFont = True
        Me.ucDateTime.Date1Enable = True
        Me.ucDateTime.Date2Enable = True
        Me.ucDateTime.Location = New System.Drawing.Point(16, 38)
        Me.ucDateTime.Name = "ucDateTime"
        Me.ucDateTime.Padding = New System.Windows.Forms.Padding(2)
        Me.ucDateTime.Size = New System.Drawing.Size(381, 40)
        Me.ucDateTime.TabIndex = 0
        Me.ucDateTime.TextTitle = "Ngày - giờ:"
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Controls.Add(Me.chkJson)
        Me.JS_GroupControl1.Controls.Add(Me.chkUpdate)
        Me.JS_GroupControl1.Controls.Add(Me.chkCreate)
        Me.JS_GroupControl1.Controls.Add(Me.ucDateTime)
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(23, 16)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(416, 184)
        Me.JS_GroupControl1.TabIndex = 1
        Me.JS_GroupControl1.Text = "Tùy chọn"
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'chkUpdate
        '
        Me.chkUpdate.EnterMoveNextControl = True
        Me.chkUpdate.IsCanEdit = False
        Me.chkUpdate.Location = New System.Drawing.Point(16, 115)
        Me.chkUpdate.Name = "chkUpdate"
        Me.chkUpdate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUpdate.Properties.Appearance.Options.UseFont = True
        Me.chkUpdate.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.chkUpdate.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.chkUpdate.Properties.AutoHeight = False
        Me.chkUpdate.Properties.AutoWidth = True
        Me.chkUpdate.Properties.Caption = "Cập nhật dữ liệu có thay đổi trong kỳ"
        Me.chkUpdate.Size = New System.Drawing.Size(228, 20)
        Me.chkUpdate.TabIndex = 2
        Me.chkUpdate.Value = 0
        '
        'chkCreate
        '
        Me.chkCreate.EnterMoveNextControl = True
        Me.chkCreate.IsCanEdit = False
        Me.chkCreate.Location = New System.Drawing.Point(16, 85)
        Me.chkCreate.Name = "chkCreate"
        Me.chkCreate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCreate.Properties.Appearance.Options.UseFont = True
        Me.chkCreate.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.chkCreate.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.chkCreate.Properties.AutoHeight = False
        Me.chkCreate.Properties.AutoWidth = True
        Me.chkCreate.Properties.Caption = "Cập nhật dữ liệu tạo mới trong kỳ"
        Me.chkCreate.Size = New System.Drawing.Size(208, 20)
        Me.chkCreate.TabIndex = 1
        Me.chkCreate.Value = 0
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
        Me.JS_PrintBar1.GridHint = "Xem dữ liệu trên lưới (Ctrl+G)"
        Me.JS_PrintBar1.GridImage = CType(resources.GetObject("JS_PrintBar1.GridImage"), System.Drawing.Image)
        Me.JS_PrintBar1.GridText1 = "Xem lưới"
        Me.JS_PrintBar1.GridVisible = False
        Me.JS_PrintBar1.Location = New System.Drawing.Point(21, 206)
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
        Me.JS_PrintBar1.PrintImage = My.Resources.Resources.Apply_16x16
        Me.JS_PrintBar1.PrintText1 = "Thực hiện"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(420, 40)
        Me.JS_PrintBar1.TabIndex = 2
        '
        'chkJson
        '
        Me.chkJson.EnterMoveNextControl = True
        Me.chkJson.IsCanEdit = False
        Me.chkJson.Location = New System.Drawing.Point(16, 145)
        Me.chkJson.Name = "chkJson"
        Me.chkJson.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkJson.Properties.Appearance.Options.UseFont = True
        Me.chkJson.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.chkJson.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.chkJson.Properties.AutoHeight = False
        Me.chkJson.Properties.AutoWidth = True
        Me.chkJson.Properties.Caption = "Lấy dữ liệu JSON của API trà về"
        Me.chkJson.Size = New System.Drawing.Size(197, 20)
        Me.chkJson.TabIndex = 3
        Me.chkJson.Value = 0
        '
        'CZ_frmApiSF
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(464, 273)
        Me.Controls.Add(Me.JS_PrintBar1)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Name = "CZ_frmApiSF"
        Me.Text = "Lấy dữ liệu từ SF"
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        Me.JS_GroupControl1.PerformLayout()
        CType(Me.chkUpdate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCreate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkJson.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ucDateTime As AP_ucDateTime
    Friend WithEvents JS_GroupControl1 As Libs.JS_GroupControl
    Friend WithEvents JS_PrintBar1 As Libs.JS_PrintBar
    Friend WithEvents chkUpdate As Libs.JS_CheckBox
    Friend WithEvents chkCreate As Libs.JS_CheckBox
    Friend WithEvents chkJson As Libs.JS_CheckBox
End Class
