<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class JS_DelConfirm
	Inherits JS_Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()>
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
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(JS_DelConfirm))
		Me.JS_PanelControl1 = New JS_PanelControl()
		Me.btnOk = New JS_Button()
		Me.btnCancel = New JS_Button()
		Me.lblCode = New JS_Label()
		Me.txtCode = New JS_TextBox()
		Me.dgcList = New JS_GridControl()
		Me.dgvList = New JS_GridView()
		CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.JS_PanelControl1.SuspendLayout()
		CType(Me.txtCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'JS_PanelControl1
		'
		Me.JS_PanelControl1.Controls.Add(Me.btnOk)
		Me.JS_PanelControl1.Controls.Add(Me.btnCancel)
		Me.JS_PanelControl1.Controls.Add(Me.lblCode)
		Me.JS_PanelControl1.Controls.Add(Me.txtCode)
		Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
		Me.JS_PanelControl1.IsCanEdit = False
		Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
		Me.JS_PanelControl1.Name = "JS_PanelControl1"
		Me.JS_PanelControl1.Size = New System.Drawing.Size(978, 60)
		Me.JS_PanelControl1.TabIndex = 0
		Me.JS_PanelControl1.Value = 0
		'
		'btnOk
		'
		Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnOk.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnOk.Appearance.Options.UseFont = True
		Me.btnOk.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
		Me.btnOk.ImageOptions.Image = CType(resources.GetObject("btnOk.ImageOptions.Image"), System.Drawing.Image)
		Me.btnOk.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
		Me.btnOk.ImageOptions.ImageToTextIndent = 5
		Me.btnOk.IsCanEdit = False
		Me.btnOk.Location = New System.Drawing.Point(717, 15)
		Me.btnOk.MenuStrip = Nothing
		Me.btnOk.Name = "btnOk"
		Me.btnOk.Size = New System.Drawing.Size(120, 30)
		Me.btnOk.TabIndex = 3
		Me.btnOk.Text = "Thực hiện: Xóa"
		'
		'btnCancel
		'
		Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnCancel.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnCancel.Appearance.Options.UseFont = True
		Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnCancel.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
		Me.btnCancel.ImageOptions.Image = CType(resources.GetObject("btnCancel.ImageOptions.Image"), System.Drawing.Image)
		Me.btnCancel.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
		Me.btnCancel.ImageOptions.ImageToTextIndent = 5
		Me.btnCancel.IsCanEdit = False
		Me.btnCancel.Location = New System.Drawing.Point(843, 15)
		Me.btnCancel.MenuStrip = Nothing
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(120, 30)
		Me.btnCancel.TabIndex = 2
		Me.btnCancel.Text = "Hủy lệnh xóa"
		'
		'lblCode
		'
		Me.lblCode.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCode.Appearance.ForeColor = System.Drawing.Color.Red
		Me.lblCode.Appearance.Options.UseFont = True
		Me.lblCode.Appearance.Options.UseForeColor = True
		Me.lblCode.Appearance.Options.UseTextOptions = True
		Me.lblCode.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.lblCode.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
		Me.lblCode.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
		Me.lblCode.Location = New System.Drawing.Point(25, 15)
		Me.lblCode.Name = "lblCode"
		Me.lblCode.Size = New System.Drawing.Size(100, 30)
		Me.lblCode.TabIndex = 0
		Me.lblCode.Text = "1234"
		'
		'txtCode
		'
		Me.txtCode.EditValue = ""
		Me.txtCode.EnterMoveNextControl = True
		Me.txtCode.IsASCII = False
		Me.txtCode.IsCanEdit = False
		Me.txtCode.Location = New System.Drawing.Point(131, 15)
		Me.txtCode.Name = "txtCode"
		Me.txtCode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCode.Properties.Appearance.ForeColor = System.Drawing.Color.Red
		Me.txtCode.Properties.Appearance.Options.UseFont = True
		Me.txtCode.Properties.Appearance.Options.UseForeColor = True
		Me.txtCode.Properties.Appearance.Options.UseTextOptions = True
		Me.txtCode.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.txtCode.Properties.NullValuePrompt = "Mã xác nhận"
		Me.txtCode.Properties.NullValuePromptShowForEmptyValue = True
		Me.txtCode.Size = New System.Drawing.Size(100, 30)
		Me.txtCode.TabIndex = 1
		Me.txtCode.ToolTip = "Nhập số bên cạnh vào đây, để xác nhận xóa"
		'
		'dgcList
		'
		Me.dgcList.Location = New System.Drawing.Point(115, 109)
		Me.dgcList.MainView = Me.dgvList
		Me.dgcList.Name = "dgcList"
		Me.dgcList.Size = New System.Drawing.Size(400, 200)
		Me.dgcList.TabIndex = 1
		Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
		'
		'dgvList
		'
		Me.dgvList.CheckSelection = Nothing
		Me.dgvList.GridControl = Me.dgcList
		Me.dgvList.GridID = ""
		Me.dgvList.IsCopyRight = False
		Me.dgvList.IsCustomSelection = False
		Me.dgvList.IsEnterFocus = False
		Me.dgvList.IsRowHeader = True
		Me.dgvList.MenuID = ""
		Me.dgvList.MouseMoving = False
		Me.dgvList.Name = "dgvList"
		Me.dgvList.SetFocusCol = 0
		'
		'JS_DelConfirm
		'
		Me.Appearance.Options.UseFont = True
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.CancelButton = Me.btnCancel
		Me.ClientSize = New System.Drawing.Size(984, 561)
		Me.Controls.Add(Me.dgcList)
		Me.Controls.Add(Me.JS_PanelControl1)
		Me.Name = "JS_DelConfirm"
		Me.Text = "Xác nhận hành động: Xóa"
		CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.JS_PanelControl1.ResumeLayout(False)
		CType(Me.txtCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub

	Friend WithEvents JS_PanelControl1 As JS_PanelControl
	Friend WithEvents dgcList As JS_GridControl
	Friend WithEvents dgvList As JS_GridView
	Friend WithEvents lblCode As JS_Label
	Friend WithEvents txtCode As JS_TextBox
	Friend WithEvents btnCancel As JS_Button
	Friend WithEvents btnOk As JS_Button
End Class
