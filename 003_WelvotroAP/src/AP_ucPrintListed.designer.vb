<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AP_ucPrintListed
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
        Me.btnCheck = New Welvotro.Libs.JS_Button()
        Me.lbl = New Welvotro.Libs.JS_Label()
        Me.txtID = New Welvotro.Libs.JS_TextButton()
        Me.pnl = New Welvotro.Libs.JS_PanelControl()
        CType(Me.txtID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCheck
        '
        Me.btnCheck.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCheck.Appearance.Options.UseFont = True
        Me.btnCheck.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCheck.ImageOptions.Image = My.Resources.Resources.pagenext_16x16
        Me.btnCheck.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnCheck.IsCanEdit = False
        Me.btnCheck.Location = New System.Drawing.Point(306, 8)
        Me.btnCheck.MenuStrip = Nothing
        Me.btnCheck.Name = "btnCheck"
        Me.btnCheck.Size = New System.Drawing.Size(20, 20)
        Me.btnCheck.TabIndex = 2
        Me.btnCheck.Visible = False
        '
        'lbl
        '
        Me.lbl.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl.Appearance.Options.UseFont = True
        Me.lbl.Location = New System.Drawing.Point(12, 11)
        Me.lbl.Name = "lbl"
        Me.lbl.Size = New System.Drawing.Size(32, 14)
        Me.lbl.TabIndex = 0
        Me.lbl.Text = "Nhãn:"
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
        Me.txtID.ToolTip = "Anh/Chị có thể:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1. Bỏ trống -> Lấy tất cả mã danh mục." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2. Nhập t" & _
    "rực tiếp mã danh mục: 111*" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3. Nhấn nút 3 chấm để tìm và chọn"
        '
        'pnl
        '
        Me.pnl.Controls.Add(Me.btnCheck)
        Me.pnl.Controls.Add(Me.txtID)
        Me.pnl.Controls.Add(Me.lbl)
        Me.pnl.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl.IsCanEdit = False
        Me.pnl.Location = New System.Drawing.Point(2, 2)
        Me.pnl.Name = "pnl"
        Me.pnl.Size = New System.Drawing.Size(416, 36)
        Me.pnl.TabIndex = 1
        Me.pnl.Value = CType(0, Byte)
        '
        'AP_ucPrintListed
        '
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnl)
        Me.Name = "AP_ucPrintListed"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.Size = New System.Drawing.Size(420, 40)
        CType(Me.txtID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl.ResumeLayout(False)
        Me.pnl.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents txtID As Libs.JS_TextButton
    Friend WithEvents lbl As Libs.JS_Label
    Friend WithEvents btnCheck As Libs.JS_Button
    Friend WithEvents pnl As Libs.JS_PanelControl
End Class
