<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FA_frmAssetList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FA_frmAssetList))
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Me.SplitContainerControl1 = New Welvotro.Libs.JS_SplitContainerControl()
        Me.tabAsset = New DevExpress.XtraTab.XtraTabControl()
        Me.pageList = New Welvotro.Libs.JS_XtraTabPage()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.dgvDetail = New Welvotro.Libs.JS_GridView()
        Me.pageMove = New Welvotro.Libs.JS_XtraTabPage()
        Me.dgcMove = New Welvotro.Libs.JS_GridControl()
        Me.dgvMove = New Welvotro.Libs.JS_GridView()
        Me.pagePause = New Welvotro.Libs.JS_XtraTabPage()
        Me.dgcPause = New Welvotro.Libs.JS_GridControl()
        Me.dgvPause = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.cmbUMID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.btnID = New Welvotro.Libs.JS_Button()
        Me.txtAssetName2 = New Welvotro.Libs.JS_TextBox()
        Me.txtCardID = New Welvotro.Libs.JS_TextBox()
        Me.txtAssetID = New Welvotro.Libs.JS_TextBox()
        Me.nudFaMax = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl18 = New Welvotro.Libs.JS_Label()
        Me.cmbDepAcctID = New Welvotro.Libs.JS_Combo()
        Me.cldDepDate = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl14 = New Welvotro.Libs.JS_Label()
        Me.LabelControl12 = New Welvotro.Libs.JS_Label()
        Me.LabelControl11 = New Welvotro.Libs.JS_Label()
        Me.LabelControl8 = New Welvotro.Libs.JS_Label()
        Me.cmbFaAcctID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl7 = New Welvotro.Libs.JS_Label()
        Me.txtAssetName1 = New Welvotro.Libs.JS_TextBox()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.tabAsset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAsset.SuspendLayout()
        Me.pageList.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageMove.SuspendLayout()
        CType(Me.dgcMove, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvMove, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pagePause.SuspendLayout()
        CType(Me.dgcPause, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvPause, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.cmbUMID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAssetName2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCardID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAssetID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFaMax.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDepAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDepDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDepDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbFaAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAssetName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SplitContainerControl1.Appearance.Options.UseFont = True
        Me.SplitContainerControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SplitContainerControl1.AppearanceCaption.Options.UseFont = True
        Me.SplitContainerControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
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
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.tabAsset)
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
        Me.SplitContainerControl1.Text = "THÔNG TIN TÀI SẢN"
        Me.SplitContainerControl1.Text1 = Nothing
        Me.SplitContainerControl1.Text2 = Nothing
        '
        'tabAsset
        '
        Me.tabAsset.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabAsset.Appearance.Options.UseFont = True
        Me.tabAsset.AppearancePage.Header.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabAsset.AppearancePage.Header.Options.UseFont = True
        EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), System.Drawing.Image)
        EditorButtonImageOptions1.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        EditorButtonImageOptions2.Image = CType(resources.GetObject("EditorButtonImageOptions2.Image"), System.Drawing.Image)
        EditorButtonImageOptions2.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.tabAsset.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.[Default], "Bộ phận", -1, True, True, EditorButtonImageOptions1, SerializableAppearanceObject1, "", "Move", Nothing), New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.[Default], "Ngưng KH", -1, True, True, EditorButtonImageOptions2, SerializableAppearanceObject2, "", "Pause", Nothing)})
        Me.tabAsset.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabAsset.Location = New System.Drawing.Point(0, 127)
        Me.tabAsset.Name = "tabAsset"
        Me.tabAsset.SelectedTabPage = Me.pageList
        Me.tabAsset.Size = New System.Drawing.Size(804, 396)
        Me.tabAsset.TabIndex = 3
        Me.tabAsset.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageList, Me.pageMove, Me.pagePause})
        '
        'pageList
        '
        Me.pageList.Controls.Add(Me.dgcList)
        Me.pageList.Name = "pageList"
        Me.pageList.Size = New System.Drawing.Size(798, 367)
        Me.pageList.Text = "Danh sách tài sản"
        Me.pageList.Text1 = Nothing
        Me.pageList.Text2 = Nothing
        '
        'dgcList
        '
        GridLevelNode1.LevelTemplate = Me.dgvDetail
        GridLevelNode1.RelationName = "Move"
        Me.dgcList.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.dgcList.Location = New System.Drawing.Point(79, 39)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(346, 206)
        Me.dgcList.TabIndex = 2
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList, Me.dgvDetail})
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
        'pageMove
        '
        Me.pageMove.Controls.Add(Me.dgcMove)
        Me.pageMove.Name = "pageMove"
        Me.pageMove.Size = New System.Drawing.Size(798, 367)
        Me.pageMove.Text = "Bộ phận sử dụng"
        Me.pageMove.Text1 = Nothing
        Me.pageMove.Text2 = Nothing
        '
        'dgcMove
        '
        Me.dgcMove.Location = New System.Drawing.Point(152, 26)
        Me.dgcMove.MainView = Me.dgvMove
        Me.dgcMove.Name = "dgcMove"
        Me.dgcMove.Size = New System.Drawing.Size(346, 206)
        Me.dgcMove.TabIndex = 3
        Me.dgcMove.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvMove})
        '
        'dgvMove
        '
        Me.dgvMove.CheckSelection = Nothing
        Me.dgvMove.ColumnCheck = CType(resources.GetObject("dgvMove.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvMove.GridControl = Me.dgcMove
        Me.dgvMove.GridID = Nothing
        Me.dgvMove.IsCopyRight = False
        Me.dgvMove.IsCustomSelection = False
        Me.dgvMove.IsEnterFocus = False
        Me.dgvMove.IsRowHeader = True
        Me.dgvMove.MenuID = ""
        Me.dgvMove.MouseMoving = False
        Me.dgvMove.Name = "dgvMove"
        Me.dgvMove.SetFocusCol = 0
        '
        'pagePause
        '
        Me.pagePause.Controls.Add(Me.dgcPause)
        Me.pagePause.Name = "pagePause"
        Me.pagePause.Size = New System.Drawing.Size(798, 367)
        Me.pagePause.Text = "Tạm ngưng khấu hao"
        Me.pagePause.Text1 = Nothing
        Me.pagePause.Text2 = Nothing
        '
        'dgcPause
        '
        Me.dgcPause.Location = New System.Drawing.Point(226, 80)
        Me.dgcPause.MainView = Me.dgvPause
        Me.dgcPause.Name = "dgcPause"
        Me.dgcPause.Size = New System.Drawing.Size(346, 206)
        Me.dgcPause.TabIndex = 3
        Me.dgcPause.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvPause})
        '
        'dgvPause
        '
        Me.dgvPause.CheckSelection = Nothing
        Me.dgvPause.ColumnCheck = CType(resources.GetObject("dgvPause.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvPause.GridControl = Me.dgcPause
        Me.dgvPause.GridID = Nothing
        Me.dgvPause.IsCopyRight = False
        Me.dgvPause.IsCustomSelection = False
        Me.dgvPause.IsEnterFocus = False
        Me.dgvPause.IsRowHeader = True
        Me.dgvPause.MenuID = ""
        Me.dgvPause.MouseMoving = False
        Me.dgvPause.Name = "dgvPause"
        Me.dgvPause.SetFocusCol = 0
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText1 = "Thêm"
        Me.JS_ActionBar1.AddText2 = "Add"
        Me.JS_ActionBar1.AddVisible = True
        Me.JS_ActionBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_ActionBar1.Appearance.Options.UseFont = True
        Me.JS_ActionBar1.CloseEnable = True
        Me.JS_ActionBar1.CloseImage = CType(resources.GetObject("JS_ActionBar1.CloseImage"), System.Drawing.Image)
        Me.JS_ActionBar1.CloseText1 = "Đóng"
        Me.JS_ActionBar1.CloseText2 = "Close"
        Me.JS_ActionBar1.CloseVisible = True
        Me.JS_ActionBar1.DelEnable = True
        Me.JS_ActionBar1.DelImage = CType(resources.GetObject("JS_ActionBar1.DelImage"), System.Drawing.Image)
        Me.JS_ActionBar1.DelText1 = "Xóa"
        Me.JS_ActionBar1.DelText2 = "Del"
        Me.JS_ActionBar1.DelVisible = True
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText1 = "Sửa"
        Me.JS_ActionBar1.EditText2 = "Edit"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsAllow = False
        Me.JS_ActionBar1.IsLockControl = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(0, 89)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText1 = "Xem/In"
        Me.JS_ActionBar1.PrintText2 = "Print"
        Me.JS_ActionBar1.PrintVisible = True
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText1 = "Lưu"
        Me.JS_ActionBar1.SaveText2 = "Save"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(804, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText1 = "Khôi phục"
        Me.JS_ActionBar1.UndoText2 = "UnSave"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.cmbUMID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.btnID)
        Me.JS_PanelControl1.Controls.Add(Me.txtAssetName2)
        Me.JS_PanelControl1.Controls.Add(Me.txtCardID)
        Me.JS_PanelControl1.Controls.Add(Me.txtAssetID)
        Me.JS_PanelControl1.Controls.Add(Me.nudFaMax)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl18)
        Me.JS_PanelControl1.Controls.Add(Me.cmbDepAcctID)
        Me.JS_PanelControl1.Controls.Add(Me.cldDepDate)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl14)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl12)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl11)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl8)
        Me.JS_PanelControl1.Controls.Add(Me.cmbFaAcctID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl7)
        Me.JS_PanelControl1.Controls.Add(Me.txtAssetName1)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 11)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(804, 89)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'cmbUMID
        '
        Me.cmbUMID.ComboID = Nothing
        Me.cmbUMID.DataSource = Nothing
        Me.cmbUMID.EditValue = ""
        Me.cmbUMID.EnterMoveNextControl = True
        Me.cmbUMID.IsCanEdit = True
        Me.cmbUMID.IsMenuHide = False
        Me.cmbUMID.Location = New System.Drawing.Point(266, 12)
        Me.cmbUMID.MenuID = ""
        Me.cmbUMID.Name = "cmbUMID"
        Me.cmbUMID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbUMID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbUMID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbUMID.Properties.Appearance.Options.UseFont = True
        Me.cmbUMID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbUMID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbUMID.Properties.MaxLength = 20
        Me.cmbUMID.Properties.NullText = ""
        Me.cmbUMID.Size = New System.Drawing.Size(87, 20)
        Me.cmbUMID.TabIndex = 4
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(237, 15)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(23, 14)
        Me.JS_Label1.TabIndex = 3
        Me.JS_Label1.Text = "Đvt:"
        Me.JS_Label1.Text1 = Nothing
        Me.JS_Label1.Text2 = Nothing
        '
        'btnID
        '
        Me.btnID.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnID.Appearance.Options.UseFont = True
        Me.btnID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnID.ImageOptions.Image = CType(resources.GetObject("btnID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopLeft
        Me.btnID.IsCanEdit = False
        Me.btnID.Location = New System.Drawing.Point(214, 12)
        Me.btnID.Margin = New System.Windows.Forms.Padding(0)
        Me.btnID.MenuStrip = Nothing
        Me.btnID.Name = "btnID"
        Me.btnID.Size = New System.Drawing.Size(20, 20)
        Me.btnID.TabIndex = 2
        Me.btnID.Text1 = Nothing
        Me.btnID.Text2 = Nothing
        '
        'txtAssetName2
        '
        Me.txtAssetName2.EditValue = ""
        Me.txtAssetName2.EnterMoveNextControl = True
        Me.txtAssetName2.IsASCII = False
        Me.txtAssetName2.IsCanEdit = True
        Me.txtAssetName2.Location = New System.Drawing.Point(111, 58)
        Me.txtAssetName2.Name = "txtAssetName2"
        Me.txtAssetName2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAssetName2.Properties.Appearance.Options.UseFont = True
        Me.txtAssetName2.Properties.MaxLength = 250
        Me.txtAssetName2.Size = New System.Drawing.Size(464, 20)
        Me.txtAssetName2.TabIndex = 9
        '
        'txtCardID
        '
        Me.txtCardID.EditValue = ""
        Me.txtCardID.Enabled = False
        Me.txtCardID.EnterMoveNextControl = True
        Me.txtCardID.IsASCII = False
        Me.txtCardID.IsCanEdit = False
        Me.txtCardID.Location = New System.Drawing.Point(66, 58)
        Me.txtCardID.Name = "txtCardID"
        Me.txtCardID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCardID.Properties.Appearance.Options.UseFont = True
        Me.txtCardID.Properties.MaxLength = 20
        Me.txtCardID.Properties.ReadOnly = True
        Me.txtCardID.Size = New System.Drawing.Size(39, 20)
        Me.txtCardID.TabIndex = 16
        Me.txtCardID.TabStop = False
        '
        'txtAssetID
        '
        Me.txtAssetID.EditValue = ""
        Me.txtAssetID.EnterMoveNextControl = True
        Me.txtAssetID.IsASCII = True
        Me.txtAssetID.IsCanEdit = True
        Me.txtAssetID.Location = New System.Drawing.Point(111, 12)
        Me.txtAssetID.Name = "txtAssetID"
        Me.txtAssetID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAssetID.Properties.Appearance.Options.UseFont = True
        Me.txtAssetID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAssetID.Properties.MaxLength = 20
        Me.txtAssetID.Size = New System.Drawing.Size(100, 20)
        Me.txtAssetID.TabIndex = 1
        '
        'nudFaMax
        '
        Me.nudFaMax.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFaMax.EnterMoveNextControl = True
        Me.nudFaMax.FormatString = "N0"
        Me.nudFaMax.IsCanEdit = True
        Me.nudFaMax.Location = New System.Drawing.Point(455, 12)
        Me.nudFaMax.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFaMax.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFaMax.Name = "nudFaMax"
        Me.nudFaMax.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudFaMax.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudFaMax.Properties.Appearance.Options.UseFont = True
        Me.nudFaMax.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudFaMax.Properties.DisplayFormat.FormatString = "N0"
        Me.nudFaMax.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFaMax.Properties.EditFormat.FormatString = "N0"
        Me.nudFaMax.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFaMax.Properties.ShowCloseButton = True
        Me.nudFaMax.Size = New System.Drawing.Size(120, 20)
        Me.nudFaMax.TabIndex = 6
        Me.nudFaMax.ToolTip = "=0: Không hạn chế giá trị khấu hao" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "=1: Không trích khấu hao" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ">1: Giá trị tài sản được tính khấu hao."
        '
        'LabelControl18
        '
        Me.LabelControl18.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl18.Appearance.Options.UseFont = True
        Me.LabelControl18.Location = New System.Drawing.Point(359, 15)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(90, 14)
        Me.LabelControl18.TabIndex = 5
        Me.LabelControl18.Text = "Khấu hao tối đa:"
        Me.LabelControl18.Text1 = Nothing
        Me.LabelControl18.Text2 = Nothing
        '
        'cmbDepAcctID
        '
        Me.cmbDepAcctID.ComboID = Nothing
        Me.cmbDepAcctID.DataSource = Nothing
        Me.cmbDepAcctID.EditValue = ""
        Me.cmbDepAcctID.EnterMoveNextControl = True
        Me.cmbDepAcctID.IsCanEdit = True
        Me.cmbDepAcctID.IsMenuHide = False
        Me.cmbDepAcctID.Location = New System.Drawing.Point(700, 58)
        Me.cmbDepAcctID.MenuID = ""
        Me.cmbDepAcctID.Name = "cmbDepAcctID"
        Me.cmbDepAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbDepAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbDepAcctID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDepAcctID.Properties.Appearance.Options.UseFont = True
        Me.cmbDepAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbDepAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbDepAcctID.Properties.MaxLength = 20
        Me.cmbDepAcctID.Properties.NullText = ""
        Me.cmbDepAcctID.Size = New System.Drawing.Size(90, 20)
        Me.cmbDepAcctID.TabIndex = 15
        '
        'cldDepDate
        '
        Me.cldDepDate.EditValue = Nothing
        Me.cldDepDate.EnterMoveNextControl = True
        Me.cldDepDate.IsCanEdit = True
        Me.cldDepDate.Location = New System.Drawing.Point(700, 12)
        Me.cldDepDate.Name = "cldDepDate"
        Me.cldDepDate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldDepDate.Properties.Appearance.Options.UseFont = True
        Me.cldDepDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDepDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDepDate.Size = New System.Drawing.Size(90, 20)
        Me.cldDepDate.TabIndex = 11
        Me.cldDepDate.ToolTip = "Ngày đầu tiên đưa TS vào sử dụng và tính trích khấu hao"
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl14.Appearance.Options.UseFont = True
        Me.LabelControl14.Location = New System.Drawing.Point(581, 15)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(113, 14)
        Me.LabelControl14.TabIndex = 10
        Me.LabelControl14.Text = "Ngày trích khấu hao:"
        Me.LabelControl14.Text1 = Nothing
        Me.LabelControl14.Text2 = Nothing
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Appearance.Options.UseFont = True
        Me.LabelControl12.Location = New System.Drawing.Point(16, 15)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(91, 14)
        Me.LabelControl12.TabIndex = 0
        Me.LabelControl12.Text = "Mã (thẻ )tài sản:"
        Me.LabelControl12.Text1 = Nothing
        Me.LabelControl12.Text2 = Nothing
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Appearance.Options.UseFont = True
        Me.LabelControl11.Location = New System.Drawing.Point(581, 61)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(111, 14)
        Me.LabelControl11.TabIndex = 14
        Me.LabelControl11.Text = "Tài khoản khấu hao:"
        Me.LabelControl11.Text1 = Nothing
        Me.LabelControl11.Text2 = Nothing
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Location = New System.Drawing.Point(16, 38)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(65, 14)
        Me.LabelControl8.TabIndex = 7
        Me.LabelControl8.Text = "Tên tài sản:"
        Me.LabelControl8.Text1 = Nothing
        Me.LabelControl8.Text2 = Nothing
        '
        'cmbFaAcctID
        '
        Me.cmbFaAcctID.ComboID = Nothing
        Me.cmbFaAcctID.DataSource = Nothing
        Me.cmbFaAcctID.EditValue = ""
        Me.cmbFaAcctID.EnterMoveNextControl = True
        Me.cmbFaAcctID.IsCanEdit = True
        Me.cmbFaAcctID.IsMenuHide = False
        Me.cmbFaAcctID.Location = New System.Drawing.Point(700, 35)
        Me.cmbFaAcctID.MenuID = ""
        Me.cmbFaAcctID.Name = "cmbFaAcctID"
        Me.cmbFaAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbFaAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbFaAcctID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFaAcctID.Properties.Appearance.Options.UseFont = True
        Me.cmbFaAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbFaAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbFaAcctID.Properties.MaxLength = 20
        Me.cmbFaAcctID.Properties.NullText = ""
        Me.cmbFaAcctID.Size = New System.Drawing.Size(90, 20)
        Me.cmbFaAcctID.TabIndex = 13
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Location = New System.Drawing.Point(581, 38)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(96, 14)
        Me.LabelControl7.TabIndex = 12
        Me.LabelControl7.Text = "Tài khoản tài sản:"
        Me.LabelControl7.Text1 = Nothing
        Me.LabelControl7.Text2 = Nothing
        '
        'txtAssetName1
        '
        Me.txtAssetName1.EditValue = ""
        Me.txtAssetName1.EnterMoveNextControl = True
        Me.txtAssetName1.IsASCII = False
        Me.txtAssetName1.IsCanEdit = True
        Me.txtAssetName1.Location = New System.Drawing.Point(111, 35)
        Me.txtAssetName1.Name = "txtAssetName1"
        Me.txtAssetName1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAssetName1.Properties.Appearance.Options.UseFont = True
        Me.txtAssetName1.Properties.MaxLength = 250
        Me.txtAssetName1.Size = New System.Drawing.Size(464, 20)
        Me.txtAssetName1.TabIndex = 8
        '
        'JS_FindBar1
        '
        Me.JS_FindBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_FindBar1.IsCustomImp = False
        Me.JS_FindBar1.Location = New System.Drawing.Point(0, 0)
        Me.JS_FindBar1.Name = "JS_FindBar1"
        Me.JS_FindBar1.SelectedVisible = False
        Me.JS_FindBar1.Size = New System.Drawing.Size(265, 523)
        Me.JS_FindBar1.TabIndex = 0
        '
        'dgvDetail
        '
        Me.dgvDetail.GridControl = Me.dgcList
        Me.dgvDetail.Name = "dgvDetail"
        '
        'FA_frmAssetList
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 561)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Name = "FA_frmAssetList"
        Me.Text = "Thông tin TSCĐ"
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.tabAsset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAsset.ResumeLayout(False)
        Me.pageList.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageMove.ResumeLayout(False)
        CType(Me.dgcMove, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvMove, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pagePause.ResumeLayout(False)
        CType(Me.dgcPause, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvPause, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.cmbUMID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAssetName2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCardID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAssetID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFaMax.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDepAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDepDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDepDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbFaAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAssetName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SplitContainerControl1 As Welvotro.Libs.JS_SplitContainerControl
    Friend WithEvents dgcList As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvList As Welvotro.Libs.JS_GridView
    Friend WithEvents dgvDetail As Welvotro.Libs.JS_GridView
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents txtAssetName1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl18 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbDepAcctID As Welvotro.Libs.JS_Combo
    Friend WithEvents cldDepDate As Welvotro.Libs.JS_DateEdit
    Friend WithEvents LabelControl14 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl12 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl11 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl8 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbFaAcctID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl7 As Welvotro.Libs.JS_Label
    Friend WithEvents nudFaMax As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents txtAssetID As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtCardID As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_FindBar1 As Welvotro.Libs.JS_FindBar
    Friend WithEvents txtAssetName2 As Welvotro.Libs.JS_TextBox
    Friend WithEvents tabAsset As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageList As Welvotro.Libs.JS_XtraTabPage
    Friend WithEvents pageMove As Welvotro.Libs.JS_XtraTabPage
    Friend WithEvents pagePause As Welvotro.Libs.JS_XtraTabPage
    Friend WithEvents dgcMove As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvMove As Welvotro.Libs.JS_GridView
    Friend WithEvents dgcPause As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvPause As Welvotro.Libs.JS_GridView
    Friend WithEvents btnID As Welvotro.Libs.JS_Button
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbUMID As Welvotro.Libs.JS_Combo
End Class
