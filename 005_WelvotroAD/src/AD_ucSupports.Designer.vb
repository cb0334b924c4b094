<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AD_ucSupports
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl1 overrides dispose to clean up the component list.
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
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AD_ucSupports))
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.pageList = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.pageDetail = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcDetail = New DevExpress.XtraGrid.GridControl()
        Me.dgvDetail = New DevExpress.XtraGrid.Views.Card.CardView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.JS_PanelControl2 = New Welvotro.Libs.JS_PanelControl()
        Me.btnFile = New Welvotro.Libs.JS_Button()
        Me.btnReply = New Welvotro.Libs.JS_Button()
        Me.txtMRowID = New Welvotro.Libs.JS_TextBox()
        Me.txtSubjects = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.pageList.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDetail.SuspendLayout()
        CType(Me.dgcDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl2.SuspendLayout()
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSubjects.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.XtraTabControl1)
        Me.JS_PanelControl1.Controls.Add(Me.JS_ActionBar1)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(1100, 650)
        Me.JS_PanelControl1.TabIndex = 1
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'XtraTabControl1
        '
        EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), System.Drawing.Image)
        EditorButtonImageOptions1.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        EditorButtonImageOptions2.Image = My.Resources.Resources.editrangepermission_16x16
        Me.XtraTabControl1.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Cập nhật dữ liệu", -1, True, True, EditorButtonImageOptions1, SerializableAppearanceObject1, "Cập nhật dữ liệu", Nothing, Nothing), New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, EditorButtonImageOptions2, SerializableAppearanceObject2, "Đóng", "CL", Nothing)})
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(2, 2)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.pageList
        Me.XtraTabControl1.Size = New System.Drawing.Size(1096, 606)
        Me.XtraTabControl1.TabIndex = 3
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageList, Me.pageDetail})
        '
        'pageList
        '
        Me.pageList.Controls.Add(Me.dgcList)
        Me.pageList.Name = "pageList"
        Me.pageList.Size = New System.Drawing.Size(1094, 580)
        Me.pageList.Text = "Danh sách"
        '
        'dgcList
        '
        Me.dgcList.Location = New System.Drawing.Point(165, 92)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(337, 267)
        Me.dgcList.TabIndex = 0
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.DetailHeight = 325
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.Name = "dgvList"
        '
        'pageDetail
        '
        Me.pageDetail.AutoScroll = True
        Me.pageDetail.Controls.Add(Me.dgcDetail)
        Me.pageDetail.Controls.Add(Me.JS_PanelControl2)
        Me.pageDetail.Name = "pageDetail"
        Me.pageDetail.Size = New System.Drawing.Size(1094, 585)
        Me.pageDetail.Text = "Nội dung"
        '
        'dgcDetail
        '
        Me.dgcDetail.Location = New System.Drawing.Point(203, 127)
        Me.dgcDetail.MainView = Me.dgvDetail
        Me.dgcDetail.Name = "dgcDetail"
        Me.dgcDetail.Size = New System.Drawing.Size(345, 219)
        Me.dgcDetail.TabIndex = 0
        Me.dgcDetail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvDetail})
        '
        'dgvDetail
        '
        Me.dgvDetail.Appearance.Card.Options.UseImage = True
        Me.dgvDetail.Appearance.Card.Options.UseTextOptions = True
        Me.dgvDetail.Appearance.Card.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.dgvDetail.Appearance.CardCaption.Options.UseTextOptions = True
        Me.dgvDetail.Appearance.CardCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.dgvDetail.Appearance.FocusedCardCaption.Options.UseImage = True
        Me.dgvDetail.Appearance.FocusedCardCaption.Options.UseTextOptions = True
        Me.dgvDetail.Appearance.FocusedCardCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.dgvDetail.CardWidth = 343
        Me.dgvDetail.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3})
        Me.dgvDetail.DetailHeight = 464
        Me.dgvDetail.GridControl = Me.dgcDetail
        Me.dgvDetail.Name = "dgvDetail"
        Me.dgvDetail.OptionsBehavior.AutoHorzWidth = True
        Me.dgvDetail.OptionsBehavior.AutoPopulateColumns = False
        Me.dgvDetail.OptionsBehavior.Editable = False
        Me.dgvDetail.OptionsBehavior.FieldAutoHeight = True
        Me.dgvDetail.OptionsBehavior.ReadOnly = True
        Me.dgvDetail.OptionsView.ShowQuickCustomizeButton = False
        Me.dgvDetail.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn2, DevExpress.Data.ColumnSortOrder.Ascending)})
        Me.dgvDetail.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Người nhập"
        Me.GridColumn1.FieldName = "CreatorID"
        Me.GridColumn1.ImageOptions.Image = CType(resources.GetObject("GridColumn1.ImageOptions.Image"), System.Drawing.Image)
        Me.GridColumn1.MinWidth = 17
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        Me.GridColumn1.ShowUnboundExpressionMenu = True
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 64
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Ngày nhập"
        Me.GridColumn2.DisplayFormat.FormatString = "dd/MM/yyyy HH:mm tt"
        Me.GridColumn2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn2.FieldName = "CreatedDate"
        Me.GridColumn2.MinWidth = 17
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 64
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Nội dung"
        Me.GridColumn3.FieldName = "Remark"
        Me.GridColumn3.MinWidth = 17
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        Me.GridColumn3.Width = 64
        '
        'JS_PanelControl2
        '
        Me.JS_PanelControl2.Controls.Add(Me.btnFile)
        Me.JS_PanelControl2.Controls.Add(Me.btnReply)
        Me.JS_PanelControl2.Controls.Add(Me.txtMRowID)
        Me.JS_PanelControl2.Controls.Add(Me.txtSubjects)
        Me.JS_PanelControl2.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl2.IsCanEdit = False
        Me.JS_PanelControl2.Location = New System.Drawing.Point(0, 0)
        Me.JS_PanelControl2.Name = "JS_PanelControl2"
        Me.JS_PanelControl2.Size = New System.Drawing.Size(1094, 37)
        Me.JS_PanelControl2.TabIndex = 1
        Me.JS_PanelControl2.Value = CType(0, Byte)
        '
        'btnFile
        '
        Me.btnFile.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFile.Appearance.Options.UseFont = True
        Me.btnFile.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnFile.ImageOptions.Image = My.Resources.Resources.attachment_16x16
        Me.btnFile.IsCanEdit = False
        Me.btnFile.Location = New System.Drawing.Point(554, 8)
        Me.btnFile.MenuStrip = Nothing
        Me.btnFile.Name = "btnFile"
        Me.btnFile.Size = New System.Drawing.Size(105, 21)
        Me.btnFile.TabIndex = 4
        Me.btnFile.Text = "File đính kèm"
        '
        'btnReply
        '
        Me.btnReply.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReply.Appearance.Options.UseFont = True
        Me.btnReply.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnReply.ImageOptions.Image = My.Resources.Resources.undo_16x16
        Me.btnReply.IsCanEdit = False
        Me.btnReply.Location = New System.Drawing.Point(469, 8)
        Me.btnReply.MenuStrip = Nothing
        Me.btnReply.Name = "btnReply"
        Me.btnReply.Size = New System.Drawing.Size(79, 21)
        Me.btnReply.TabIndex = 3
        Me.btnReply.Text = "Phản hồi"
        '
        'txtMRowID
        '
        Me.txtMRowID.EditValue = ""
        Me.txtMRowID.Enabled = False
        Me.txtMRowID.EnterMoveNextControl = True
        Me.txtMRowID.IsASCII = False
        Me.txtMRowID.IsCanEdit = False
        Me.txtMRowID.Location = New System.Drawing.Point(1015, 9)
        Me.txtMRowID.Name = "txtMRowID"
        Me.txtMRowID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMRowID.Properties.Appearance.Options.UseFont = True
        Me.txtMRowID.Size = New System.Drawing.Size(60, 20)
        Me.txtMRowID.TabIndex = 2
        '
        'txtSubjects
        '
        Me.txtSubjects.EditValue = ""
        Me.txtSubjects.Enabled = False
        Me.txtSubjects.EnterMoveNextControl = True
        Me.txtSubjects.IsASCII = False
        Me.txtSubjects.IsCanEdit = False
        Me.txtSubjects.Location = New System.Drawing.Point(63, 9)
        Me.txtSubjects.Name = "txtSubjects"
        Me.txtSubjects.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubjects.Properties.Appearance.Options.UseFont = True
        Me.txtSubjects.Size = New System.Drawing.Size(400, 20)
        Me.txtSubjects.TabIndex = 1
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(13, 12)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(46, 14)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text = "Tiêu đề:"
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
        Me.JS_ActionBar1.CloseVisible = False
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
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 608)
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
        Me.JS_ActionBar1.SaveVisible = False
        Me.JS_ActionBar1.Size = New System.Drawing.Size(1096, 40)
        Me.JS_ActionBar1.TabIndex = 2
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = False
        '
        'AD_ucSupports
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Name = "AD_ucSupports"
        Me.Size = New System.Drawing.Size(1100, 650)
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.pageList.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDetail.ResumeLayout(False)
        CType(Me.dgcDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl2.ResumeLayout(False)
        Me.JS_PanelControl2.PerformLayout()
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSubjects.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageList As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents pageDetail As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcList As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvList As Welvotro.Libs.JS_GridView
    Friend WithEvents dgcDetail As DevExpress.XtraGrid.GridControl
    Friend WithEvents dgvDetail As DevExpress.XtraGrid.Views.Card.CardView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents JS_PanelControl2 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents txtSubjects As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtMRowID As Welvotro.Libs.JS_TextBox
    Friend WithEvents btnReply As Welvotro.Libs.JS_Button
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents btnFile As Welvotro.Libs.JS_Button
End Class
