<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class GA_rptFReportBS_Chk
    Inherits Libs.JS_Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GA_rptFReportBS_Chk))
        Me.dgcDM = New Libs.JS_GridControl()
        Me.dgvDM = New Libs.JS_GridView()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.pageDM = New DevExpress.XtraTab.XtraTabPage()
        Me.pageCA = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcCA = New Libs.JS_GridControl()
        Me.dgvCA = New Libs.JS_GridView()
        CType(Me.dgcDM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.pageDM.SuspendLayout()
        Me.pageCA.SuspendLayout()
        CType(Me.dgcCA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgcDM
        '
        Me.dgcDM.Location = New System.Drawing.Point(12, 55)
        Me.dgcDM.MainView = Me.dgvDM
        Me.dgcDM.Name = "dgcDM"
        Me.dgcDM.Size = New System.Drawing.Size(343, 173)
        Me.dgcDM.TabIndex = 0
        Me.dgcDM.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvDM})
        '
        'dgvDM
        '
        Me.dgvDM.CheckSelection = Nothing
        Me.dgvDM.ColumnCheck = CType(resources.GetObject("dgvDM.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvDM.GridControl = Me.dgcDM
        Me.dgvDM.GridID = ""
        Me.dgvDM.IsCopyRight = False
        Me.dgvDM.IsCustomSelection = False
        Me.dgvDM.IsEnterFocus = False
        Me.dgvDM.IsRowHeader = True
        Me.dgvDM.MenuID = ""
        Me.dgvDM.MouseMoving = False
        Me.dgvDM.Name = "dgvDM"
        Me.dgvDM.SetFocusCol = 0
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(3, 3)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.pageDM
        Me.XtraTabControl1.Size = New System.Drawing.Size(978, 605)
        Me.XtraTabControl1.TabIndex = 1
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageDM, Me.pageCA})
        '
        'pageDM
        '
        Me.pageDM.Controls.Add(Me.dgcDM)
        Me.pageDM.Name = "pageDM"
        Me.pageDM.Size = New System.Drawing.Size(972, 576)
        Me.pageDM.Text = "Số dư chứng từ"
        '
        'pageCA
        '
        Me.pageCA.Controls.Add(Me.dgcCA)
        Me.pageCA.Name = "pageCA"
        Me.pageCA.Size = New System.Drawing.Size(772, 526)
        Me.pageCA.Text = "Số dư tài khoản"
        '
        'dgcCA
        '
        Me.dgcCA.Location = New System.Drawing.Point(117, 49)
        Me.dgcCA.MainView = Me.dgvCA
        Me.dgcCA.Name = "dgcCA"
        Me.dgcCA.Size = New System.Drawing.Size(378, 173)
        Me.dgcCA.TabIndex = 1
        Me.dgcCA.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvCA})
        '
        'dgvCA
        '
        Me.dgvCA.CheckSelection = Nothing
        Me.dgvCA.ColumnCheck = CType(resources.GetObject("dgvCA.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvCA.GridControl = Me.dgcCA
        Me.dgvCA.GridID = ""
        Me.dgvCA.IsCopyRight = False
        Me.dgvCA.IsCustomSelection = False
        Me.dgvCA.IsEnterFocus = False
        Me.dgvCA.IsRowHeader = True
        Me.dgvCA.MenuID = ""
        Me.dgvCA.MouseMoving = False
        Me.dgvCA.Name = "dgvCA"
        Me.dgvCA.SetFocusCol = 0
        '
        'GA_rptFReportBS_Chk
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 611)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Name = "GA_rptFReportBS_Chk"
        Me.Text = "GA_rptFReportBS_Chk"
        CType(Me.dgcDM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.pageDM.ResumeLayout(False)
        Me.pageCA.ResumeLayout(False)
        CType(Me.dgcCA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgcDM As Libs.JS_GridControl
    Friend WithEvents dgvDM As Libs.JS_GridView
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageDM As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents pageCA As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcCA As Libs.JS_GridControl
    Friend WithEvents dgvCA As Libs.JS_GridView
End Class
