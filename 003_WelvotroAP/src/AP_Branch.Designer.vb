Imports Welvotro.Libs

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AP_Branch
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
        Me.grb = New Welvotro.Libs.JS_GroupControl()
        Me.chkIsBranch = New Welvotro.Libs.JS_CheckBox()
        Me.lbl = New Welvotro.Libs.JS_Label()
        Me.txtID = New DevExpress.XtraEditors.ButtonEdit()
        CType(Me.grb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grb.SuspendLayout()
        CType(Me.chkIsBranch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grb
        '
        Me.grb.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grb.Appearance.Options.UseFont = True
        Me.grb.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grb.AppearanceCaption.Options.UseFont = True
        Me.grb.Controls.Add(Me.chkIsBranch)
        Me.grb.Controls.Add(Me.lbl)
        Me.grb.Controls.Add(Me.txtID)
        Me.grb.Dock = System.Windows.Forms.DockStyle.Top
        Me.grb.IsCanEdit = False
        Me.grb.Location = New System.Drawing.Point(0, 0)
        Me.grb.Name = "grb"
        Me.grb.Size = New System.Drawing.Size(420, 78)
        Me.grb.TabIndex = 0
        Me.grb.Text = "Đơn vị"
        Me.grb.Text2 = "Branch"
        Me.grb.Value = CType(1, Byte)
        '
        'chkIsBranch
        '
        Me.chkIsBranch.EnterMoveNextControl = True
        Me.chkIsBranch.IsCanEdit = False
        Me.chkIsBranch.Location = New System.Drawing.Point(128, 51)
        Me.chkIsBranch.Name = "chkIsBranch"
        Me.chkIsBranch.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsBranch.Properties.Appearance.Options.UseFont = True
        Me.chkIsBranch.Properties.AutoHeight = False
        Me.chkIsBranch.Properties.AutoWidth = True
        Me.chkIsBranch.Properties.Caption = "In nhóm theo từng Đơn vị"
        Me.chkIsBranch.Size = New System.Drawing.Size(167, 22)
        Me.chkIsBranch.TabIndex = 2
        Me.chkIsBranch.Text2 = "Group by BranchID"
        Me.chkIsBranch.Value = 0
        '
        'lbl
        '
        Me.lbl.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl.Appearance.Options.UseFont = True
        Me.lbl.Location = New System.Drawing.Point(14, 31)
        Me.lbl.Name = "lbl"
        Me.lbl.Size = New System.Drawing.Size(69, 14)
        Me.lbl.TabIndex = 0
        Me.lbl.Text = "Chọn đơn vị:"
        Me.lbl.Text2 = "Select branch:"
        '
        'txtID
        '
        Me.txtID.Location = New System.Drawing.Point(128, 27)
        Me.txtID.Name = "txtID"
        Me.txtID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtID.Properties.Appearance.Options.UseFont = True
        Me.txtID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.txtID.Size = New System.Drawing.Size(175, 20)
        Me.txtID.TabIndex = 1
        Me.txtID.ToolTip = "Anh/Chị có thể:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1. Bỏ trống -> Lấy tất cả đơn vị (có quyền)." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2. Nhập trực tiếp mã" & _
    " đơn vị: Abc*" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3. Nhấn nút 3 chấm để tìm và chọn"
        '
        'AP_Branch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grb)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "AP_Branch"
        Me.Size = New System.Drawing.Size(420, 82)
        CType(Me.grb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grb.ResumeLayout(False)
        Me.grb.PerformLayout()
        CType(Me.chkIsBranch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grb As JS_GroupControl
    Friend WithEvents txtID As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents lbl As JS_Label
    Friend WithEvents chkIsBranch As JS_CheckBox
End Class
