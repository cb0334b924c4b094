<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AP_GridBand
    Inherits JS_Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AP_GridBand))
        Me.TreeList1 = New DevExpress.XtraTreeList.TreeList()
        Me.JS_ActionBar1 = New JS_ActionBar()
        Me.JS_PanelControl3 = New JS_PanelControl()
        Me.btnIndex = New JS_Button()
        Me.nudiRowID = New JS_CalcEdit()
        Me.txtBandTips2 = New JS_MemoText()
        Me.txtBandTips1 = New JS_MemoText()
        Me.LabelControl3 = New JS_Label()
        Me.txtBandCaption2 = New JS_TextBox()
        Me.txtBandCaption1 = New JS_TextBox()
        Me.btnTooltip = New JS_Button()
        Me.chkIsVisible = New JS_CheckBox()
        Me.LabelControl8 = New JS_Label()
        Me.nudBandIndex = New JS_CalcEdit()
        Me.btnAuto = New JS_Button()
        CType(Me.TreeList1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl3.SuspendLayout()
        CType(Me.nudiRowID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBandTips2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBandTips1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBandCaption2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBandCaption1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsVisible.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBandIndex.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TreeList1
        '
        Me.TreeList1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeList1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeList1.Location = New System.Drawing.Point(3, 192)
        Me.TreeList1.Name = "TreeList1"
        Me.TreeList1.Size = New System.Drawing.Size(729, 366)
        Me.TreeList1.TabIndex = 3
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
        Me.JS_ActionBar1.DelEnable = True
        Me.JS_ActionBar1.DelImage = CType(resources.GetObject("JS_ActionBar1.DelImage"), System.Drawing.Image)
        Me.JS_ActionBar1.DelText = "Xóa"
        Me.JS_ActionBar1.DelVisible = True
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsAllow = False
        Me.JS_ActionBar1.IsLockControl = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 154)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText = "Lưu"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(729, 38)
        Me.JS_ActionBar1.TabIndex = 2
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'JS_PanelControl3
        '
        Me.JS_PanelControl3.Controls.Add(Me.btnAuto)
        Me.JS_PanelControl3.Controls.Add(Me.btnIndex)
        Me.JS_PanelControl3.Controls.Add(Me.nudiRowID)
        Me.JS_PanelControl3.Controls.Add(Me.txtBandTips2)
        Me.JS_PanelControl3.Controls.Add(Me.txtBandTips1)
        Me.JS_PanelControl3.Controls.Add(Me.LabelControl3)
        Me.JS_PanelControl3.Controls.Add(Me.txtBandCaption2)
        Me.JS_PanelControl3.Controls.Add(Me.txtBandCaption1)
        Me.JS_PanelControl3.Controls.Add(Me.btnTooltip)
        Me.JS_PanelControl3.Controls.Add(Me.chkIsVisible)
        Me.JS_PanelControl3.Controls.Add(Me.LabelControl8)
        Me.JS_PanelControl3.Controls.Add(Me.nudBandIndex)
        Me.JS_PanelControl3.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl3.IsCanEdit = False
        Me.JS_PanelControl3.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl3.Name = "JS_PanelControl3"
        Me.JS_PanelControl3.Size = New System.Drawing.Size(729, 151)
        Me.JS_PanelControl3.TabIndex = 1
        Me.JS_PanelControl3.Value = 0
        '
        'btnIndex
        '
        Me.btnIndex.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIndex.Appearance.Options.UseFont = True
        Me.btnIndex.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnIndex.IsCanEdit = False
        Me.btnIndex.Location = New System.Drawing.Point(478, 10)
        Me.btnIndex.MenuStrip = Nothing
        Me.btnIndex.Name = "btnIndex"
        Me.btnIndex.Size = New System.Drawing.Size(79, 20)
        Me.btnIndex.TabIndex = 29
        Me.btnIndex.Text = "Index"
        '
        'nudiRowID
        '
        Me.nudiRowID.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiRowID.Enabled = False
        Me.nudiRowID.EnterMoveNextControl = True
        Me.nudiRowID.FormatString = "N0"
        Me.nudiRowID.IsCanEdit = False
        Me.nudiRowID.Location = New System.Drawing.Point(9, 99)
        Me.nudiRowID.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudiRowID.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudiRowID.Name = "nudiRowID"
        Me.nudiRowID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiRowID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiRowID.Properties.Appearance.Options.UseFont = True
        Me.nudiRowID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudiRowID.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiRowID.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiRowID.Properties.EditFormat.FormatString = "N0"
        Me.nudiRowID.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiRowID.Properties.ShowCloseButton = True
        Me.nudiRowID.Size = New System.Drawing.Size(53, 20)
        Me.nudiRowID.TabIndex = 30
        '
        'txtBandTips2
        '
        Me.txtBandTips2.Location = New System.Drawing.Point(65, 101)
        Me.txtBandTips2.Name = "txtBandTips2"
        Me.txtBandTips2.Properties.MaxLength = 250
        Me.txtBandTips2.Properties.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtBandTips2.Size = New System.Drawing.Size(300, 40)
        Me.txtBandTips2.TabIndex = 9
        '
        'txtBandTips1
        '
        Me.txtBandTips1.Location = New System.Drawing.Point(65, 57)
        Me.txtBandTips1.Name = "txtBandTips1"
        Me.txtBandTips1.Properties.MaxLength = 250
        Me.txtBandTips1.Properties.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtBandTips1.Size = New System.Drawing.Size(300, 40)
        Me.txtBandTips1.TabIndex = 8
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl3.Location = New System.Drawing.Point(10, 10)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(53, 20)
        Me.LabelControl3.TabIndex = 4
        Me.LabelControl3.Text = "Caption:"
        '
        'txtBandCaption2
        '
        Me.txtBandCaption2.EditValue = ""
        Me.txtBandCaption2.EnterMoveNextControl = True
        Me.txtBandCaption2.IsASCII = False
        Me.txtBandCaption2.IsCanEdit = True
        Me.txtBandCaption2.Location = New System.Drawing.Point(65, 33)
        Me.txtBandCaption2.Name = "txtBandCaption2"
        Me.txtBandCaption2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBandCaption2.Properties.Appearance.Options.UseFont = True
        Me.txtBandCaption2.Properties.MaxLength = 150
        Me.txtBandCaption2.Size = New System.Drawing.Size(300, 20)
        Me.txtBandCaption2.TabIndex = 6
        '
        'txtBandCaption1
        '
        Me.txtBandCaption1.EditValue = ""
        Me.txtBandCaption1.EnterMoveNextControl = True
        Me.txtBandCaption1.IsASCII = False
        Me.txtBandCaption1.IsCanEdit = True
        Me.txtBandCaption1.Location = New System.Drawing.Point(65, 10)
        Me.txtBandCaption1.Name = "txtBandCaption1"
        Me.txtBandCaption1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBandCaption1.Properties.Appearance.Options.UseFont = True
        Me.txtBandCaption1.Properties.MaxLength = 150
        Me.txtBandCaption1.Size = New System.Drawing.Size(300, 20)
        Me.txtBandCaption1.TabIndex = 5
        '
        'btnTooltip
        '
        Me.btnTooltip.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnTooltip.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnTooltip.IsCanEdit = True
        Me.btnTooltip.Location = New System.Drawing.Point(9, 57)
        Me.btnTooltip.MenuStrip = Nothing
        Me.btnTooltip.Name = "btnTooltip"
        Me.btnTooltip.Size = New System.Drawing.Size(53, 20)
        Me.btnTooltip.TabIndex = 7
        Me.btnTooltip.Text = "Tooltip"
        '
        'chkIsVisible
        '
        Me.chkIsVisible.EnterMoveNextControl = True
        Me.chkIsVisible.IsCanEdit = True
        Me.chkIsVisible.Location = New System.Drawing.Point(371, 121)
        Me.chkIsVisible.Name = "chkIsVisible"
        Me.chkIsVisible.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsVisible.Properties.Appearance.Options.UseFont = True
        Me.chkIsVisible.Properties.AutoHeight = False
        Me.chkIsVisible.Properties.AutoWidth = True
        Me.chkIsVisible.Properties.Caption = "Is Visible"
        Me.chkIsVisible.Size = New System.Drawing.Size(68, 20)
        Me.chkIsVisible.TabIndex = 28
        Me.chkIsVisible.Value = 0
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl8.Location = New System.Drawing.Point(369, 10)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(51, 20)
        Me.LabelControl8.TabIndex = 17
        Me.LabelControl8.Text = "Index:"
        '
        'nudBandIndex
        '
        Me.nudBandIndex.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudBandIndex.EnterMoveNextControl = True
        Me.nudBandIndex.FormatString = "N0"
        Me.nudBandIndex.IsCanEdit = True
        Me.nudBandIndex.Location = New System.Drawing.Point(422, 10)
        Me.nudBandIndex.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudBandIndex.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudBandIndex.Name = "nudBandIndex"
        Me.nudBandIndex.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudBandIndex.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudBandIndex.Properties.Appearance.Options.UseFont = True
        Me.nudBandIndex.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudBandIndex.Properties.DisplayFormat.FormatString = "N0"
        Me.nudBandIndex.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudBandIndex.Properties.EditFormat.FormatString = "N0"
        Me.nudBandIndex.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudBandIndex.Properties.ShowCloseButton = True
        Me.nudBandIndex.Size = New System.Drawing.Size(50, 20)
        Me.nudBandIndex.TabIndex = 18
        '
        'btnAuto
        '
        Me.btnAuto.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAuto.Appearance.Options.UseFont = True
        Me.btnAuto.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnAuto.ImageOptions.Image = My.Resources.Resources.pagenext_16x16
        Me.btnAuto.IsCanEdit = False
        Me.btnAuto.Location = New System.Drawing.Point(478, 33)
        Me.btnAuto.MenuStrip = Nothing
        Me.btnAuto.Name = "btnAuto"
        Me.btnAuto.Size = New System.Drawing.Size(79, 20)
        Me.btnAuto.TabIndex = 31
        Me.btnAuto.Text = "Auto Fill"
        '
        'AP_GridBand
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(735, 561)
        Me.Controls.Add(Me.TreeList1)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Controls.Add(Me.JS_PanelControl3)
        Me.Name = "AP_GridBand"
        Me.Text = "Hiệu chỉnh Grid band"
        CType(Me.TreeList1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl3.ResumeLayout(False)
        Me.JS_PanelControl3.PerformLayout()
        CType(Me.nudiRowID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBandTips2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBandTips1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBandCaption2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBandCaption1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsVisible.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBandIndex.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TreeList1 As DevExpress.XtraTreeList.TreeList
    Friend WithEvents JS_ActionBar1 As JS_ActionBar
    Friend WithEvents JS_PanelControl3 As JS_PanelControl
    Friend WithEvents btnIndex As JS_Button
    Friend WithEvents nudiRowID As JS_CalcEdit
    Friend WithEvents txtBandTips2 As JS_MemoText
    Friend WithEvents txtBandTips1 As JS_MemoText
    Friend WithEvents LabelControl3 As JS_Label
    Friend WithEvents txtBandCaption2 As JS_TextBox
    Friend WithEvents txtBandCaption1 As JS_TextBox
    Friend WithEvents btnTooltip As JS_Button
    Friend WithEvents chkIsVisible As JS_CheckBox
    Friend WithEvents LabelControl8 As JS_Label
    Friend WithEvents nudBandIndex As JS_CalcEdit
    Friend WithEvents btnAuto As JS_Button
End Class
