<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CL_frmAutoLog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CL_frmAutoLog))
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.txtEntryID = New Welvotro.Libs.JS_TextBox()
        Me.btnAuto = New Welvotro.Libs.JS_Button()
        Me.dgcDetail = New Welvotro.Libs.JS_GridControl()
        Me.dgvDetail = New Welvotro.Libs.JS_GridView()
        Me.txtMenuName = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.cmbAutoID = New Welvotro.Libs.JS_Combo()
        Me.txtAutoName = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.btnCheck = New Welvotro.Libs.JS_Button()
        Me.btnSave = New Welvotro.Libs.JS_Button()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtEntryID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMenuName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbAutoID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAutoName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.btnSave)
        Me.JS_PanelControl1.Controls.Add(Me.btnCheck)
        Me.JS_PanelControl1.Controls.Add(Me.txtEntryID)
        Me.JS_PanelControl1.Controls.Add(Me.btnAuto)
        Me.JS_PanelControl1.Controls.Add(Me.dgcDetail)
        Me.JS_PanelControl1.Controls.Add(Me.txtMenuName)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl1)
        Me.JS_PanelControl1.Controls.Add(Me.cmbAutoID)
        Me.JS_PanelControl1.Controls.Add(Me.txtAutoName)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl2)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(733, 184)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'txtEntryID
        '
        Me.txtEntryID.EditValue = ""
        Me.txtEntryID.Enabled = False
        Me.txtEntryID.EnterMoveNextControl = True
        Me.txtEntryID.IsASCII = False
        Me.txtEntryID.IsCanEdit = False
        Me.txtEntryID.Location = New System.Drawing.Point(193, 57)
        Me.txtEntryID.Name = "txtEntryID"
        Me.txtEntryID.Properties.MaxLength = 200
        Me.txtEntryID.Size = New System.Drawing.Size(150, 20)
        Me.txtEntryID.TabIndex = 17
        '
        'btnAuto
        '
        Me.btnAuto.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnAuto.IsCanEdit = False
        Me.btnAuto.Location = New System.Drawing.Point(194, 83)
        Me.btnAuto.MenuStrip = Nothing
        Me.btnAuto.Name = "btnAuto"
        Me.btnAuto.Size = New System.Drawing.Size(150, 23)
        Me.btnAuto.TabIndex = 15
        Me.btnAuto.Text = "Tạo mã"
        '
        'dgcDetail
        '
        Me.dgcDetail.Location = New System.Drawing.Point(350, 10)
        Me.dgcDetail.MainView = Me.dgvDetail
        Me.dgcDetail.Name = "dgcDetail"
        Me.dgcDetail.Size = New System.Drawing.Size(372, 161)
        Me.dgcDetail.TabIndex = 14
        Me.dgcDetail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvDetail})
        '
        'dgvDetail
        '
        Me.dgvDetail.ColumnCheck = CType(resources.GetObject("dgvDetail.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvDetail.GridControl = Me.dgcDetail
        Me.dgvDetail.GridID = Nothing
        Me.dgvDetail.Name = "dgvDetail"
        '
        'txtMenuName
        '
        Me.txtMenuName.EditValue = ""
        Me.txtMenuName.Enabled = False
        Me.txtMenuName.EnterMoveNextControl = True
        Me.txtMenuName.IsASCII = False
        Me.txtMenuName.IsCanEdit = False
        Me.txtMenuName.Location = New System.Drawing.Point(107, 33)
        Me.txtMenuName.Name = "txtMenuName"
        Me.txtMenuName.Properties.MaxLength = 200
        Me.txtMenuName.Size = New System.Drawing.Size(236, 20)
        Me.txtMenuName.TabIndex = 13
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(14, 36)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(59, 14)
        Me.LabelControl1.TabIndex = 12
        Me.LabelControl1.Text = "Danh mục:"
        '
        'cmbAutoID
        '
        Me.cmbAutoID.ComboID = ""
        Me.cmbAutoID.DataSource = Nothing
        Me.cmbAutoID.EditValue = ""
        Me.cmbAutoID.Enabled = False
        Me.cmbAutoID.EnterMoveNextControl = True
        Me.cmbAutoID.IsCanEdit = False
        Me.cmbAutoID.IsMenuHide = False
        Me.cmbAutoID.Location = New System.Drawing.Point(107, 10)
        Me.cmbAutoID.MenuID = ""
        Me.cmbAutoID.Name = "cmbAutoID"
        Me.cmbAutoID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbAutoID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbAutoID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbAutoID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbAutoID.Properties.MaxLength = 10
        Me.cmbAutoID.Properties.NullText = ""
        Me.cmbAutoID.Size = New System.Drawing.Size(80, 20)
        Me.cmbAutoID.TabIndex = 10
        '
        'txtAutoName
        '
        Me.txtAutoName.EditValue = ""
        Me.txtAutoName.Enabled = False
        Me.txtAutoName.EnterMoveNextControl = True
        Me.txtAutoName.IsASCII = False
        Me.txtAutoName.IsCanEdit = False
        Me.txtAutoName.Location = New System.Drawing.Point(193, 10)
        Me.txtAutoName.Name = "txtAutoName"
        Me.txtAutoName.Properties.MaxLength = 200
        Me.txtAutoName.Size = New System.Drawing.Size(150, 20)
        Me.txtAutoName.TabIndex = 11
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(14, 13)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(88, 14)
        Me.LabelControl2.TabIndex = 9
        Me.LabelControl2.Text = "Quy tắt tạo mã:"
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(3, 187)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(733, 241)
        Me.dgcList.TabIndex = 15
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.ColumnCheck = CType(resources.GetObject("dgvList.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.GridID = Nothing
        Me.dgvList.Name = "dgvList"
        '
        'btnCheck
        '
        Me.btnCheck.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCheck.IsCanEdit = False
        Me.btnCheck.Location = New System.Drawing.Point(194, 112)
        Me.btnCheck.MenuStrip = Nothing
        Me.btnCheck.Name = "btnCheck"
        Me.btnCheck.Size = New System.Drawing.Size(70, 23)
        Me.btnCheck.TabIndex = 18
        Me.btnCheck.Text = "Kiểm tra"
        '
        'btnSave
        '
        Me.btnSave.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnSave.IsCanEdit = False
        Me.btnSave.Location = New System.Drawing.Point(274, 112)
        Me.btnSave.MenuStrip = Nothing
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(70, 23)
        Me.btnSave.TabIndex = 19
        Me.btnSave.Text = "Lưu"
        '
        'CL_frmAutoLog
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(739, 431)
        Me.Controls.Add(Me.dgcList)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.IsShowed = False
        Me.Name = "CL_frmAutoLog"
        Me.Text = "Thuộc tính tạo mã danh mục"
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.txtEntryID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMenuName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbAutoID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAutoName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents cmbAutoID As Welvotro.Libs.JS_Combo
    Friend WithEvents txtAutoName As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl2 As Welvotro.Libs.JS_Label
    Friend WithEvents txtMenuName As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
    Friend WithEvents dgcDetail As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvDetail As Welvotro.Libs.JS_GridView
    Friend WithEvents dgcList As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvList As Welvotro.Libs.JS_GridView
    Friend WithEvents btnAuto As Welvotro.Libs.JS_Button
    Friend WithEvents txtEntryID As Welvotro.Libs.JS_TextBox
    Friend WithEvents btnSave As Welvotro.Libs.JS_Button
    Friend WithEvents btnCheck As Welvotro.Libs.JS_Button
End Class
