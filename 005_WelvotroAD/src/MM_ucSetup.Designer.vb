<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MM_ucSetup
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
        Me.JS_GroupControl6 = New Welvotro.Libs.JS_GroupControl()
        Me.chkIsNormNear = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsNormVer = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsLossMF = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsScrapMF = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsLossME = New Welvotro.Libs.JS_CheckBox()
        Me.dgcSetupMM = New Welvotro.Libs.JS_GridControl()
        Me.dgvSetupMM = New Welvotro.Libs.JS_GridView()
        CType(Me.JS_GroupControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl6.SuspendLayout()
        CType(Me.chkIsNormNear.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsNormVer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsLossMF.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsScrapMF.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsLossME.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcSetupMM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSetupMM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_GroupControl6
        '
        Me.JS_GroupControl6.Controls.Add(Me.chkIsNormNear)
        Me.JS_GroupControl6.Controls.Add(Me.chkIsNormVer)
        Me.JS_GroupControl6.Controls.Add(Me.chkIsLossMF)
        Me.JS_GroupControl6.Controls.Add(Me.chkIsScrapMF)
        Me.JS_GroupControl6.Controls.Add(Me.chkIsLossME)
        Me.JS_GroupControl6.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_GroupControl6.IsCanEdit = False
        Me.JS_GroupControl6.Location = New System.Drawing.Point(0, 0)
        Me.JS_GroupControl6.Name = "JS_GroupControl6"
        Me.JS_GroupControl6.Size = New System.Drawing.Size(950, 132)
        Me.JS_GroupControl6.TabIndex = 0
        Me.JS_GroupControl6.Text = "Thông số"
        Me.JS_GroupControl6.Value = CType(0, Byte)
        '
        'chkIsNormNear
        '
        Me.chkIsNormNear.EnterMoveNextControl = True
        Me.chkIsNormNear.IsCanEdit = True
        Me.chkIsNormNear.Location = New System.Drawing.Point(20, 56)
        Me.chkIsNormNear.Name = "chkIsNormNear"
        Me.chkIsNormNear.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsNormNear.Properties.Appearance.Options.UseFont = True
        Me.chkIsNormNear.Properties.AutoHeight = False
        Me.chkIsNormNear.Properties.AutoWidth = True
        Me.chkIsNormNear.Properties.Caption = "Luôn sử dụng định mức mới nhất"
        Me.chkIsNormNear.Size = New System.Drawing.Size(206, 20)
        Me.chkIsNormNear.TabIndex = 1
        Me.chkIsNormNear.ToolTip = "Khi tính hoạch định NL, giá định mức,... " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "là dùng phiên bản mới nhất."
        Me.chkIsNormNear.Value = 0
        '
        'chkIsNormVer
        '
        Me.chkIsNormVer.EnterMoveNextControl = True
        Me.chkIsNormVer.IsCanEdit = True
        Me.chkIsNormVer.Location = New System.Drawing.Point(20, 30)
        Me.chkIsNormVer.Name = "chkIsNormVer"
        Me.chkIsNormVer.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsNormVer.Properties.Appearance.Options.UseFont = True
        Me.chkIsNormVer.Properties.AutoHeight = False
        Me.chkIsNormVer.Properties.AutoWidth = True
        Me.chkIsNormVer.Properties.Caption = "Quản lý định mức theo Phiên bản"
        Me.chkIsNormVer.Size = New System.Drawing.Size(207, 20)
        Me.chkIsNormVer.TabIndex = 0
        Me.chkIsNormVer.Value = 0
        '
        'chkIsLossMF
        '
        Me.chkIsLossMF.EnterMoveNextControl = True
        Me.chkIsLossMF.IsCanEdit = True
        Me.chkIsLossMF.Location = New System.Drawing.Point(280, 82)
        Me.chkIsLossMF.Name = "chkIsLossMF"
        Me.chkIsLossMF.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsLossMF.Properties.Appearance.Options.UseFont = True
        Me.chkIsLossMF.Properties.AutoHeight = False
        Me.chkIsLossMF.Properties.AutoWidth = True
        Me.chkIsLossMF.Properties.Caption = "Trừ NL sử dụng bao gồm cả % hao hụt"
        Me.chkIsLossMF.Size = New System.Drawing.Size(241, 20)
        Me.chkIsLossMF.TabIndex = 5
        Me.chkIsLossMF.Value = 0
        '
        'chkIsScrapMF
        '
        Me.chkIsScrapMF.EnterMoveNextControl = True
        Me.chkIsScrapMF.IsCanEdit = True
        Me.chkIsScrapMF.Location = New System.Drawing.Point(280, 56)
        Me.chkIsScrapMF.Name = "chkIsScrapMF"
        Me.chkIsScrapMF.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsScrapMF.Properties.Appearance.Options.UseFont = True
        Me.chkIsScrapMF.Properties.AutoHeight = False
        Me.chkIsScrapMF.Properties.AutoWidth = True
        Me.chkIsScrapMF.Properties.Caption = "Nhập SP bao gồm % dự phòng"
        Me.chkIsScrapMF.Size = New System.Drawing.Size(195, 20)
        Me.chkIsScrapMF.TabIndex = 4
        Me.chkIsScrapMF.Value = 0
        '
        'chkIsLossME
        '
        Me.chkIsLossME.EnterMoveNextControl = True
        Me.chkIsLossME.IsCanEdit = True
        Me.chkIsLossME.Location = New System.Drawing.Point(280, 30)
        Me.chkIsLossME.Name = "chkIsLossME"
        Me.chkIsLossME.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsLossME.Properties.Appearance.Options.UseFont = True
        Me.chkIsLossME.Properties.AutoHeight = False
        Me.chkIsLossME.Properties.AutoWidth = True
        Me.chkIsLossME.Properties.Caption = "Xuất NL bao gồm cả % hao hụt"
        Me.chkIsLossME.Size = New System.Drawing.Size(197, 20)
        Me.chkIsLossME.TabIndex = 3
        Me.chkIsLossME.Value = 0
        '
        'dgcSetupMM
        '
        Me.dgcSetupMM.Location = New System.Drawing.Point(171, 172)
        Me.dgcSetupMM.MainView = Me.dgvSetupMM
        Me.dgcSetupMM.Name = "dgcSetupMM"
        Me.dgcSetupMM.Size = New System.Drawing.Size(400, 200)
        Me.dgcSetupMM.TabIndex = 1
        Me.dgcSetupMM.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvSetupMM})
        '
        'dgvSetupMM
        '
        Me.dgvSetupMM.GridControl = Me.dgcSetupMM
        Me.dgvSetupMM.Name = "dgvSetupMM"
        '
        'MM_ucSetup
        '
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dgcSetupMM)
        Me.Controls.Add(Me.JS_GroupControl6)
        Me.Name = "MM_ucSetup"
        Me.Size = New System.Drawing.Size(950, 400)
        CType(Me.JS_GroupControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl6.ResumeLayout(False)
        Me.JS_GroupControl6.PerformLayout()
        CType(Me.chkIsNormNear.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsNormVer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLossMF.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsScrapMF.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLossME.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcSetupMM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSetupMM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_GroupControl6 As Libs.JS_GroupControl
    Friend WithEvents chkIsScrapMF As Libs.JS_CheckBox
    Friend WithEvents chkIsLossME As Libs.JS_CheckBox
    Friend WithEvents dgcSetupMM As Libs.JS_GridControl
    Friend WithEvents dgvSetupMM As Libs.JS_GridView
    Friend WithEvents chkIsLossMF As Libs.JS_CheckBox
    Friend WithEvents chkIsNormVer As Libs.JS_CheckBox
    Friend WithEvents chkIsNormNear As Libs.JS_CheckBox

End Class
