<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SS_frmWeighingMap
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SS_frmWeighingMap))
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.txtRemark3 = New Welvotro.Libs.JS_MemoText()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.nudWeight3 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.txtScanID = New Welvotro.Libs.JS_TextBox()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtRemark3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudWeight3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtScanID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.txtRemark3)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Controls.Add(Me.nudWeight3)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.txtScanID)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(366, 178)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'txtRemark3
        '
        Me.txtRemark3.EditValue = ""
        Me.txtRemark3.EnterMoveNextControl = True
        Me.txtRemark3.IsCanEdit = False
        Me.txtRemark3.Location = New System.Drawing.Point(100, 104)
        Me.txtRemark3.Name = "txtRemark3"
        Me.txtRemark3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemark3.Properties.Appearance.Options.UseFont = True
        Me.txtRemark3.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtRemark3.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtRemark3.Size = New System.Drawing.Size(240, 57)
        Me.txtRemark3.TabIndex = 5
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(20, 83)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(72, 14)
        Me.JS_Label3.TabIndex = 3
        Me.JS_Label3.Text = "Trọng lượng:"
        '
        'nudWeight3
        '
        Me.nudWeight3.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudWeight3.EnterMoveNextControl = True
        Me.nudWeight3.FormatString = "N2"
        Me.nudWeight3.IsCanEdit = False
        Me.nudWeight3.Location = New System.Drawing.Point(100, 80)
        Me.nudWeight3.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudWeight3.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudWeight3.Name = "nudWeight3"
        Me.nudWeight3.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudWeight3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudWeight3.Properties.Appearance.Options.UseFont = True
        Me.nudWeight3.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.nudWeight3.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.nudWeight3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.nudWeight3.Properties.DisplayFormat.FormatString = "N2"
        Me.nudWeight3.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudWeight3.Properties.EditFormat.FormatString = "N2"
        Me.nudWeight3.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudWeight3.Properties.ShowCloseButton = True
        Me.nudWeight3.Size = New System.Drawing.Size(118, 20)
        Me.nudWeight3.TabIndex = 4
        Me.nudWeight3.ToolTip = "Hàng theo xe Vào/Ra" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Số > 0 : Cộng (+) vào trọng lượng hàng" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Số < 0 : Trừ (-) vào trọng " &
    "lượng hàng"
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(20, 64)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(261, 14)
        Me.JS_Label2.TabIndex = 2
        Me.JS_Label2.Text = "Đồ dùng theo xe (không phải hàng giao/nhận):"
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(20, 25)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(74, 14)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text = "Phiếu cân xe:"
        '
        'txtScanID
        '
        Me.txtScanID.EditValue = ""
        Me.txtScanID.EnterMoveNextControl = True
        Me.txtScanID.IsASCII = False
        Me.txtScanID.IsCanEdit = False
        Me.txtScanID.Location = New System.Drawing.Point(100, 12)
        Me.txtScanID.Name = "txtScanID"
        Me.txtScanID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtScanID.Properties.Appearance.Options.UseFont = True
        Me.txtScanID.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtScanID.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtScanID.Size = New System.Drawing.Size(240, 40)
        Me.txtScanID.TabIndex = 1
        Me.txtScanID.ToolTip = "Quét/nhập mã Phiếu xe vào"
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
        Me.JS_ActionBar1.DelToolTip = "Xóa phiếu cân xe đã khai báo"
        Me.JS_ActionBar1.DelVisible = True
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditToolTip = "Sửa (Ctrl+E)"
        Me.JS_ActionBar1.EditVisible = False
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 186)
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
        Me.JS_ActionBar1.Size = New System.Drawing.Size(366, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = False
        '
        'SS_frmWeighingMap
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(372, 227)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Name = "SS_frmWeighingMap"
        Me.Text = "Quét hoặc nhập mã phiếu cân xe"
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.txtRemark3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudWeight3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtScanID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents txtScanID As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtRemark3 As Welvotro.Libs.JS_MemoText
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
    Friend WithEvents nudWeight3 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
End Class
