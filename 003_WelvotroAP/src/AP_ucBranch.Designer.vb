<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AP_ucBranch
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.chkIsBranch = New Welvotro.Libs.JS_CheckBox()
        Me.lbl = New Welvotro.Libs.JS_Label()
        Me.txtID = New Welvotro.Libs.JS_TextButton()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        CType(Me.chkIsBranch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkIsBranch
        '
        Me.chkIsBranch.EnterMoveNextControl = True
        Me.chkIsBranch.IsCanEdit = False
        Me.chkIsBranch.Location = New System.Drawing.Point(305, 7)
        Me.chkIsBranch.Name = "chkIsBranch"
        Me.chkIsBranch.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsBranch.Properties.Appearance.Options.UseFont = True
        Me.chkIsBranch.Properties.AutoHeight = False
        Me.chkIsBranch.Properties.AutoWidth = True
        Me.chkIsBranch.Properties.Caption = ""
        Me.chkIsBranch.Size = New System.Drawing.Size(20, 22)
        Me.chkIsBranch.TabIndex = 2
        Me.chkIsBranch.ToolTip = "In nhóm theo từng Đơn vị"
        Me.chkIsBranch.Value = 0
        '
        'lbl
        '
        Me.lbl.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl.Appearance.Options.UseFont = True
        Me.lbl.Location = New System.Drawing.Point(12, 12)
        Me.lbl.Name = "lbl"
        Me.lbl.Size = New System.Drawing.Size(69, 14)
        Me.lbl.TabIndex = 0
        Me.lbl.Text = "Chọn đơn vị:"
        '
        'txtID
        '
        Me.txtID.EditValue = ""
        Me.txtID.EnterMoveNextControl = True
        Me.txtID.IsASCII = False
        Me.txtID.IsCanEdit = False
        Me.txtID.Location = New System.Drawing.Point(124, 8)
        Me.txtID.Name = "txtID"
        Me.txtID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtID.Properties.Appearance.Options.UseFont = True
        Me.txtID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.txtID.Size = New System.Drawing.Size(175, 20)
        Me.txtID.TabIndex = 1
        Me.txtID.ToolTip = "Anh/Chị có thể:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1. Bỏ trống -> Lấy tất cả đơn vị (có quyền)." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2. Nhập trực tiếp" &
    " mã đơn vị: Abc*" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3. Nhấn nút 3 chấm để tìm và chọn"
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.chkIsBranch)
        Me.JS_PanelControl1.Controls.Add(Me.txtID)
        Me.JS_PanelControl1.Controls.Add(Me.lbl)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(2, 2)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(416, 36)
        Me.JS_PanelControl1.TabIndex = 1
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'AP_ucBranch
        '
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Name = "AP_ucBranch"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.Size = New System.Drawing.Size(420, 40)
        CType(Me.chkIsBranch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents txtID As Libs.JS_TextButton
    Friend WithEvents lbl As Libs.JS_Label
    Friend WithEvents chkIsBranch As Libs.JS_CheckBox
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
End Class
