Imports Welvotro.Libs
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GA_frmChecking
	Inherits JS_Form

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

	Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
	Friend WithEvents SplitContainerControl1 As Welvotro.Libs.JS_SplitContainerControl
	Friend WithEvents dgcList As Welvotro.Libs.JS_GridControl
	Friend WithEvents dgvList As Welvotro.Libs.JS_GridView
	Friend WithEvents dgcDetail As Welvotro.Libs.JS_GridControl
	Friend WithEvents dgvDetail As Welvotro.Libs.JS_GridView
	Friend WithEvents AP_PeriodDate1 As Welvotro.AP.AP_PeriodDate
	Friend WithEvents grbOption As Welvotro.Libs.JS_GroupControl
	Friend WithEvents optCheck As Welvotro.Libs.JS_RadioGroup
	Friend WithEvents btnCancel As Welvotro.Libs.JS_Button
	Friend WithEvents btnOK As Welvotro.Libs.JS_Button
	Friend WithEvents txtMRowID As Welvotro.Libs.JS_TextBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GA_frmChecking))
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.txtMRowID = New Welvotro.Libs.JS_TextBox()
        Me.btnCancel = New Welvotro.Libs.JS_Button()
        Me.btnOK = New Welvotro.Libs.JS_Button()
        Me.grbOption = New Welvotro.Libs.JS_GroupControl()
        Me.optCheck = New Welvotro.Libs.JS_RadioGroup()
        Me.AP_PeriodDate1 = New Welvotro.AP.AP_PeriodDate()
        Me.SplitContainerControl1 = New Welvotro.Libs.JS_SplitContainerControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.dgcDetail = New Welvotro.Libs.JS_GridControl()
        Me.dgvDetail = New Welvotro.Libs.JS_GridView()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grbOption, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbOption.SuspendLayout()
        CType(Me.optCheck.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.txtMRowID)
        Me.JS_PanelControl1.Controls.Add(Me.btnCancel)
        Me.JS_PanelControl1.Controls.Add(Me.btnOK)
        Me.JS_PanelControl1.Controls.Add(Me.grbOption)
        Me.JS_PanelControl1.Controls.Add(Me.AP_PeriodDate1)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(1078, 74)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'txtMRowID
        '
        Me.txtMRowID.EditValue = ""
        Me.txtMRowID.Enabled = False
        Me.txtMRowID.EnterMoveNextControl = True
        Me.txtMRowID.IsASCII = False
        Me.txtMRowID.IsCanEdit = False
        Me.txtMRowID.Location = New System.Drawing.Point(892, 45)
        Me.txtMRowID.Name = "txtMRowID"
        Me.txtMRowID.Size = New System.Drawing.Size(83, 20)
        Me.txtMRowID.TabIndex = 4
        '
        'btnCancel
        '
        Me.btnCancel.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCancel.ImageOptions.Image = CType(resources.GetObject("btnCancel.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCancel.IsCanEdit = False
        Me.btnCancel.Location = New System.Drawing.Point(796, 41)
        Me.btnCancel.MenuStrip = Nothing
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(84, 24)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Đóng"
        Me.btnCancel.Text1 = Nothing
        Me.btnCancel.Text2 = Nothing
        '
        'btnOK
        '
        Me.btnOK.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnOK.ImageOptions.Image = CType(resources.GetObject("btnOK.ImageOptions.Image"), System.Drawing.Image)
        Me.btnOK.IsCanEdit = False
        Me.btnOK.Location = New System.Drawing.Point(796, 8)
        Me.btnOK.MenuStrip = Nothing
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(84, 24)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "Thực hiện"
        Me.btnOK.Text1 = Nothing
        Me.btnOK.Text2 = Nothing
        '
        'grbOption
        '
        Me.grbOption.Controls.Add(Me.optCheck)
        ButtonImageOptions1.Location = DevExpress.XtraEditors.ButtonPanel.ImageLocation.AfterText
        Me.grbOption.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Post", True, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.CheckButton, "Cập nhật lại sổ cái", -1, True, Nothing, True, True, True, "RP", -1)})
        Me.grbOption.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbOption.IsCanEdit = False
        Me.grbOption.Location = New System.Drawing.Point(376, 8)
        Me.grbOption.Name = "grbOption"
        Me.grbOption.Size = New System.Drawing.Size(412, 56)
        Me.grbOption.TabIndex = 1
        Me.grbOption.Text = "Nội dung kiểm tra"
        Me.grbOption.Text1 = Nothing
        Me.grbOption.Text2 = Nothing
        Me.grbOption.Value = CType(0, Byte)
        '
        'optCheck
        '
        Me.optCheck.Dock = System.Windows.Forms.DockStyle.Fill
        Me.optCheck.EditValue = CType(2, Byte)
        Me.optCheck.EnterMoveNextControl = True
        Me.optCheck.IsCanEdit = False
        Me.optCheck.Location = New System.Drawing.Point(2, 27)
        Me.optCheck.Name = "optCheck"
        Me.optCheck.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optCheck.Properties.Appearance.Options.UseBackColor = True
        Me.optCheck.Properties.ItemHorzAlignment = DevExpress.XtraEditors.RadioItemHorzAlignment.Near
        Me.optCheck.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(1, Byte), "Sai sót"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(2, Byte), "Không đối ứng"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(3, Byte), "Không h.toán"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(4, Byte), "Không cân")})
        Me.optCheck.Properties.ItemsLayout = DevExpress.XtraEditors.RadioGroupItemsLayout.Flow
        Me.optCheck.Size = New System.Drawing.Size(408, 27)
        Me.optCheck.TabIndex = 0
        '
        'AP_PeriodDate1
        '
        Me.AP_PeriodDate1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_PeriodDate1.Appearance.Options.UseFont = True
        Me.AP_PeriodDate1.Date1Enable = True
        Me.AP_PeriodDate1.Date2Enable = True
        Me.AP_PeriodDate1.iPeriodic = CType(0, Byte)
        Me.AP_PeriodDate1.iRange = CType(1, Byte)
        Me.AP_PeriodDate1.Location = New System.Drawing.Point(10, 8)
        Me.AP_PeriodDate1.Name = "AP_PeriodDate1"
        Me.AP_PeriodDate1.PeriodIDEnable = False
        Me.AP_PeriodDate1.Size = New System.Drawing.Size(360, 60)
        Me.AP_PeriodDate1.TabIndex = 0
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.CollapsePanel = DevExpress.XtraEditors.SplitCollapsePanel.Panel2
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.Location = New System.Drawing.Point(3, 77)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.dgcList)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.dgcDetail)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1078, 522)
        Me.SplitContainerControl1.SplitterPosition = 200
        Me.SplitContainerControl1.TabIndex = 1
        Me.SplitContainerControl1.Text1 = Nothing
        Me.SplitContainerControl1.Text2 = Nothing
        '
        'dgcList
        '
        Me.dgcList.Location = New System.Drawing.Point(119, 35)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(474, 183)
        Me.dgcList.TabIndex = 0
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.CheckSelection = Nothing
        Me.dgvList.ColumnCheck = CType(resources.GetObject("dgvList.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.GridID = Nothing
        Me.dgvList.IsCopyRight = False
        Me.dgvList.IsCustomSelection = False
        Me.dgvList.IsEnterFocus = False
        Me.dgvList.IsRowHeader = True
        Me.dgvList.MenuID = ""
        Me.dgvList.MouseMoving = False
        Me.dgvList.Name = "dgvList"
        Me.dgvList.SetFocusCol = 0
        '
        'dgcDetail
        '
        Me.dgcDetail.Location = New System.Drawing.Point(220, 9)
        Me.dgcDetail.MainView = Me.dgvDetail
        Me.dgcDetail.Name = "dgcDetail"
        Me.dgcDetail.Size = New System.Drawing.Size(474, 183)
        Me.dgcDetail.TabIndex = 1
        Me.dgcDetail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvDetail})
        '
        'dgvDetail
        '
        Me.dgvDetail.CheckSelection = Nothing
        Me.dgvDetail.ColumnCheck = CType(resources.GetObject("dgvDetail.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvDetail.GridControl = Me.dgcDetail
        Me.dgvDetail.GridID = Nothing
        Me.dgvDetail.IsCopyRight = False
        Me.dgvDetail.IsCustomSelection = False
        Me.dgvDetail.IsEnterFocus = False
        Me.dgvDetail.IsRowHeader = True
        Me.dgvDetail.MenuID = ""
        Me.dgvDetail.MouseMoving = False
        Me.dgvDetail.Name = "dgvDetail"
        Me.dgvDetail.SetFocusCol = 0
        '
        'GA_frmChecking
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 602)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Name = "GA_frmChecking"
        Me.Text = "Kiểm tra hạch toán"
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grbOption, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbOption.ResumeLayout(False)
        CType(Me.optCheck.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
