<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CL_ucSetup
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.JS_GroupControl8 = New Welvotro.Libs.JS_GroupControl()
        Me.chkIsAllowADD = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsAllowCLA = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsLockedAB = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsAllowCLS = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsFullLoad = New Welvotro.Libs.JS_CheckBox()
        Me.dgcSetup = New Welvotro.Libs.JS_GridControl()
        Me.dgvSetup = New Welvotro.Libs.JS_GridView()
        CType(Me.JS_GroupControl8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl8.SuspendLayout()
        CType(Me.chkIsAllowADD.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsAllowCLA.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsLockedAB.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsAllowCLS.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsFullLoad.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcSetup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSetup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_GroupControl8
        '
        Me.JS_GroupControl8.Controls.Add(Me.chkIsAllowADD)
        Me.JS_GroupControl8.Controls.Add(Me.chkIsAllowCLA)
        Me.JS_GroupControl8.Controls.Add(Me.chkIsLockedAB)
        Me.JS_GroupControl8.Controls.Add(Me.chkIsAllowCLS)
        Me.JS_GroupControl8.Controls.Add(Me.chkIsFullLoad)
        Me.JS_GroupControl8.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_GroupControl8.IsCanEdit = False
        Me.JS_GroupControl8.Location = New System.Drawing.Point(0, 0)
        Me.JS_GroupControl8.Name = "JS_GroupControl8"
        Me.JS_GroupControl8.Size = New System.Drawing.Size(913, 132)
        Me.JS_GroupControl8.TabIndex = 0
        Me.JS_GroupControl8.Text = "Thông số"
        Me.JS_GroupControl8.Value = CType(0, Byte)
        '
        'chkIsAllowADD
        '
        Me.chkIsAllowADD.EnterMoveNextControl = True
        Me.chkIsAllowADD.IsCanEdit = True
        Me.chkIsAllowADD.Location = New System.Drawing.Point(252, 30)
        Me.chkIsAllowADD.Name = "chkIsAllowADD"
        Me.chkIsAllowADD.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsAllowADD.Properties.Appearance.Options.UseFont = True
        Me.chkIsAllowADD.Properties.AutoHeight = False
        Me.chkIsAllowADD.Properties.AutoWidth = True
        Me.chkIsAllowADD.Properties.Caption = "Cấp quyền danh mục Bộ phận"
        Me.chkIsAllowADD.Size = New System.Drawing.Size(188, 20)
        Me.chkIsAllowADD.TabIndex = 3
        Me.chkIsAllowADD.Value = 0
        '
        'chkIsAllowCLA
        '
        Me.chkIsAllowCLA.EnterMoveNextControl = True
        Me.chkIsAllowCLA.IsCanEdit = True
        Me.chkIsAllowCLA.Location = New System.Drawing.Point(252, 56)
        Me.chkIsAllowCLA.Name = "chkIsAllowCLA"
        Me.chkIsAllowCLA.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsAllowCLA.Properties.Appearance.Options.UseFont = True
        Me.chkIsAllowCLA.Properties.AutoHeight = False
        Me.chkIsAllowCLA.Properties.AutoWidth = True
        Me.chkIsAllowCLA.Properties.Caption = "Cấp quyền tài khoản tiền"
        Me.chkIsAllowCLA.Size = New System.Drawing.Size(160, 20)
        Me.chkIsAllowCLA.TabIndex = 4
        Me.chkIsAllowCLA.Value = 0
        '
        'chkIsLockedAB
        '
        Me.chkIsLockedAB.EnterMoveNextControl = True
        Me.chkIsLockedAB.IsCanEdit = True
        Me.chkIsLockedAB.Location = New System.Drawing.Point(20, 56)
        Me.chkIsLockedAB.Name = "chkIsLockedAB"
        Me.chkIsLockedAB.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsLockedAB.Properties.Appearance.Options.UseFont = True
        Me.chkIsLockedAB.Properties.AutoHeight = False
        Me.chkIsLockedAB.Properties.AutoWidth = True
        Me.chkIsLockedAB.Properties.Caption = "Khóa tài khoản tiền vào Đơn vị"
        Me.chkIsLockedAB.Size = New System.Drawing.Size(190, 20)
        Me.chkIsLockedAB.TabIndex = 1
        Me.chkIsLockedAB.Value = 0
        '
        'chkIsAllowCLS
        '
        Me.chkIsAllowCLS.EnterMoveNextControl = True
        Me.chkIsAllowCLS.IsCanEdit = True
        Me.chkIsAllowCLS.Location = New System.Drawing.Point(20, 82)
        Me.chkIsAllowCLS.Name = "chkIsAllowCLS"
        Me.chkIsAllowCLS.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsAllowCLS.Properties.Appearance.Options.UseFont = True
        Me.chkIsAllowCLS.Properties.AutoHeight = False
        Me.chkIsAllowCLS.Properties.AutoWidth = True
        Me.chkIsAllowCLS.Properties.Caption = "Cấp quyền danh mục kho"
        Me.chkIsAllowCLS.Size = New System.Drawing.Size(163, 20)
        Me.chkIsAllowCLS.TabIndex = 2
        Me.chkIsAllowCLS.Value = 0
        '
        'chkIsFullLoad
        '
        Me.chkIsFullLoad.EnterMoveNextControl = True
        Me.chkIsFullLoad.IsCanEdit = True
        Me.chkIsFullLoad.Location = New System.Drawing.Point(20, 30)
        Me.chkIsFullLoad.Name = "chkIsFullLoad"
        Me.chkIsFullLoad.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsFullLoad.Properties.Appearance.Options.UseFont = True
        Me.chkIsFullLoad.Properties.AutoHeight = False
        Me.chkIsFullLoad.Properties.AutoWidth = True
        Me.chkIsFullLoad.Properties.Caption = "Load danh mục khi mở màn hình tìm"
        Me.chkIsFullLoad.Size = New System.Drawing.Size(222, 20)
        Me.chkIsFullLoad.TabIndex = 0
        Me.chkIsFullLoad.Value = 0
        '
        'dgcSetup
        '
        Me.dgcSetup.Location = New System.Drawing.Point(252, 183)
        Me.dgcSetup.MainView = Me.dgvSetup
        Me.dgcSetup.Name = "dgcSetup"
        Me.dgcSetup.Size = New System.Drawing.Size(400, 200)
        Me.dgcSetup.TabIndex = 1
        Me.dgcSetup.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvSetup})
        Me.dgcSetup.Visible = False
        '
        'dgvSetup
        '
        Me.dgvSetup.GridControl = Me.dgcSetup
        Me.dgvSetup.Name = "dgvSetup"
        '
        'CL_ucSetup
        '
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dgcSetup)
        Me.Controls.Add(Me.JS_GroupControl8)
        Me.Name = "CL_ucSetup"
        Me.Size = New System.Drawing.Size(913, 433)
        CType(Me.JS_GroupControl8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl8.ResumeLayout(False)
        Me.JS_GroupControl8.PerformLayout()
        CType(Me.chkIsAllowADD.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsAllowCLA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLockedAB.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsAllowCLS.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsFullLoad.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcSetup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSetup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_GroupControl8 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents chkIsAllowCLA As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsLockedAB As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsAllowCLS As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsFullLoad As Welvotro.Libs.JS_CheckBox
    Friend WithEvents dgcSetup As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvSetup As Welvotro.Libs.JS_GridView
    Friend WithEvents chkIsAllowADD As Welvotro.Libs.JS_CheckBox
End Class
