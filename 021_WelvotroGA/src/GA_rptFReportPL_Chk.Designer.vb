<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class GA_rptFReportPL_Chk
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GA_rptFReportPL_Chk))
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.pageCA = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcCA = New Libs.JS_GridControl()
        Me.dgvCA = New Libs.JS_GridView()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.pageCA.SuspendLayout()
        CType(Me.dgcCA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(3, 3)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.pageCA
        Me.XtraTabControl1.Size = New System.Drawing.Size(978, 605)
        Me.XtraTabControl1.TabIndex = 1
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageCA})
        '
        'pageCA
        '
        Me.pageCA.Controls.Add(Me.dgcCA)
        Me.pageCA.Name = "pageCA"
        Me.pageCA.Size = New System.Drawing.Size(972, 576)
        Me.pageCA.Text = "Số phát sinh"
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
        'GA_rptFReportPL_Chk
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 611)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Name = "GA_rptFReportPL_Chk"
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.pageCA.ResumeLayout(False)
        CType(Me.dgcCA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageCA As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcCA As Libs.JS_GridControl
    Friend WithEvents dgvCA As Libs.JS_GridView
End Class
