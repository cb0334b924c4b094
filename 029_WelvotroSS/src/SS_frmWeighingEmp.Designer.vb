<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SS_frmWeighingEmp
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SS_frmWeighingEmp))
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.txtEmp6Name = New Welvotro.Libs.JS_TextBox()
        Me.txtEmp5Name = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.JS_Label6 = New Welvotro.Libs.JS_Label()
        Me.slkEmp6ID = New Welvotro.Libs.JS_Search()
        Me.JS_GridView1 = New Welvotro.Libs.JS_GridView()
        Me.slkEmp5ID = New Welvotro.Libs.JS_Search()
        Me.JS_GridView2 = New Welvotro.Libs.JS_GridView()
        Me.txtEmp4Name = New Welvotro.Libs.JS_TextBox()
        Me.txtEmp3Name = New Welvotro.Libs.JS_TextBox()
        Me.txtEmp2Name = New Welvotro.Libs.JS_TextBox()
        Me.txtEmp1Name = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.slkEmp4ID = New Welvotro.Libs.JS_Search()
        Me.JS_GridView4 = New Welvotro.Libs.JS_GridView()
        Me.slkEmp3ID = New Welvotro.Libs.JS_Search()
        Me.JS_GridView3 = New Welvotro.Libs.JS_GridView()
        Me.slkEmp2ID = New Welvotro.Libs.JS_Search()
        Me.JS_GridView5 = New Welvotro.Libs.JS_GridView()
        Me.JS_Label13 = New Welvotro.Libs.JS_Label()
        Me.slkEmp1ID = New Welvotro.Libs.JS_Search()
        Me.JS_GridView6 = New Welvotro.Libs.JS_GridView()
        Me.txtMRowID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtEmp6Name.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmp5Name.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkEmp6ID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkEmp5ID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmp4Name.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmp3Name.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmp2Name.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmp1Name.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkEmp4ID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkEmp3ID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkEmp2ID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkEmp1ID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GridView6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.txtEmp6Name)
        Me.JS_PanelControl1.Controls.Add(Me.txtEmp5Name)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label5)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label6)
        Me.JS_PanelControl1.Controls.Add(Me.slkEmp6ID)
        Me.JS_PanelControl1.Controls.Add(Me.slkEmp5ID)
        Me.JS_PanelControl1.Controls.Add(Me.txtEmp4Name)
        Me.JS_PanelControl1.Controls.Add(Me.txtEmp3Name)
        Me.JS_PanelControl1.Controls.Add(Me.txtEmp2Name)
        Me.JS_PanelControl1.Controls.Add(Me.txtEmp1Name)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label4)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.slkEmp4ID)
        Me.JS_PanelControl1.Controls.Add(Me.slkEmp3ID)
        Me.JS_PanelControl1.Controls.Add(Me.slkEmp2ID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label13)
        Me.JS_PanelControl1.Controls.Add(Me.slkEmp1ID)
        Me.JS_PanelControl1.Controls.Add(Me.txtMRowID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(491, 274)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'txtEmp6Name
        '
        Me.txtEmp6Name.EditValue = ""
        Me.txtEmp6Name.Enabled = False
        Me.txtEmp6Name.EnterMoveNextControl = True
        Me.txtEmp6Name.IsASCII = False
        Me.txtEmp6Name.IsCanEdit = False
        Me.txtEmp6Name.Location = New System.Drawing.Point(269, 173)
        Me.txtEmp6Name.Name = "txtEmp6Name"
        Me.txtEmp6Name.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmp6Name.Properties.Appearance.Options.UseFont = True
        Me.txtEmp6Name.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtEmp6Name.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtEmp6Name.Size = New System.Drawing.Size(200, 20)
        Me.txtEmp6Name.TabIndex = 59
        '
        'txtEmp5Name
        '
        Me.txtEmp5Name.EditValue = ""
        Me.txtEmp5Name.Enabled = False
        Me.txtEmp5Name.EnterMoveNextControl = True
        Me.txtEmp5Name.IsASCII = False
        Me.txtEmp5Name.IsCanEdit = False
        Me.txtEmp5Name.Location = New System.Drawing.Point(269, 147)
        Me.txtEmp5Name.Name = "txtEmp5Name"
        Me.txtEmp5Name.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmp5Name.Properties.Appearance.Options.UseFont = True
        Me.txtEmp5Name.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtEmp5Name.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtEmp5Name.Size = New System.Drawing.Size(200, 20)
        Me.txtEmp5Name.TabIndex = 58
        '
        'JS_Label5
        '
        Me.JS_Label5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label5.Appearance.Options.UseFont = True
        Me.JS_Label5.Location = New System.Drawing.Point(20, 176)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(117, 14)
        Me.JS_Label5.TabIndex = 57
        Me.JS_Label5.Text = "Nhân viên bốc xếp 4:"
        '
        'JS_Label6
        '
        Me.JS_Label6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label6.Appearance.Options.UseFont = True
        Me.JS_Label6.Location = New System.Drawing.Point(20, 150)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(117, 14)
        Me.JS_Label6.TabIndex = 56
        Me.JS_Label6.Text = "Nhân viên bốc xếp 3:"
        '
        'slkEmp6ID
        '
        Me.slkEmp6ID.EnterMoveNextControl = True
        Me.slkEmp6ID.IsCanEdit = False
        Me.slkEmp6ID.IsMenuHide = False
        Me.slkEmp6ID.Location = New System.Drawing.Point(143, 173)
        Me.slkEmp6ID.Name = "slkEmp6ID"
        Me.slkEmp6ID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkEmp6ID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkEmp6ID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.slkEmp6ID.Properties.CharacterCasing = Global.System.Windows.Forms.CharacterCasing.Upper
        Me.slkEmp6ID.Properties.NullText = ""
        Me.slkEmp6ID.Properties.PopupView = Me.JS_GridView1
        Me.slkEmp6ID.Properties.ShowClearButton = False
        Me.slkEmp6ID.Properties.ValidateOnEnterKey = True
        Me.slkEmp6ID.Size = New System.Drawing.Size(120, 20)
        Me.slkEmp6ID.TabIndex = 55
        Me.slkEmp6ID.ToolTip = "Nhân viên sản xuất"
        '
        'JS_GridView1
        '
        Me.JS_GridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.JS_GridView1.Name = "JS_GridView1"
        Me.JS_GridView1.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.JS_GridView1.OptionsView.ShowGroupPanel = False
        '
        'slkEmp5ID
        '
        Me.slkEmp5ID.EnterMoveNextControl = True
        Me.slkEmp5ID.IsCanEdit = False
        Me.slkEmp5ID.IsMenuHide = False
        Me.slkEmp5ID.Location = New System.Drawing.Point(143, 147)
        Me.slkEmp5ID.Name = "slkEmp5ID"
        Me.slkEmp5ID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkEmp5ID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkEmp5ID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.slkEmp5ID.Properties.CharacterCasing = Global.System.Windows.Forms.CharacterCasing.Upper
        Me.slkEmp5ID.Properties.NullText = ""
        Me.slkEmp5ID.Properties.PopupView = Me.JS_GridView2
        Me.slkEmp5ID.Properties.ShowClearButton = False
        Me.slkEmp5ID.Properties.ValidateOnEnterKey = True
        Me.slkEmp5ID.Size = New System.Drawing.Size(120, 20)
        Me.slkEmp5ID.TabIndex = 54
        Me.slkEmp5ID.ToolTip = "Nhân viên sản xuất"
        '
        'JS_GridView2
        '
        Me.JS_GridView2.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.JS_GridView2.Name = "JS_GridView2"
        Me.JS_GridView2.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.JS_GridView2.OptionsView.ShowGroupPanel = False
        '
        'txtEmp4Name
        '
        Me.txtEmp4Name.EditValue = ""
        Me.txtEmp4Name.Enabled = False
        Me.txtEmp4Name.EnterMoveNextControl = True
        Me.txtEmp4Name.IsASCII = False
        Me.txtEmp4Name.IsCanEdit = False
        Me.txtEmp4Name.Location = New System.Drawing.Point(269, 121)
        Me.txtEmp4Name.Name = "txtEmp4Name"
        Me.txtEmp4Name.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmp4Name.Properties.Appearance.Options.UseFont = True
        Me.txtEmp4Name.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtEmp4Name.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtEmp4Name.Size = New System.Drawing.Size(200, 20)
        Me.txtEmp4Name.TabIndex = 53
        '
        'txtEmp3Name
        '
        Me.txtEmp3Name.EditValue = ""
        Me.txtEmp3Name.Enabled = False
        Me.txtEmp3Name.EnterMoveNextControl = True
        Me.txtEmp3Name.IsASCII = False
        Me.txtEmp3Name.IsCanEdit = False
        Me.txtEmp3Name.Location = New System.Drawing.Point(269, 95)
        Me.txtEmp3Name.Name = "txtEmp3Name"
        Me.txtEmp3Name.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmp3Name.Properties.Appearance.Options.UseFont = True
        Me.txtEmp3Name.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtEmp3Name.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtEmp3Name.Size = New System.Drawing.Size(200, 20)
        Me.txtEmp3Name.TabIndex = 52
        '
        'txtEmp2Name
        '
        Me.txtEmp2Name.EditValue = ""
        Me.txtEmp2Name.Enabled = False
        Me.txtEmp2Name.EnterMoveNextControl = True
        Me.txtEmp2Name.IsASCII = False
        Me.txtEmp2Name.IsCanEdit = False
        Me.txtEmp2Name.Location = New System.Drawing.Point(269, 69)
        Me.txtEmp2Name.Name = "txtEmp2Name"
        Me.txtEmp2Name.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmp2Name.Properties.Appearance.Options.UseFont = True
        Me.txtEmp2Name.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtEmp2Name.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtEmp2Name.Size = New System.Drawing.Size(200, 20)
        Me.txtEmp2Name.TabIndex = 51
        '
        'txtEmp1Name
        '
        Me.txtEmp1Name.EditValue = ""
        Me.txtEmp1Name.Enabled = False
        Me.txtEmp1Name.EnterMoveNextControl = True
        Me.txtEmp1Name.IsASCII = False
        Me.txtEmp1Name.IsCanEdit = False
        Me.txtEmp1Name.Location = New System.Drawing.Point(269, 43)
        Me.txtEmp1Name.Name = "txtEmp1Name"
        Me.txtEmp1Name.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmp1Name.Properties.Appearance.Options.UseFont = True
        Me.txtEmp1Name.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtEmp1Name.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtEmp1Name.Size = New System.Drawing.Size(200, 20)
        Me.txtEmp1Name.TabIndex = 50
        '
        'JS_Label4
        '
        Me.JS_Label4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label4.Appearance.Options.UseFont = True
        Me.JS_Label4.Location = New System.Drawing.Point(20, 124)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(117, 14)
        Me.JS_Label4.TabIndex = 49
        Me.JS_Label4.Text = "Nhân viên bốc xếp 4:"
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(20, 98)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(117, 14)
        Me.JS_Label3.TabIndex = 48
        Me.JS_Label3.Text = "Nhân viên bốc xếp 3:"
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(20, 72)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(117, 14)
        Me.JS_Label2.TabIndex = 47
        Me.JS_Label2.Text = "Nhân viên bốc xếp 2:"
        '
        'slkEmp4ID
        '
        Me.slkEmp4ID.EnterMoveNextControl = True
        Me.slkEmp4ID.IsCanEdit = False
        Me.slkEmp4ID.IsMenuHide = False
        Me.slkEmp4ID.Location = New System.Drawing.Point(143, 121)
        Me.slkEmp4ID.Name = "slkEmp4ID"
        Me.slkEmp4ID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkEmp4ID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkEmp4ID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.slkEmp4ID.Properties.CharacterCasing = Global.System.Windows.Forms.CharacterCasing.Upper
        Me.slkEmp4ID.Properties.NullText = ""
        Me.slkEmp4ID.Properties.PopupView = Me.JS_GridView4
        Me.slkEmp4ID.Properties.ShowClearButton = False
        Me.slkEmp4ID.Properties.ValidateOnEnterKey = True
        Me.slkEmp4ID.Size = New System.Drawing.Size(120, 20)
        Me.slkEmp4ID.TabIndex = 46
        Me.slkEmp4ID.ToolTip = "Nhân viên sản xuất"
        '
        'JS_GridView4
        '
        Me.JS_GridView4.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.JS_GridView4.Name = "JS_GridView4"
        Me.JS_GridView4.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.JS_GridView4.OptionsView.ShowGroupPanel = False
        '
        'slkEmp3ID
        '
        Me.slkEmp3ID.EnterMoveNextControl = True
        Me.slkEmp3ID.IsCanEdit = False
        Me.slkEmp3ID.IsMenuHide = False
        Me.slkEmp3ID.Location = New System.Drawing.Point(143, 95)
        Me.slkEmp3ID.Name = "slkEmp3ID"
        Me.slkEmp3ID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkEmp3ID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkEmp3ID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.slkEmp3ID.Properties.CharacterCasing = Global.System.Windows.Forms.CharacterCasing.Upper
        Me.slkEmp3ID.Properties.NullText = ""
        Me.slkEmp3ID.Properties.PopupView = Me.JS_GridView3
        Me.slkEmp3ID.Properties.ShowClearButton = False
        Me.slkEmp3ID.Properties.ValidateOnEnterKey = True
        Me.slkEmp3ID.Size = New System.Drawing.Size(120, 20)
        Me.slkEmp3ID.TabIndex = 45
        Me.slkEmp3ID.ToolTip = "Nhân viên sản xuất"
        '
        'JS_GridView3
        '
        Me.JS_GridView3.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.JS_GridView3.Name = "JS_GridView3"
        Me.JS_GridView3.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.JS_GridView3.OptionsView.ShowGroupPanel = False
        '
        'slkEmp2ID
        '
        Me.slkEmp2ID.EnterMoveNextControl = True
        Me.slkEmp2ID.IsCanEdit = False
        Me.slkEmp2ID.IsMenuHide = False
        Me.slkEmp2ID.Location = New System.Drawing.Point(143, 69)
        Me.slkEmp2ID.Name = "slkEmp2ID"
        Me.slkEmp2ID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkEmp2ID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkEmp2ID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.slkEmp2ID.Properties.CharacterCasing = Global.System.Windows.Forms.CharacterCasing.Upper
        Me.slkEmp2ID.Properties.NullText = ""
        Me.slkEmp2ID.Properties.PopupView = Me.JS_GridView5
        Me.slkEmp2ID.Properties.ShowClearButton = False
        Me.slkEmp2ID.Properties.ValidateOnEnterKey = True
        Me.slkEmp2ID.Size = New System.Drawing.Size(120, 20)
        Me.slkEmp2ID.TabIndex = 44
        Me.slkEmp2ID.ToolTip = "Nhân viên sản xuất"
        '
        'JS_GridView5
        '
        Me.JS_GridView5.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.JS_GridView5.Name = "JS_GridView5"
        Me.JS_GridView5.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.JS_GridView5.OptionsView.ShowGroupPanel = False
        '
        'JS_Label13
        '
        Me.JS_Label13.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label13.Appearance.Options.UseFont = True
        Me.JS_Label13.Location = New System.Drawing.Point(20, 47)
        Me.JS_Label13.Name = "JS_Label13"
        Me.JS_Label13.Size = New System.Drawing.Size(117, 14)
        Me.JS_Label13.TabIndex = 42
        Me.JS_Label13.Text = "Nhân viên bốc xếp 1:"
        '
        'slkEmp1ID
        '
        Me.slkEmp1ID.EnterMoveNextControl = True
        Me.slkEmp1ID.IsCanEdit = False
        Me.slkEmp1ID.IsMenuHide = False
        Me.slkEmp1ID.Location = New System.Drawing.Point(143, 43)
        Me.slkEmp1ID.Name = "slkEmp1ID"
        Me.slkEmp1ID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkEmp1ID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkEmp1ID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.slkEmp1ID.Properties.CharacterCasing = Global.System.Windows.Forms.CharacterCasing.Upper
        Me.slkEmp1ID.Properties.NullText = ""
        Me.slkEmp1ID.Properties.PopupView = Me.JS_GridView6
        Me.slkEmp1ID.Properties.ShowClearButton = False
        Me.slkEmp1ID.Properties.ValidateOnEnterKey = True
        Me.slkEmp1ID.Size = New System.Drawing.Size(120, 20)
        Me.slkEmp1ID.TabIndex = 43
        Me.slkEmp1ID.ToolTip = "Nhân viên sản xuất"
        '
        'JS_GridView6
        '
        Me.JS_GridView6.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.JS_GridView6.Name = "JS_GridView6"
        Me.JS_GridView6.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.JS_GridView6.OptionsView.ShowGroupPanel = False
        '
        'txtMRowID
        '
        Me.txtMRowID.EditValue = ""
        Me.txtMRowID.Enabled = False
        Me.txtMRowID.EnterMoveNextControl = True
        Me.txtMRowID.IsASCII = False
        Me.txtMRowID.IsCanEdit = False
        Me.txtMRowID.Location = New System.Drawing.Point(118, 17)
        Me.txtMRowID.Name = "txtMRowID"
        Me.txtMRowID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMRowID.Properties.Appearance.Options.UseFont = True
        Me.txtMRowID.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtMRowID.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtMRowID.Size = New System.Drawing.Size(145, 20)
        Me.txtMRowID.TabIndex = 1
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(20, 20)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(92, 14)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text = "Số phiếu cân xe:"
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
        Me.JS_ActionBar1.DelToolTip = "Xóa (Ctrl+B)"
        Me.JS_ActionBar1.DelVisible = True
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditToolTip = "Sửa (Ctrl+E)"
        Me.JS_ActionBar1.EditVisible = False
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 214)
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
        Me.JS_ActionBar1.Size = New System.Drawing.Size(491, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = False
        '
        'SS_frmWeighingEmp
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(497, 255)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Name = "SS_frmWeighingEmp"
        Me.Text = "Nhân viên bốc xếp"
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.txtEmp6Name.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmp5Name.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkEmp6ID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkEmp5ID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmp4Name.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmp3Name.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmp2Name.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmp1Name.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkEmp4ID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GridView4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkEmp3ID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkEmp2ID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GridView5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkEmp1ID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GridView6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents txtMRowID As Libs.JS_TextBox
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents slkEmp4ID As Libs.JS_Search
    Friend WithEvents JS_GridView4 As Libs.JS_GridView
    Friend WithEvents slkEmp3ID As Libs.JS_Search
    Friend WithEvents JS_GridView3 As Libs.JS_GridView
    Friend WithEvents slkEmp2ID As Libs.JS_Search
    Friend WithEvents JS_GridView5 As Libs.JS_GridView
    Friend WithEvents JS_Label13 As Libs.JS_Label
    Friend WithEvents slkEmp1ID As Libs.JS_Search
    Friend WithEvents JS_GridView6 As Libs.JS_GridView
    Friend WithEvents txtEmp4Name As Libs.JS_TextBox
    Friend WithEvents txtEmp3Name As Libs.JS_TextBox
    Friend WithEvents txtEmp2Name As Libs.JS_TextBox
    Friend WithEvents txtEmp1Name As Libs.JS_TextBox
    Friend WithEvents JS_Label4 As Libs.JS_Label
    Friend WithEvents JS_Label3 As Libs.JS_Label
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents txtEmp6Name As Libs.JS_TextBox
    Friend WithEvents txtEmp5Name As Libs.JS_TextBox
    Friend WithEvents JS_Label5 As Libs.JS_Label
    Friend WithEvents JS_Label6 As Libs.JS_Label
    Friend WithEvents slkEmp6ID As Libs.JS_Search
    Friend WithEvents JS_GridView1 As Libs.JS_GridView
    Friend WithEvents slkEmp5ID As Libs.JS_Search
    Friend WithEvents JS_GridView2 As Libs.JS_GridView
End Class
