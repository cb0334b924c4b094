<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AD_ucMenuU
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AD_ucMenuU))
        Me.imlMenu = New System.Windows.Forms.ImageList(Me.components)
        Me.imlModule = New System.Windows.Forms.ImageList(Me.components)
        Me.navMenu = New DevExpress.XtraNavBar.NavBarControl()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.btnUser = New Welvotro.Libs.JS_Button()
        CType(Me.navMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'imlMenu
        '
        Me.imlMenu.ImageStream = CType(resources.GetObject("imlMenu.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlMenu.TransparentColor = System.Drawing.Color.Transparent
        Me.imlMenu.Images.SetKeyName(0, "Root")
        Me.imlMenu.Images.SetKeyName(1, "Child")
        Me.imlMenu.Images.SetKeyName(2, "Selected")
        '
        'imlModule
        '
        Me.imlModule.ImageStream = CType(resources.GetObject("imlModule.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlModule.TransparentColor = System.Drawing.Color.Transparent
        Me.imlModule.Images.SetKeyName(0, "User")
        '
        'navMenu
        '
        Me.navMenu.AllowDrop = False
        Me.navMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.navMenu.DragDropFlags = DevExpress.XtraNavBar.NavBarDragDrop.None
        Me.navMenu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.navMenu.Location = New System.Drawing.Point(0, 0)
        Me.navMenu.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.navMenu.Name = "navMenu"
        Me.navMenu.NavigationPaneMaxVisibleGroups = 7
        Me.navMenu.OptionsNavPane.ExpandedWidth = 292
        Me.navMenu.OptionsNavPane.ShowExpandButton = False
        Me.navMenu.OptionsNavPane.ShowGroupImageInHeader = True
        Me.navMenu.PaintStyleKind = DevExpress.XtraNavBar.NavBarViewKind.NavigationPane
        Me.navMenu.Size = New System.Drawing.Size(292, 538)
        Me.navMenu.TabIndex = 3
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.btnUser)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(0, 508)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(292, 30)
        Me.JS_PanelControl1.TabIndex = 4
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'btnUser
        '
        Me.btnUser.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUser.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUser.Appearance.Options.UseFont = True
        Me.btnUser.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnUser.ImageOptions.Image = My.Resources.Resources.AlignHorizontalBottom_16x16
        Me.btnUser.IsCanEdit = False
        Me.btnUser.Location = New System.Drawing.Point(261, 5)
        Me.btnUser.MenuStrip = Nothing
        Me.btnUser.Name = "btnUser"
        Me.btnUser.Size = New System.Drawing.Size(22, 20)
        Me.btnUser.TabIndex = 0
        Me.btnUser.ToolTip = "Hiệu chỉnh menu cá nhân"
        '
        'AD_ucMenuU
        '
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Controls.Add(Me.navMenu)
        Me.Name = "AD_ucMenuU"
        Me.Size = New System.Drawing.Size(292, 538)
        CType(Me.navMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents imlMenu As ImageList
    Friend WithEvents imlModule As ImageList
    Friend WithEvents navMenu As DevExpress.XtraNavBar.NavBarControl
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents btnUser As Libs.JS_Button
End Class
