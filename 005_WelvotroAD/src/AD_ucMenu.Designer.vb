<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AD_ucMenu
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Control Designer
    'It can be modified using the Control Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AD_ucMenu))
        Me.imlMenu = New System.Windows.Forms.ImageList(Me.components)
        Me.imlModule = New System.Windows.Forms.ImageList(Me.components)
        Me.navMenuERP = New DevExpress.XtraNavBar.NavBarControl()
        CType(Me.navMenuERP, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.imlModule.Images.SetKeyName(0, "AD")
        Me.imlModule.Images.SetKeyName(1, "CL")
        Me.imlModule.Images.SetKeyName(2, "CB")
        Me.imlModule.Images.SetKeyName(3, "IM")
        Me.imlModule.Images.SetKeyName(4, "PM")
        Me.imlModule.Images.SetKeyName(5, "SM")
        Me.imlModule.Images.SetKeyName(6, "DM")
        Me.imlModule.Images.SetKeyName(7, "FA")
        Me.imlModule.Images.SetKeyName(8, "MZ")
        Me.imlModule.Images.SetKeyName(9, "GA")
        Me.imlModule.Images.SetKeyName(10, "CS")
        Me.imlModule.Images.SetKeyName(11, "WM")
        Me.imlModule.Images.SetKeyName(12, "MM")
        Me.imlModule.Images.SetKeyName(13, "OM")
        Me.imlModule.Images.SetKeyName(14, "EM")
        Me.imlModule.Images.SetKeyName(15, "BM")
        Me.imlModule.Images.SetKeyName(16, "HR")
        Me.imlModule.Images.SetKeyName(17, "HT")
        Me.imlModule.Images.SetKeyName(18, "HS")
        Me.imlModule.Images.SetKeyName(19, "HI")
        Me.imlModule.Images.SetKeyName(20, "HK")
        Me.imlModule.Images.SetKeyName(21, "HA")
        Me.imlModule.Images.SetKeyName(22, "QC")
        Me.imlModule.Images.SetKeyName(23, "EV")
        Me.imlModule.Images.SetKeyName(24, "YS")
        Me.imlModule.Images.SetKeyName(25, "YP")
        '
        'navMenuERP
        '
        Me.navMenuERP.AllowDrop = False
        Me.navMenuERP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.navMenuERP.DragDropFlags = DevExpress.XtraNavBar.NavBarDragDrop.None
        Me.navMenuERP.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.navMenuERP.Location = New System.Drawing.Point(0, 0)
        Me.navMenuERP.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.navMenuERP.Name = "navMenuERP"
        Me.navMenuERP.NavigationPaneMaxVisibleGroups = 7
        Me.navMenuERP.OptionsNavPane.ExpandedWidth = 292
        Me.navMenuERP.OptionsNavPane.ShowExpandButton = False
        Me.navMenuERP.OptionsNavPane.ShowGroupImageInHeader = True
        Me.navMenuERP.PaintStyleKind = DevExpress.XtraNavBar.NavBarViewKind.NavigationPane
        Me.navMenuERP.Size = New System.Drawing.Size(292, 538)
        Me.navMenuERP.TabIndex = 3
        '
        'AD_ucMenu
        '
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.navMenuERP)
        Me.Name = "AD_ucMenu"
        Me.Size = New System.Drawing.Size(292, 538)
        CType(Me.navMenuERP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents imlMenu As ImageList
    Friend WithEvents imlModule As ImageList
    Friend WithEvents navMenuERP As DevExpress.XtraNavBar.NavBarControl
End Class
