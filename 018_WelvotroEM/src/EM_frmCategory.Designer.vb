<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EM_frmCategory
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EM_frmCategory))
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.chkIsCap = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsTest = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsMaint = New Welvotro.Libs.JS_CheckBox()
        Me.btnID = New Welvotro.Libs.JS_Button()
        Me.chkIsLocked = New Welvotro.Libs.JS_CheckBox()
        Me.txtMacCateName2 = New Welvotro.Libs.JS_TextBox()
        Me.txtMacCateName1 = New Welvotro.Libs.JS_TextBox()
        Me.lbBankName = New Welvotro.Libs.JS_Label()
        Me.txtMacCateID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label66 = New Welvotro.Libs.JS_Label()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.chkIsCap.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsTest.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsMaint.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMacCateName2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMacCateName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMacCateID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SplitContainerControl1.Appearance.Options.UseFont = True
        Me.SplitContainerControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SplitContainerControl1.AppearanceCaption.Options.UseFont = True
        Me.SplitContainerControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
        Me.SplitContainerControl1.CaptionImageOptions.Image = CType(resources.GetObject("SplitContainerControl1.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.SplitContainerControl1.CaptionImageOptions.Location = DevExpress.Utils.GroupElementLocation.BeforeText
        Me.SplitContainerControl1.CollapsePanel = DevExpress.XtraEditors.SplitCollapsePanel.Panel2
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControl1.InvertTouchScroll = True
        Me.SplitContainerControl1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.dgcList)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.JS_ActionBar1)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.JS_PanelControl1)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.JS_FindBar1)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.ShowCaption = True
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1078, 555)
        Me.SplitContainerControl1.SplitterPosition = 265
        Me.SplitContainerControl1.TabIndex = 0
        Me.SplitContainerControl1.Text = "PHÂN LOẠI MÁY"
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(0, 128)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(799, 401)
        Me.dgcList.TabIndex = 2
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.Name = "dgvList"
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText = "Thêm"
        Me.JS_ActionBar1.AddToolTip = "Thêm mới (Ctrl+T)"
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
        Me.JS_ActionBar1.DelToolTip = "Xóa (Ctrl+B)"
        Me.JS_ActionBar1.DelVisible = True
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditToolTip = "Sửa (Ctrl+E)"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(0, 90)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintToolTip = "Xem trước khi in (Ctrl+I)"
        Me.JS_ActionBar1.PrintVisible = True
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText = "Lưu"
        Me.JS_ActionBar1.SaveToolTip = "Lưu (Ctrl+L)"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(799, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.chkIsCap)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsTest)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsMaint)
        Me.JS_PanelControl1.Controls.Add(Me.btnID)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsLocked)
        Me.JS_PanelControl1.Controls.Add(Me.txtMacCateName2)
        Me.JS_PanelControl1.Controls.Add(Me.txtMacCateName1)
        Me.JS_PanelControl1.Controls.Add(Me.lbBankName)
        Me.JS_PanelControl1.Controls.Add(Me.txtMacCateID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label66)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 10)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(799, 90)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'chkIsCap
        '
        Me.chkIsCap.EnterMoveNextControl = True
        Me.chkIsCap.IsCanEdit = True
        Me.chkIsCap.Location = New System.Drawing.Point(426, 58)
        Me.chkIsCap.Name = "chkIsCap"
        Me.chkIsCap.Properties.AutoHeight = False
        Me.chkIsCap.Properties.AutoWidth = True
        Me.chkIsCap.Properties.Caption = "Năng suất máy"
        Me.chkIsCap.Size = New System.Drawing.Size(104, 20)
        Me.chkIsCap.TabIndex = 8
        Me.chkIsCap.TabStop = False
        Me.chkIsCap.ToolTip = "Là mã máy cần khai báo Năng lực sản xuất"
        Me.chkIsCap.Value = 0
        '
        'chkIsTest
        '
        Me.chkIsTest.EnterMoveNextControl = True
        Me.chkIsTest.IsCanEdit = True
        Me.chkIsTest.Location = New System.Drawing.Point(426, 35)
        Me.chkIsTest.Name = "chkIsTest"
        Me.chkIsTest.Properties.AutoHeight = False
        Me.chkIsTest.Properties.AutoWidth = True
        Me.chkIsTest.Properties.Caption = "Kiểm tra, kiểm định"
        Me.chkIsTest.Size = New System.Drawing.Size(128, 20)
        Me.chkIsTest.TabIndex = 7
        Me.chkIsTest.TabStop = False
        Me.chkIsTest.ToolTip = "Máy cần lập Kế hoạch kiểm định"
        Me.chkIsTest.Value = 0
        '
        'chkIsMaint
        '
        Me.chkIsMaint.EnterMoveNextControl = True
        Me.chkIsMaint.IsCanEdit = True
        Me.chkIsMaint.Location = New System.Drawing.Point(426, 12)
        Me.chkIsMaint.Name = "chkIsMaint"
        Me.chkIsMaint.Properties.AutoHeight = False
        Me.chkIsMaint.Properties.AutoWidth = True
        Me.chkIsMaint.Properties.Caption = "Bảo trì, bảo dưỡng"
        Me.chkIsMaint.Size = New System.Drawing.Size(126, 20)
        Me.chkIsMaint.TabIndex = 6
        Me.chkIsMaint.TabStop = False
        Me.chkIsMaint.ToolTip = "Máy cần lập kế hoạch bảo trì, bảo dưỡng"
        Me.chkIsMaint.Value = 0
        '
        'btnID
        '
        Me.btnID.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnID.Appearance.Options.UseFont = True
        Me.btnID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnID.ImageOptions.Image = CType(resources.GetObject("btnID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnID.IsCanEdit = False
        Me.btnID.Location = New System.Drawing.Point(220, 12)
        Me.btnID.MenuStrip = Nothing
        Me.btnID.Name = "btnID"
        Me.btnID.Size = New System.Drawing.Size(20, 20)
        Me.btnID.TabIndex = 2
        Me.btnID.TabStop = False
        '
        'chkIsLocked
        '
        Me.chkIsLocked.EnterMoveNextControl = True
        Me.chkIsLocked.IsCanEdit = True
        Me.chkIsLocked.Location = New System.Drawing.Point(246, 12)
        Me.chkIsLocked.Name = "chkIsLocked"
        Me.chkIsLocked.Properties.AutoHeight = False
        Me.chkIsLocked.Properties.AutoWidth = True
        Me.chkIsLocked.Properties.Caption = "Khóa"
        Me.chkIsLocked.Size = New System.Drawing.Size(50, 20)
        Me.chkIsLocked.TabIndex = 9
        Me.chkIsLocked.TabStop = False
        Me.chkIsLocked.Value = 0
        '
        'txtMacCateName2
        '
        Me.txtMacCateName2.EditValue = ""
        Me.txtMacCateName2.EnterMoveNextControl = True
        Me.txtMacCateName2.IsASCII = False
        Me.txtMacCateName2.IsCanEdit = True
        Me.txtMacCateName2.Location = New System.Drawing.Point(97, 58)
        Me.txtMacCateName2.Name = "txtMacCateName2"
        Me.txtMacCateName2.Properties.MaxLength = 100
        Me.txtMacCateName2.Size = New System.Drawing.Size(323, 20)
        Me.txtMacCateName2.TabIndex = 5
        '
        'txtMacCateName1
        '
        Me.txtMacCateName1.EditValue = ""
        Me.txtMacCateName1.EnterMoveNextControl = True
        Me.txtMacCateName1.IsASCII = False
        Me.txtMacCateName1.IsCanEdit = True
        Me.txtMacCateName1.Location = New System.Drawing.Point(97, 35)
        Me.txtMacCateName1.Name = "txtMacCateName1"
        Me.txtMacCateName1.Properties.MaxLength = 100
        Me.txtMacCateName1.Size = New System.Drawing.Size(323, 20)
        Me.txtMacCateName1.TabIndex = 4
        '
        'lbBankName
        '
        Me.lbBankName.Location = New System.Drawing.Point(15, 38)
        Me.lbBankName.Name = "lbBankName"
        Me.lbBankName.Size = New System.Drawing.Size(78, 14)
        Me.lbBankName.TabIndex = 3
        Me.lbBankName.Text = "Tên phân loại:"
        '
        'txtMacCateID
        '
        Me.txtMacCateID.EditValue = ""
        Me.txtMacCateID.EnterMoveNextControl = True
        Me.txtMacCateID.IsASCII = True
        Me.txtMacCateID.IsCanEdit = True
        Me.txtMacCateID.Location = New System.Drawing.Point(97, 12)
        Me.txtMacCateID.Name = "txtMacCateID"
        Me.txtMacCateID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMacCateID.Properties.MaxLength = 10
        Me.txtMacCateID.Size = New System.Drawing.Size(120, 20)
        Me.txtMacCateID.TabIndex = 1
        '
        'JS_Label66
        '
        Me.JS_Label66.Location = New System.Drawing.Point(15, 15)
        Me.JS_Label66.Name = "JS_Label66"
        Me.JS_Label66.Size = New System.Drawing.Size(71, 14)
        Me.JS_Label66.TabIndex = 0
        Me.JS_Label66.Text = "Mã phân loại:"
        '
        'JS_FindBar1
        '
        Me.JS_FindBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_FindBar1.IsCustomImp = False
        Me.JS_FindBar1.IsExcelUpdate = False
        Me.JS_FindBar1.Location = New System.Drawing.Point(0, 0)
        Me.JS_FindBar1.Name = "JS_FindBar1"
        Me.JS_FindBar1.SelectedVisible = False
        Me.JS_FindBar1.Size = New System.Drawing.Size(265, 529)
        Me.JS_FindBar1.TabIndex = 0
        '
        'EM_frmCategory
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 561)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Name = "EM_frmCategory"
        Me.Text = "Phân loại máy"
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.chkIsCap.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsTest.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsMaint.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMacCateName2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMacCateName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMacCateID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgvList As Libs.JS_GridView
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents chkIsLocked As Libs.JS_CheckBox
    Friend WithEvents txtMacCateName2 As Libs.JS_TextBox
    Friend WithEvents txtMacCateName1 As Libs.JS_TextBox
    Friend WithEvents lbBankName As Libs.JS_Label
    Friend WithEvents txtMacCateID As Libs.JS_TextBox
    Friend WithEvents JS_Label66 As Libs.JS_Label
    Friend WithEvents JS_FindBar1 As Libs.JS_FindBar
    Friend WithEvents btnID As Libs.JS_Button
    Friend WithEvents chkIsCap As Libs.JS_CheckBox
    Friend WithEvents chkIsTest As Libs.JS_CheckBox
    Friend WithEvents chkIsMaint As Libs.JS_CheckBox
End Class
