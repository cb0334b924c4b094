<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CL_frmItemPack
    Inherits Libs.JS_Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CL_frmItemPack))
        Me.SplitContainerControl1 = New Welvotro.Libs.JS_SplitContainerControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.JS_GroupControl3 = New Welvotro.Libs.JS_GroupControl()
        Me.nudPack1V = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.nudPack1H = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.nudPack1W = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl14 = New Welvotro.Libs.JS_Label()
        Me.nudPack1L = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl15 = New Welvotro.Libs.JS_Label()
        Me.LabelControl16 = New Welvotro.Libs.JS_Label()
        Me.txtPack1Text = New Welvotro.Libs.JS_TextBox()
        Me.JS_GroupControl2 = New Welvotro.Libs.JS_GroupControl()
        Me.nudPack3V = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl9 = New Welvotro.Libs.JS_Label()
        Me.nudPack3H = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl10 = New Welvotro.Libs.JS_Label()
        Me.nudPack3W = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl11 = New Welvotro.Libs.JS_Label()
        Me.nudPack3L = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl12 = New Welvotro.Libs.JS_Label()
        Me.LabelControl13 = New Welvotro.Libs.JS_Label()
        Me.txtPack3Text = New Welvotro.Libs.JS_TextBox()
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.nudPack2V = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl7 = New Welvotro.Libs.JS_Label()
        Me.nudPack2H = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl8 = New Welvotro.Libs.JS_Label()
        Me.nudPack2W = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.nudPack2L = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl5 = New Welvotro.Libs.JS_Label()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.txtPack2Text = New Welvotro.Libs.JS_TextBox()
        Me.nudiPack = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.chkIsLocked = New Welvotro.Libs.JS_CheckBox()
        Me.txtPackName2 = New Welvotro.Libs.JS_TextBox()
        Me.txtPackName1 = New Welvotro.Libs.JS_TextBox()
        Me.lbBankName = New Welvotro.Libs.JS_Label()
        Me.txtPackID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label66 = New Welvotro.Libs.JS_Label()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.JS_GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl3.SuspendLayout()
        CType(Me.nudPack1V.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPack1H.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPack1W.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPack1L.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPack1Text.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl2.SuspendLayout()
        CType(Me.nudPack3V.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPack3H.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPack3W.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPack3L.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPack3Text.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.nudPack2V.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPack2H.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPack2W.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPack2L.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPack2Text.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiPack.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPackName2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPackName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPackID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SplitContainerControl1.Appearance.Options.UseFont = True
        Me.SplitContainerControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SplitContainerControl1.AppearanceCaption.Options.UseFont = True
        Me.SplitContainerControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.SplitContainerControl1.CaptionImage = CType(resources.GetObject("SplitContainerControl1.CaptionImage"), System.Drawing.Image)
        Me.SplitContainerControl1.CaptionImageLocation = DevExpress.Utils.GroupElementLocation.BeforeText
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
        Me.SplitContainerControl1.Text = "QUY CÁCH ĐÓNG GÓI"
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(0, 266)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgvControl"
        Me.dgcList.Size = New System.Drawing.Size(804, 257)
        Me.dgcList.TabIndex = 2
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.GridID = Nothing
        Me.dgvList.Name = "dgvView"
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText1 = "Thêm"
        Me.JS_ActionBar1.AddVisible = True
        Me.JS_ActionBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_ActionBar1.Appearance.Options.UseFont = True
        Me.JS_ActionBar1.CloseEnable = True
        Me.JS_ActionBar1.CloseImage = CType(resources.GetObject("JS_ActionBar1.CloseImage"), System.Drawing.Image)
        Me.JS_ActionBar1.CloseText1 = "Đóng"
        Me.JS_ActionBar1.CloseVisible = True
        Me.JS_ActionBar1.DataSource = Nothing
        Me.JS_ActionBar1.DelEnable = True
        Me.JS_ActionBar1.DelImage = CType(resources.GetObject("JS_ActionBar1.DelImage"), System.Drawing.Image)
        Me.JS_ActionBar1.DelText1 = "Xóa"
        Me.JS_ActionBar1.DelVisible = True
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText1 = "Sửa"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsAllow = False
        Me.JS_ActionBar1.IsLockControl = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(0, 228)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
        Me.JS_ActionBar1.Position = -1
        Me.JS_ActionBar1.PositionOld = 0
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText1 = "Xem/In"
        Me.JS_ActionBar1.PrintVisible = True
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText1 = "Lưu"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(804, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText1 = "Khôi phục"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.JS_GroupControl3)
        Me.JS_PanelControl1.Controls.Add(Me.JS_GroupControl2)
        Me.JS_PanelControl1.Controls.Add(Me.JS_GroupControl1)
        Me.JS_PanelControl1.Controls.Add(Me.nudiPack)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl1)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsLocked)
        Me.JS_PanelControl1.Controls.Add(Me.txtPackName2)
        Me.JS_PanelControl1.Controls.Add(Me.txtPackName1)
        Me.JS_PanelControl1.Controls.Add(Me.lbBankName)
        Me.JS_PanelControl1.Controls.Add(Me.txtPackID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label66)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 10)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(804, 228)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'JS_GroupControl3
        '
        Me.JS_GroupControl3.Controls.Add(Me.nudPack1V)
        Me.JS_GroupControl3.Controls.Add(Me.LabelControl3)
        Me.JS_GroupControl3.Controls.Add(Me.nudPack1H)
        Me.JS_GroupControl3.Controls.Add(Me.LabelControl4)
        Me.JS_GroupControl3.Controls.Add(Me.nudPack1W)
        Me.JS_GroupControl3.Controls.Add(Me.LabelControl14)
        Me.JS_GroupControl3.Controls.Add(Me.nudPack1L)
        Me.JS_GroupControl3.Controls.Add(Me.LabelControl15)
        Me.JS_GroupControl3.Controls.Add(Me.LabelControl16)
        Me.JS_GroupControl3.Controls.Add(Me.txtPack1Text)
        Me.JS_GroupControl3.IsCanEdit = False
        Me.JS_GroupControl3.Location = New System.Drawing.Point(366, 10)
        Me.JS_GroupControl3.Name = "JS_GroupControl3"
        Me.JS_GroupControl3.Size = New System.Drawing.Size(340, 102)
        Me.JS_GroupControl3.TabIndex = 8
        Me.JS_GroupControl3.Text = "Lớp đóng gói 1"
        Me.JS_GroupControl3.Value = CType(0, Byte)
        '
        'nudPack1V
        '
        Me.nudPack1V.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPack1V.EnterMoveNextControl = True
        Me.nudPack1V.FormatString = "N4"
        Me.nudPack1V.IsCanEdit = True
        Me.nudPack1V.Location = New System.Drawing.Point(243, 71)
        Me.nudPack1V.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudPack1V.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPack1V.Name = "nudPack1V"
        Me.nudPack1V.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudPack1V.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.nudPack1V.Properties.DisplayFormat.FormatString = "N4"
        Me.nudPack1V.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPack1V.Properties.EditFormat.FormatString = "N4"
        Me.nudPack1V.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPack1V.Properties.ShowCloseButton = True
        Me.nudPack1V.Size = New System.Drawing.Size(84, 20)
        Me.nudPack1V.TabIndex = 9
        Me.nudPack1V.ToolTip = "Số lớp đóng gói hàng hóa" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Giá trị: 0, 1, 2, 3 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tương ứng với số lớp đóng góp"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(170, 74)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(70, 14)
        Me.LabelControl3.TabIndex = 8
        Me.LabelControl3.Text = "T.Tích (m3):"
        '
        'nudPack1H
        '
        Me.nudPack1H.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPack1H.EnterMoveNextControl = True
        Me.nudPack1H.FormatString = "N2"
        Me.nudPack1H.IsCanEdit = True
        Me.nudPack1H.Location = New System.Drawing.Point(243, 48)
        Me.nudPack1H.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudPack1H.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPack1H.Name = "nudPack1H"
        Me.nudPack1H.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudPack1H.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.nudPack1H.Properties.DisplayFormat.FormatString = "N2"
        Me.nudPack1H.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPack1H.Properties.EditFormat.FormatString = "N2"
        Me.nudPack1H.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPack1H.Properties.ShowCloseButton = True
        Me.nudPack1H.Size = New System.Drawing.Size(84, 20)
        Me.nudPack1H.TabIndex = 7
        Me.nudPack1H.ToolTip = "Số lớp đóng gói hàng hóa" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Giá trị: 0, 1, 2, 3 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tương ứng với số lớp đóng góp"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(170, 51)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(54, 14)
        Me.LabelControl4.TabIndex = 6
        Me.LabelControl4.Text = "Cao (cm):"
        '
        'nudPack1W
        '
        Me.nudPack1W.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPack1W.EnterMoveNextControl = True
        Me.nudPack1W.FormatString = "N2"
        Me.nudPack1W.IsCanEdit = True
        Me.nudPack1W.Location = New System.Drawing.Point(80, 71)
        Me.nudPack1W.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudPack1W.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPack1W.Name = "nudPack1W"
        Me.nudPack1W.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudPack1W.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.nudPack1W.Properties.DisplayFormat.FormatString = "N2"
        Me.nudPack1W.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPack1W.Properties.EditFormat.FormatString = "N2"
        Me.nudPack1W.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPack1W.Properties.ShowCloseButton = True
        Me.nudPack1W.Size = New System.Drawing.Size(84, 20)
        Me.nudPack1W.TabIndex = 5
        Me.nudPack1W.ToolTip = "Số lớp đóng gói hàng hóa" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Giá trị: 0, 1, 2, 3 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tương ứng với số lớp đóng góp"
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(12, 74)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(62, 14)
        Me.LabelControl14.TabIndex = 4
        Me.LabelControl14.Text = "Rộng (cm):"
        '
        'nudPack1L
        '
        Me.nudPack1L.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPack1L.EnterMoveNextControl = True
        Me.nudPack1L.FormatString = "N2"
        Me.nudPack1L.IsCanEdit = True
        Me.nudPack1L.Location = New System.Drawing.Point(80, 48)
        Me.nudPack1L.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudPack1L.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPack1L.Name = "nudPack1L"
        Me.nudPack1L.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudPack1L.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.nudPack1L.Properties.DisplayFormat.FormatString = "N2"
        Me.nudPack1L.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPack1L.Properties.EditFormat.FormatString = "N2"
        Me.nudPack1L.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPack1L.Properties.ShowCloseButton = True
        Me.nudPack1L.Size = New System.Drawing.Size(84, 20)
        Me.nudPack1L.TabIndex = 3
        Me.nudPack1L.ToolTip = "Số lớp đóng gói hàng hóa" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Giá trị: 0, 1, 2, 3 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tương ứng với số lớp đóng góp"
        '
        'LabelControl15
        '
        Me.LabelControl15.Location = New System.Drawing.Point(12, 48)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(50, 14)
        Me.LabelControl15.TabIndex = 2
        Me.LabelControl15.Text = "Dài (cm):"
        '
        'LabelControl16
        '
        Me.LabelControl16.Location = New System.Drawing.Point(12, 28)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(63, 14)
        Me.LabelControl16.TabIndex = 0
        Me.LabelControl16.Text = "Tên bao bì:"
        '
        'txtPack1Text
        '
        Me.txtPack1Text.EditValue = ""
        Me.txtPack1Text.EnterMoveNextControl = True
        Me.txtPack1Text.IsASCII = False
        Me.txtPack1Text.IsCanEdit = True
        Me.txtPack1Text.Location = New System.Drawing.Point(80, 25)
        Me.txtPack1Text.Name = "txtPack1Text"
        Me.txtPack1Text.Properties.MaxLength = 50
        Me.txtPack1Text.Size = New System.Drawing.Size(247, 20)
        Me.txtPack1Text.TabIndex = 1
        '
        'JS_GroupControl2
        '
        Me.JS_GroupControl2.Controls.Add(Me.nudPack3V)
        Me.JS_GroupControl2.Controls.Add(Me.LabelControl9)
        Me.JS_GroupControl2.Controls.Add(Me.nudPack3H)
        Me.JS_GroupControl2.Controls.Add(Me.LabelControl10)
        Me.JS_GroupControl2.Controls.Add(Me.nudPack3W)
        Me.JS_GroupControl2.Controls.Add(Me.LabelControl11)
        Me.JS_GroupControl2.Controls.Add(Me.nudPack3L)
        Me.JS_GroupControl2.Controls.Add(Me.LabelControl12)
        Me.JS_GroupControl2.Controls.Add(Me.LabelControl13)
        Me.JS_GroupControl2.Controls.Add(Me.txtPack3Text)
        Me.JS_GroupControl2.IsCanEdit = False
        Me.JS_GroupControl2.Location = New System.Drawing.Point(366, 117)
        Me.JS_GroupControl2.Name = "JS_GroupControl2"
        Me.JS_GroupControl2.Size = New System.Drawing.Size(340, 102)
        Me.JS_GroupControl2.TabIndex = 10
        Me.JS_GroupControl2.Text = "Lớp đóng gói 3"
        Me.JS_GroupControl2.Value = CType(0, Byte)
        '
        'nudPack3V
        '
        Me.nudPack3V.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPack3V.EnterMoveNextControl = True
        Me.nudPack3V.FormatString = "N4"
        Me.nudPack3V.IsCanEdit = True
        Me.nudPack3V.Location = New System.Drawing.Point(243, 71)
        Me.nudPack3V.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudPack3V.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPack3V.Name = "nudPack3V"
        Me.nudPack3V.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudPack3V.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.nudPack3V.Properties.DisplayFormat.FormatString = "N4"
        Me.nudPack3V.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPack3V.Properties.EditFormat.FormatString = "N4"
        Me.nudPack3V.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPack3V.Properties.ShowCloseButton = True
        Me.nudPack3V.Size = New System.Drawing.Size(84, 20)
        Me.nudPack3V.TabIndex = 9
        Me.nudPack3V.ToolTip = "Số lớp đóng gói hàng hóa" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Giá trị: 0, 1, 2, 3 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tương ứng với số lớp đóng góp"
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(170, 74)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(70, 14)
        Me.LabelControl9.TabIndex = 8
        Me.LabelControl9.Text = "T.Tích (m3):"
        '
        'nudPack3H
        '
        Me.nudPack3H.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPack3H.EnterMoveNextControl = True
        Me.nudPack3H.FormatString = "N2"
        Me.nudPack3H.IsCanEdit = True
        Me.nudPack3H.Location = New System.Drawing.Point(243, 48)
        Me.nudPack3H.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudPack3H.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPack3H.Name = "nudPack3H"
        Me.nudPack3H.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudPack3H.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.nudPack3H.Properties.DisplayFormat.FormatString = "N2"
        Me.nudPack3H.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPack3H.Properties.EditFormat.FormatString = "N2"
        Me.nudPack3H.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPack3H.Properties.ShowCloseButton = True
        Me.nudPack3H.Size = New System.Drawing.Size(84, 20)
        Me.nudPack3H.TabIndex = 7
        Me.nudPack3H.ToolTip = "Số lớp đóng gói hàng hóa" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Giá trị: 0, 1, 2, 3 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tương ứng với số lớp đóng góp"
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(170, 51)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(54, 14)
        Me.LabelControl10.TabIndex = 6
        Me.LabelControl10.Text = "Cao (cm):"
        '
        'nudPack3W
        '
        Me.nudPack3W.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPack3W.EnterMoveNextControl = True
        Me.nudPack3W.FormatString = "N2"
        Me.nudPack3W.IsCanEdit = True
        Me.nudPack3W.Location = New System.Drawing.Point(80, 71)
        Me.nudPack3W.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudPack3W.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPack3W.Name = "nudPack3W"
        Me.nudPack3W.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudPack3W.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.nudPack3W.Properties.DisplayFormat.FormatString = "N2"
        Me.nudPack3W.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPack3W.Properties.EditFormat.FormatString = "N2"
        Me.nudPack3W.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPack3W.Properties.ShowCloseButton = True
        Me.nudPack3W.Size = New System.Drawing.Size(84, 20)
        Me.nudPack3W.TabIndex = 5
        Me.nudPack3W.ToolTip = "Số lớp đóng gói hàng hóa" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Giá trị: 0, 1, 2, 3 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tương ứng với số lớp đóng góp"
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(12, 74)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(62, 14)
        Me.LabelControl11.TabIndex = 4
        Me.LabelControl11.Text = "Rộng (cm):"
        '
        'nudPack3L
        '
        Me.nudPack3L.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPack3L.EnterMoveNextControl = True
        Me.nudPack3L.FormatString = "N2"
        Me.nudPack3L.IsCanEdit = True
        Me.nudPack3L.Location = New System.Drawing.Point(80, 48)
        Me.nudPack3L.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudPack3L.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPack3L.Name = "nudPack3L"
        Me.nudPack3L.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudPack3L.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.nudPack3L.Properties.DisplayFormat.FormatString = "N2"
        Me.nudPack3L.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPack3L.Properties.EditFormat.FormatString = "N2"
        Me.nudPack3L.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPack3L.Properties.ShowCloseButton = True
        Me.nudPack3L.Size = New System.Drawing.Size(84, 20)
        Me.nudPack3L.TabIndex = 3
        Me.nudPack3L.ToolTip = "Số lớp đóng gói hàng hóa" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Giá trị: 0, 1, 2, 3 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tương ứng với số lớp đóng góp"
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(12, 48)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(50, 14)
        Me.LabelControl12.TabIndex = 2
        Me.LabelControl12.Text = "Dài (cm):"
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(12, 28)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(63, 14)
        Me.LabelControl13.TabIndex = 0
        Me.LabelControl13.Text = "Tên bao bì:"
        '
        'txtPack3Text
        '
        Me.txtPack3Text.EditValue = ""
        Me.txtPack3Text.EnterMoveNextControl = True
        Me.txtPack3Text.IsASCII = False
        Me.txtPack3Text.IsCanEdit = True
        Me.txtPack3Text.Location = New System.Drawing.Point(80, 25)
        Me.txtPack3Text.Name = "txtPack3Text"
        Me.txtPack3Text.Properties.MaxLength = 50
        Me.txtPack3Text.Size = New System.Drawing.Size(247, 20)
        Me.txtPack3Text.TabIndex = 1
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Controls.Add(Me.nudPack2V)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl7)
        Me.JS_GroupControl1.Controls.Add(Me.nudPack2H)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl8)
        Me.JS_GroupControl1.Controls.Add(Me.nudPack2W)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl6)
        Me.JS_GroupControl1.Controls.Add(Me.nudPack2L)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl5)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl2)
        Me.JS_GroupControl1.Controls.Add(Me.txtPack2Text)
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(16, 117)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(340, 102)
        Me.JS_GroupControl1.TabIndex = 9
        Me.JS_GroupControl1.Text = "Lớp đóng gói 2"
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'nudPack2V
        '
        Me.nudPack2V.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPack2V.EnterMoveNextControl = True
        Me.nudPack2V.FormatString = "N4"
        Me.nudPack2V.IsCanEdit = True
        Me.nudPack2V.Location = New System.Drawing.Point(243, 71)
        Me.nudPack2V.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudPack2V.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPack2V.Name = "nudPack2V"
        Me.nudPack2V.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudPack2V.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.nudPack2V.Properties.DisplayFormat.FormatString = "N4"
        Me.nudPack2V.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPack2V.Properties.EditFormat.FormatString = "N4"
        Me.nudPack2V.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPack2V.Properties.ShowCloseButton = True
        Me.nudPack2V.Size = New System.Drawing.Size(84, 20)
        Me.nudPack2V.TabIndex = 9
        Me.nudPack2V.ToolTip = "Số lớp đóng gói hàng hóa" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Giá trị: 0, 1, 2, 3 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tương ứng với số lớp đóng góp"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(170, 74)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(70, 14)
        Me.LabelControl7.TabIndex = 8
        Me.LabelControl7.Text = "T.Tích (m3):"
        '
        'nudPack2H
        '
        Me.nudPack2H.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPack2H.EnterMoveNextControl = True
        Me.nudPack2H.FormatString = "N2"
        Me.nudPack2H.IsCanEdit = True
        Me.nudPack2H.Location = New System.Drawing.Point(243, 48)
        Me.nudPack2H.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudPack2H.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPack2H.Name = "nudPack2H"
        Me.nudPack2H.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudPack2H.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.nudPack2H.Properties.DisplayFormat.FormatString = "N2"
        Me.nudPack2H.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPack2H.Properties.EditFormat.FormatString = "N2"
        Me.nudPack2H.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPack2H.Properties.ShowCloseButton = True
        Me.nudPack2H.Size = New System.Drawing.Size(84, 20)
        Me.nudPack2H.TabIndex = 7
        Me.nudPack2H.ToolTip = "Số lớp đóng gói hàng hóa" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Giá trị: 0, 1, 2, 3 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tương ứng với số lớp đóng góp"
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(170, 51)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(54, 14)
        Me.LabelControl8.TabIndex = 6
        Me.LabelControl8.Text = "Cao (cm):"
        '
        'nudPack2W
        '
        Me.nudPack2W.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPack2W.EnterMoveNextControl = True
        Me.nudPack2W.FormatString = "N2"
        Me.nudPack2W.IsCanEdit = True
        Me.nudPack2W.Location = New System.Drawing.Point(80, 71)
        Me.nudPack2W.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudPack2W.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPack2W.Name = "nudPack2W"
        Me.nudPack2W.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudPack2W.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.nudPack2W.Properties.DisplayFormat.FormatString = "N2"
        Me.nudPack2W.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPack2W.Properties.EditFormat.FormatString = "N2"
        Me.nudPack2W.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPack2W.Properties.ShowCloseButton = True
        Me.nudPack2W.Size = New System.Drawing.Size(84, 20)
        Me.nudPack2W.TabIndex = 5
        Me.nudPack2W.ToolTip = "Số lớp đóng gói hàng hóa" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Giá trị: 0, 1, 2, 3 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tương ứng với số lớp đóng góp"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(12, 74)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(62, 14)
        Me.LabelControl6.TabIndex = 4
        Me.LabelControl6.Text = "Rộng (cm):"
        '
        'nudPack2L
        '
        Me.nudPack2L.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPack2L.EnterMoveNextControl = True
        Me.nudPack2L.FormatString = "N2"
        Me.nudPack2L.IsCanEdit = True
        Me.nudPack2L.Location = New System.Drawing.Point(80, 48)
        Me.nudPack2L.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudPack2L.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPack2L.Name = "nudPack2L"
        Me.nudPack2L.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudPack2L.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.nudPack2L.Properties.DisplayFormat.FormatString = "N2"
        Me.nudPack2L.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPack2L.Properties.EditFormat.FormatString = "N2"
        Me.nudPack2L.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPack2L.Properties.ShowCloseButton = True
        Me.nudPack2L.Size = New System.Drawing.Size(84, 20)
        Me.nudPack2L.TabIndex = 3
        Me.nudPack2L.ToolTip = "Số lớp đóng gói hàng hóa" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Giá trị: 0, 1, 2, 3 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tương ứng với số lớp đóng góp"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(12, 48)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(50, 14)
        Me.LabelControl5.TabIndex = 2
        Me.LabelControl5.Text = "Dài (cm):"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(12, 28)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(63, 14)
        Me.LabelControl2.TabIndex = 0
        Me.LabelControl2.Text = "Tên bao bì:"
        '
        'txtPack2Text
        '
        Me.txtPack2Text.EditValue = ""
        Me.txtPack2Text.EnterMoveNextControl = True
        Me.txtPack2Text.IsASCII = False
        Me.txtPack2Text.IsCanEdit = True
        Me.txtPack2Text.Location = New System.Drawing.Point(80, 25)
        Me.txtPack2Text.Name = "txtPack2Text"
        Me.txtPack2Text.Properties.MaxLength = 50
        Me.txtPack2Text.Size = New System.Drawing.Size(247, 20)
        Me.txtPack2Text.TabIndex = 1
        '
        'nudiPack
        '
        Me.nudiPack.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiPack.EnterMoveNextControl = True
        Me.nudiPack.FormatString = "N0"
        Me.nudiPack.IsCanEdit = True
        Me.nudiPack.Location = New System.Drawing.Point(198, 79)
        Me.nudiPack.MaxValue = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudiPack.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiPack.Name = "nudiPack"
        Me.nudiPack.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiPack.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.nudiPack.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiPack.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiPack.Properties.EditFormat.FormatString = "N0"
        Me.nudiPack.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiPack.Properties.ShowCloseButton = True
        Me.nudiPack.Size = New System.Drawing.Size(60, 20)
        Me.nudiPack.TabIndex = 6
        Me.nudiPack.ToolTip = "Số lớp đóng gói hàng hóa" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Giá trị: 0, 1, 2, 3 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tương ứng với số lớp đóng góp"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(102, 82)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(90, 14)
        Me.LabelControl1.TabIndex = 5
        Me.LabelControl1.Text = "Số lớp đóng gói:"
        '
        'chkIsLocked
        '
        Me.chkIsLocked.EnterMoveNextControl = True
        Me.chkIsLocked.IsCanEdit = True
        Me.chkIsLocked.Location = New System.Drawing.Point(307, 79)
        Me.chkIsLocked.Name = "chkIsLocked"
        Me.chkIsLocked.Properties.AutoHeight = False
        Me.chkIsLocked.Properties.AutoWidth = True
        Me.chkIsLocked.Properties.Caption = "Khóa"
        Me.chkIsLocked.Size = New System.Drawing.Size(49, 20)
        Me.chkIsLocked.TabIndex = 7
        Me.chkIsLocked.Value = 0
        '
        'txtPackName2
        '
        Me.txtPackName2.EditValue = ""
        Me.txtPackName2.EnterMoveNextControl = True
        Me.txtPackName2.IsASCII = False
        Me.txtPackName2.IsCanEdit = True
        Me.txtPackName2.Location = New System.Drawing.Point(102, 56)
        Me.txtPackName2.Name = "txtPackName2"
        Me.txtPackName2.Properties.MaxLength = 100
        Me.txtPackName2.Size = New System.Drawing.Size(254, 20)
        Me.txtPackName2.TabIndex = 4
        '
        'txtPackName1
        '
        Me.txtPackName1.EditValue = ""
        Me.txtPackName1.EnterMoveNextControl = True
        Me.txtPackName1.IsASCII = False
        Me.txtPackName1.IsCanEdit = True
        Me.txtPackName1.Location = New System.Drawing.Point(102, 33)
        Me.txtPackName1.Name = "txtPackName1"
        Me.txtPackName1.Properties.MaxLength = 100
        Me.txtPackName1.Size = New System.Drawing.Size(254, 20)
        Me.txtPackName1.TabIndex = 3
        '
        'lbBankName
        '
        Me.lbBankName.Location = New System.Drawing.Point(16, 36)
        Me.lbBankName.Name = "lbBankName"
        Me.lbBankName.Size = New System.Drawing.Size(78, 14)
        Me.lbBankName.TabIndex = 2
        Me.lbBankName.Text = "Tên đóng gói:"
        '
        'txtPackID
        '
        Me.txtPackID.EditValue = ""
        Me.txtPackID.EnterMoveNextControl = True
        Me.txtPackID.IsASCII = True
        Me.txtPackID.IsCanEdit = True
        Me.txtPackID.Location = New System.Drawing.Point(102, 10)
        Me.txtPackID.Name = "txtPackID"
        Me.txtPackID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPackID.Properties.MaxLength = 20
        Me.txtPackID.Size = New System.Drawing.Size(120, 20)
        Me.txtPackID.TabIndex = 1
        '
        'JS_Label66
        '
        Me.JS_Label66.Location = New System.Drawing.Point(16, 13)
        Me.JS_Label66.Name = "JS_Label66"
        Me.JS_Label66.Size = New System.Drawing.Size(71, 14)
        Me.JS_Label66.TabIndex = 0
        Me.JS_Label66.Text = "Mã đóng gói:"
        '
        'JS_FindBar1
        '
        Me.JS_FindBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_FindBar1.Except = ""
        Me.JS_FindBar1.FindID = ""
        Me.JS_FindBar1.Location = New System.Drawing.Point(0, 0)
        Me.JS_FindBar1.Name = "JS_FindBar1"
        Me.JS_FindBar1.SelectedVisible = False
        Me.JS_FindBar1.Size = New System.Drawing.Size(265, 523)
        Me.JS_FindBar1.TabIndex = 0
        Me.JS_FindBar1.Where = Nothing
        '
        'CL_frmItemPack
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 561)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Name = "CL_frmItemPack"
        Me.Text = "Quy cách đóng gói"
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.JS_GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl3.ResumeLayout(False)
        Me.JS_GroupControl3.PerformLayout()
        CType(Me.nudPack1V.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPack1H.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPack1W.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPack1L.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPack1Text.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl2.ResumeLayout(False)
        Me.JS_GroupControl2.PerformLayout()
        CType(Me.nudPack3V.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPack3H.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPack3W.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPack3L.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPack3Text.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        Me.JS_GroupControl1.PerformLayout()
        CType(Me.nudPack2V.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPack2H.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPack2W.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPack2L.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPack2Text.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiPack.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPackName2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPackName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPackID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainerControl1 As Libs.JS_SplitContainerControl
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgvList As Libs.JS_GridView
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents chkIsLocked As Libs.JS_CheckBox
    Friend WithEvents txtPackName2 As Libs.JS_TextBox
    Friend WithEvents txtPackName1 As Libs.JS_TextBox
    Friend WithEvents lbBankName As Libs.JS_Label
    Friend WithEvents txtPackID As Libs.JS_TextBox
    Friend WithEvents JS_Label66 As Libs.JS_Label
    Friend WithEvents JS_FindBar1 As Libs.JS_FindBar
    Friend WithEvents txtPack2Text As Libs.JS_TextBox
    Friend WithEvents LabelControl2 As Libs.JS_Label
    Friend WithEvents nudiPack As Libs.JS_CalcEdit
    Friend WithEvents LabelControl1 As Libs.JS_Label
    Friend WithEvents JS_GroupControl1 As Libs.JS_GroupControl
    Friend WithEvents nudPack2L As Libs.JS_CalcEdit
    Friend WithEvents LabelControl5 As Libs.JS_Label
    Friend WithEvents nudPack2W As Libs.JS_CalcEdit
    Friend WithEvents LabelControl6 As Libs.JS_Label
    Friend WithEvents nudPack2V As Libs.JS_CalcEdit
    Friend WithEvents LabelControl7 As Libs.JS_Label
    Friend WithEvents nudPack2H As Libs.JS_CalcEdit
    Friend WithEvents LabelControl8 As Libs.JS_Label
    Friend WithEvents JS_GroupControl2 As Libs.JS_GroupControl
    Friend WithEvents nudPack3V As Libs.JS_CalcEdit
    Friend WithEvents LabelControl9 As Libs.JS_Label
    Friend WithEvents nudPack3H As Libs.JS_CalcEdit
    Friend WithEvents LabelControl10 As Libs.JS_Label
    Friend WithEvents nudPack3W As Libs.JS_CalcEdit
    Friend WithEvents LabelControl11 As Libs.JS_Label
    Friend WithEvents nudPack3L As Libs.JS_CalcEdit
    Friend WithEvents LabelControl12 As Libs.JS_Label
    Friend WithEvents LabelControl13 As Libs.JS_Label
    Friend WithEvents txtPack3Text As Libs.JS_TextBox
    Friend WithEvents JS_GroupControl3 As Libs.JS_GroupControl
    Friend WithEvents nudPack1V As Libs.JS_CalcEdit
    Friend WithEvents LabelControl3 As Libs.JS_Label
    Friend WithEvents nudPack1H As Libs.JS_CalcEdit
    Friend WithEvents LabelControl4 As Libs.JS_Label
    Friend WithEvents nudPack1W As Libs.JS_CalcEdit
    Friend WithEvents LabelControl14 As Libs.JS_Label
    Friend WithEvents nudPack1L As Libs.JS_CalcEdit
    Friend WithEvents LabelControl15 As Libs.JS_Label
    Friend WithEvents LabelControl16 As Libs.JS_Label
    Friend WithEvents txtPack1Text As Libs.JS_TextBox
End Class
