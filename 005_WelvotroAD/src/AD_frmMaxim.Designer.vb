<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AD_frmMaxim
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

    Friend WithEvents txtMaxim As Welvotro.Libs.JS_MemoText
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar



    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AD_frmMaxim))
        Me.txtMaxim = New Welvotro.Libs.JS_MemoText()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.txtSpeaker = New Welvotro.Libs.JS_TextBox()
        Me.nudiWeek = New Welvotro.Libs.JS_CalcEdit()
        CType(Me.txtMaxim.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSpeaker.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiWeek.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtMaxim
        '
        Me.txtMaxim.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtMaxim.Location = New System.Drawing.Point(3, 3)
        Me.txtMaxim.Name = "txtMaxim"
        Me.txtMaxim.Properties.AcceptsTab = True
        Me.txtMaxim.Size = New System.Drawing.Size(725, 267)
        Me.txtMaxim.TabIndex = 0
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText = "Thêm"
        Me.JS_ActionBar1.AddVisible = True
        Me.JS_ActionBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_ActionBar1.Appearance.Options.UseFont = True
        Me.JS_ActionBar1.CloseEnable = True
        Me.JS_ActionBar1.CloseImage = CType(resources.GetObject("JS_ActionBar1.CloseImage"), System.Drawing.Image)
        Me.JS_ActionBar1.CloseText = "Đóng"
        Me.JS_ActionBar1.CloseVisible = True
        Me.JS_ActionBar1.DataSource = Nothing
        Me.JS_ActionBar1.DelEnable = True
        Me.JS_ActionBar1.DelImage = CType(resources.GetObject("JS_ActionBar1.DelImage"), System.Drawing.Image)
        Me.JS_ActionBar1.DelText = "Xóa"
        Me.JS_ActionBar1.DelVisible = True
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.iRange = CType(1, Byte)
        Me.JS_ActionBar1.IsAllow = False
        Me.JS_ActionBar1.IsLockControl = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 301)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
        Me.JS_ActionBar1.Position = -1
        Me.JS_ActionBar1.PositionOld = 0
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText = "Lưu"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(725, 38)
        Me.JS_ActionBar1.TabIndex = 3
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'txtSpeaker
        '
        Me.txtSpeaker.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSpeaker.EditValue = ""
        Me.txtSpeaker.EnterMoveNextControl = True
        Me.txtSpeaker.IsASCII = False
        Me.txtSpeaker.IsCanEdit = True
        Me.txtSpeaker.Location = New System.Drawing.Point(498, 276)
        Me.txtSpeaker.Name = "txtSpeaker"
        Me.txtSpeaker.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSpeaker.Properties.Appearance.Options.UseFont = True
        Me.txtSpeaker.Size = New System.Drawing.Size(230, 20)
        Me.txtSpeaker.TabIndex = 2
        '
        'nudiWeek
        '
        Me.nudiWeek.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiWeek.EnterMoveNextControl = True
        Me.nudiWeek.FormatString = "N0"
        Me.nudiWeek.IsCanEdit = True
        Me.nudiWeek.Location = New System.Drawing.Point(425, 276)
        Me.nudiWeek.MaxValue = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudiWeek.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiWeek.Name = "nudiWeek"
        Me.nudiWeek.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiWeek.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiWeek.Properties.Appearance.Options.UseFont = True
        Me.nudiWeek.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudiWeek.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiWeek.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiWeek.Properties.EditFormat.FormatString = "N0"
        Me.nudiWeek.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiWeek.Properties.ShowCloseButton = True
        Me.nudiWeek.Size = New System.Drawing.Size(67, 20)
        Me.nudiWeek.TabIndex = 1
        '
        'AD_frmMaxim
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(731, 342)
        Me.Controls.Add(Me.nudiWeek)
        Me.Controls.Add(Me.txtSpeaker)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Controls.Add(Me.txtMaxim)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "AD_frmMaxim"
        Me.Text = "Một phút cảm nhận"
        CType(Me.txtMaxim.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSpeaker.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiWeek.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents txtSpeaker As Welvotro.Libs.JS_TextBox
    Friend WithEvents nudiWeek As Welvotro.Libs.JS_CalcEdit
End Class
