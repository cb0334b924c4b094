<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class YP_frmTracking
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(YP_frmTracking))
        Me.JS_PanelControl1 = New Libs.JS_PanelControl()
        Me.txtRemark1 = New Libs.JS_MemoText()
        Me.JS_Label2 = New Libs.JS_Label()
        Me.optTrack = New Libs.JS_RadioGroup()
        Me.JS_Label1 = New Libs.JS_Label()
        Me.JS_ActionBar1 = New Libs.JS_ActionBar()
        Me.txtRemark2 = New Libs.JS_MemoText()
        Me.JS_Label3 = New Libs.JS_Label()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtRemark1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optTrack.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRemark2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.txtRemark2)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Controls.Add(Me.txtRemark1)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.optTrack)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(383, 155)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'txtRemark1
        '
        Me.txtRemark1.EditValue = ""
        Me.txtRemark1.EnterMoveNextControl = True
        Me.txtRemark1.IsCanEdit = False
        Me.txtRemark1.Location = New System.Drawing.Point(78, 48)
        Me.txtRemark1.Name = "txtRemark1"
        Me.txtRemark1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemark1.Properties.Appearance.Options.UseFont = True
        Me.txtRemark1.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtRemark1.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtRemark1.Size = New System.Drawing.Size(285, 44)
        Me.txtRemark1.TabIndex = 3
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(15, 63)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(56, 14)
        Me.JS_Label2.TabIndex = 2
        Me.JS_Label2.Text = "Ghi chú 1:"
        '
        'optTrack
        '
        Me.optTrack.EditValue = CType(0, Short)
        Me.optTrack.EnterMoveNextControl = True
        Me.optTrack.IsCanEdit = False
        Me.optTrack.Location = New System.Drawing.Point(78, 15)
        Me.optTrack.Name = "optTrack"
        Me.optTrack.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTrack.Properties.Appearance.Options.UseFont = True
        Me.optTrack.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.optTrack.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.optTrack.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("YS", "Đã đủ điều kiện in"), New DevExpress.XtraEditors.Controls.RadioGroupItem("NO", "Chưa đủ điều kiện in")})
        Me.optTrack.Size = New System.Drawing.Size(285, 30)
        Me.optTrack.TabIndex = 1
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(15, 23)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(57, 14)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text = "Tình trạng"
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText = "Thêm"
        Me.JS_ActionBar1.AddToolTip = "Thêm mới (Ctrl+T)"
        Me.JS_ActionBar1.AddVisible = False
        Me.JS_ActionBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_ActionBar1.Appearance.Options.UseFont = True
        Me.JS_ActionBar1.CloseEnable = True
        Me.JS_ActionBar1.CloseImage = CType(resources.GetObject("JS_ActionBar1.CloseImage"), System.Drawing.Image)
        Me.JS_ActionBar1.CloseText = "Đóng"
        Me.JS_ActionBar1.CloseVisible = True
        Me.JS_ActionBar1.DelEnable = True
        Me.JS_ActionBar1.DelImage = CType(resources.GetObject("JS_ActionBar1.DelImage"), System.Drawing.Image)
        Me.JS_ActionBar1.DelText = "Xóa"
        Me.JS_ActionBar1.DelToolTip = "Xóa (Ctrl+B)"
        Me.JS_ActionBar1.DelVisible = False
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditToolTip = "Sửa (Ctrl+E)"
        Me.JS_ActionBar1.EditVisible = False
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 164)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = False
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintToolTip = "Xem trước khi in (Ctrl+I)"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText = "Lưu"
        Me.JS_ActionBar1.SaveToolTip = "Lưu (Ctrl+L)"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(383, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = False
        '
        'txtRemark2
        '
        Me.txtRemark2.EditValue = ""
        Me.txtRemark2.EnterMoveNextControl = True
        Me.txtRemark2.IsCanEdit = False
        Me.txtRemark2.Location = New System.Drawing.Point(78, 95)
        Me.txtRemark2.Name = "txtRemark2"
        Me.txtRemark2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemark2.Properties.Appearance.Options.UseFont = True
        Me.txtRemark2.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtRemark2.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtRemark2.Size = New System.Drawing.Size(285, 44)
        Me.txtRemark2.TabIndex = 5
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(15, 110)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(56, 14)
        Me.JS_Label3.TabIndex = 4
        Me.JS_Label3.Text = "Ghi chú 2:"
        '
        'YP_frmTracking
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(389, 205)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Name = "YP_frmTracking"
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.txtRemark1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optTrack.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRemark2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents txtRemark1 As Libs.JS_MemoText
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents optTrack As Libs.JS_RadioGroup
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents txtRemark2 As Libs.JS_MemoText
    Friend WithEvents JS_Label3 As Libs.JS_Label
End Class
