<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AD_ucSch
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AD_ucSch))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TabPane1 = New DevExpress.XtraBars.Navigation.TabPane()
        Me.page1 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.dgcMsg = New Welvotro.Libs.JS_GridControl()
        Me.dgvMsg = New Welvotro.Libs.JS_GridView()
        Me.page2 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.AD_ucOnline1 = New Welvotro.AD.AD_ucOnline()
        Me.page3 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.AD_ucNoted1 = New Welvotro.AD.AD_ucNoted()
        Me.AD_ucOrder1 = New Welvotro.AD.AD_ucOrder()
        CType(Me.TabPane1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPane1.SuspendLayout()
        Me.page1.SuspendLayout()
        CType(Me.dgcMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.page2.SuspendLayout()
        Me.page3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 60000
        '
        'TabPane1
        '
        Me.TabPane1.Controls.Add(Me.page1)
        Me.TabPane1.Controls.Add(Me.page2)
        Me.TabPane1.Controls.Add(Me.page3)
        Me.TabPane1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TabPane1.Location = New System.Drawing.Point(0, 410)
        Me.TabPane1.Name = "TabPane1"
        Me.TabPane1.PageProperties.ShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText
        Me.TabPane1.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.page1, Me.page2, Me.page3})
        Me.TabPane1.RegularSize = New System.Drawing.Size(1267, 200)
        Me.TabPane1.SelectedPage = Me.page1
        Me.TabPane1.Size = New System.Drawing.Size(1267, 200)
        Me.TabPane1.TabIndex = 2
        '
        'page1
        '
        Me.page1.Caption = "Thông báo"
        Me.page1.Controls.Add(Me.dgcMsg)
        Me.page1.Image = CType(resources.GetObject("page1.Image"), System.Drawing.Image)
        Me.page1.Name = "page1"
        Me.page1.Properties.ShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText
        Me.page1.Size = New System.Drawing.Size(1249, 152)
        '
        'dgcMsg
        '
        Me.dgcMsg.Location = New System.Drawing.Point(149, 25)
        Me.dgcMsg.MainView = Me.dgvMsg
        Me.dgcMsg.Name = "dgcMsg"
        Me.dgcMsg.Size = New System.Drawing.Size(400, 200)
        Me.dgcMsg.TabIndex = 0
        Me.dgcMsg.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvMsg})
        '
        'dgvMsg
        '
        Me.dgvMsg.GridControl = Me.dgcMsg
        Me.dgvMsg.GridID = Nothing
        Me.dgvMsg.IsCopyRight = False
        Me.dgvMsg.IsEnterFocus = False
        Me.dgvMsg.IsRowHeader = True
        Me.dgvMsg.MenuID = ""
        Me.dgvMsg.MouseMoving = False
        Me.dgvMsg.Name = "dgvMsg"
        '
        'page2
        '
        Me.page2.Caption = "User Online"
        Me.page2.Controls.Add(Me.AD_ucOnline1)
        Me.page2.Image = CType(resources.GetObject("page2.Image"), System.Drawing.Image)
        Me.page2.Name = "page2"
        Me.page2.Size = New System.Drawing.Size(1249, 152)
        '
        'AD_ucOnline1
        '
        Me.AD_ucOnline1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AD_ucOnline1.Location = New System.Drawing.Point(0, 0)
        Me.AD_ucOnline1.Name = "AD_ucOnline1"
        Me.AD_ucOnline1.Size = New System.Drawing.Size(1249, 152)
        Me.AD_ucOnline1.TabIndex = 0
        '
        'page3
        '
        Me.page3.Caption = "Ghi nhớ"
        Me.page3.Controls.Add(Me.AD_ucNoted1)
        Me.page3.Image = Global.Welvotro.AD.My.Resources.Resources.suggestion_16x16
        Me.page3.Name = "page3"
        Me.page3.Size = New System.Drawing.Size(1249, 152)
        '
        'AD_ucNoted1
        '
        Me.AD_ucNoted1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AD_ucNoted1.Location = New System.Drawing.Point(0, 0)
        Me.AD_ucNoted1.Name = "AD_ucNoted1"
        Me.AD_ucNoted1.Size = New System.Drawing.Size(1249, 152)
        Me.AD_ucNoted1.TabIndex = 0
        '
        'AD_ucOrder1
        '
        Me.AD_ucOrder1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AD_ucOrder1.Location = New System.Drawing.Point(0, 0)
        Me.AD_ucOrder1.Name = "AD_ucOrder1"
        Me.AD_ucOrder1.Size = New System.Drawing.Size(1267, 410)
        Me.AD_ucOrder1.TabIndex = 3
        '
        'AD_ucSch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.Controls.Add(Me.AD_ucOrder1)
        Me.Controls.Add(Me.TabPane1)
        Me.Name = "AD_ucSch"
        Me.Size = New System.Drawing.Size(1267, 610)
        CType(Me.TabPane1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPane1.ResumeLayout(False)
        Me.page1.ResumeLayout(False)
        CType(Me.dgcMsg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvMsg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.page2.ResumeLayout(False)
        Me.page3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Timer1 As Timer
    Friend WithEvents TabPane1 As DevExpress.XtraBars.Navigation.TabPane
    Friend WithEvents page1 As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents dgcMsg As Libs.JS_GridControl
    Friend WithEvents dgvMsg As Libs.JS_GridView
    Friend WithEvents AD_ucOrder1 As AD_ucOrder
    Friend WithEvents page2 As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents AD_ucOnline1 As AD_ucOnline
    Friend WithEvents page3 As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents AD_ucNoted1 As AD_ucNoted
End Class
