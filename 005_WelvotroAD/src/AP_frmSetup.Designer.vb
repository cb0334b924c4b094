<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AP_frmSetup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AP_frmSetup))
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.tabSetup = New DevExpress.XtraTab.XtraTabControl()
        Me.pageAP = New DevExpress.XtraTab.XtraTabPage()
        Me.AP_ucSetup1 = New Welvotro.AD.AP_ucSetup()
        Me.pageCL = New DevExpress.XtraTab.XtraTabPage()
        Me.CL_ucSetup1 = New Welvotro.AD.CL_ucSetup()
        Me.pageCB = New DevExpress.XtraTab.XtraTabPage()
        Me.CB_ucSetup1 = New Welvotro.AD.CB_ucSetup()
        Me.pageIM = New DevExpress.XtraTab.XtraTabPage()
        Me.IM_ucSetup1 = New Welvotro.AD.IM_ucSetup()
        Me.pagePM = New DevExpress.XtraTab.XtraTabPage()
        Me.PM_ucSetup1 = New Welvotro.AD.PM_ucSetup()
        Me.pageSM = New DevExpress.XtraTab.XtraTabPage()
        Me.SM_ucSetup1 = New Welvotro.AD.SM_ucSetup()
        Me.pageMM = New DevExpress.XtraTab.XtraTabPage()
        Me.MM_ucSetup1 = New Welvotro.AD.MM_ucSetup()
        Me.pageOM = New DevExpress.XtraTab.XtraTabPage()
        Me.OM_ucSetup1 = New Welvotro.AD.OM_ucSetup()
        Me.pageHR = New DevExpress.XtraTab.XtraTabPage()
        Me.HR_ucSetup1 = New Welvotro.AD.HR_ucSetup()
        Me.pageOther = New DevExpress.XtraTab.XtraTabPage()
        Me.OT_ucSetup1 = New Welvotro.AD.OT_ucSetup()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.tabSetup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSetup.SuspendLayout()
        Me.pageAP.SuspendLayout()
        Me.pageCL.SuspendLayout()
        Me.pageCB.SuspendLayout()
        Me.pageIM.SuspendLayout()
        Me.pagePM.SuspendLayout()
        Me.pageSM.SuspendLayout()
        Me.pageMM.SuspendLayout()
        Me.pageOM.SuspendLayout()
        Me.pageHR.SuspendLayout()
        Me.pageOther.SuspendLayout()
        Me.SuspendLayout()
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText = "Thêm"
        Me.JS_ActionBar1.AddVisible = False
        Me.JS_ActionBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_ActionBar1.Appearance.Options.UseFont = True
        Me.JS_ActionBar1.CloseEnable = True
        Me.JS_ActionBar1.CloseImage = CType(resources.GetObject("JS_ActionBar1.CloseImage"), System.Drawing.Image)
        Me.JS_ActionBar1.CloseText = "Đóng"
        Me.JS_ActionBar1.CloseVisible = True
        Me.JS_ActionBar1.DataSource = Nothing
        Me.JS_ActionBar1.DelEnable = True
        Me.JS_ActionBar1.DelImage = CType(resources.GetObject("JS_ActionBar1.DelImage"), System.Drawing.Image)
        Me.JS_ActionBar1.DelText = "Xóa"
        Me.JS_ActionBar1.DelVisible = False
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsAllow = False
        Me.JS_ActionBar1.IsLockControl = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 520)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = False
        Me.JS_ActionBar1.Position = -1
        Me.JS_ActionBar1.PositionOld = 0
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText = "Lưu"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(1078, 38)
        Me.JS_ActionBar1.TabIndex = 0
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'tabSetup
        '
        Me.tabSetup.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabSetup.Appearance.Options.UseFont = True
        Me.tabSetup.AppearancePage.Header.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabSetup.AppearancePage.Header.Options.UseFont = True
        Me.tabSetup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabSetup.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Left
        Me.tabSetup.HeaderOrientation = DevExpress.XtraTab.TabOrientation.Horizontal
        Me.tabSetup.Location = New System.Drawing.Point(3, 3)
        Me.tabSetup.Name = "tabSetup"
        Me.tabSetup.SelectedTabPage = Me.pageAP
        Me.tabSetup.Size = New System.Drawing.Size(1078, 512)
        Me.tabSetup.TabIndex = 0
        Me.tabSetup.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageAP, Me.pageCL, Me.pageCB, Me.pageIM, Me.pagePM, Me.pageSM, Me.pageMM, Me.pageOM, Me.pageHR, Me.pageOther})
        '
        'pageAP
        '
        Me.pageAP.Controls.Add(Me.AP_ucSetup1)
        Me.pageAP.Name = "pageAP"
        Me.pageAP.Size = New System.Drawing.Size(968, 506)
        Me.pageAP.Tag = "Common config"
        Me.pageAP.Text = "Thông số chung"
        '
        'AP_ucSetup1
        '
        Me.AP_ucSetup1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AP_ucSetup1.Location = New System.Drawing.Point(0, 0)
        Me.AP_ucSetup1.Name = "AP_ucSetup1"
        Me.AP_ucSetup1.Size = New System.Drawing.Size(968, 506)
        Me.AP_ucSetup1.TabIndex = 0
        '
        'pageCL
        '
        Me.pageCL.Controls.Add(Me.CL_ucSetup1)
        Me.pageCL.Name = "pageCL"
        Me.pageCL.Size = New System.Drawing.Size(968, 506)
        Me.pageCL.Tag = "Common list"
        Me.pageCL.Text = "Danh mục"
        '
        'CL_ucSetup1
        '
        Me.CL_ucSetup1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CL_ucSetup1.Location = New System.Drawing.Point(0, 0)
        Me.CL_ucSetup1.Name = "CL_ucSetup1"
        Me.CL_ucSetup1.Size = New System.Drawing.Size(968, 506)
        Me.CL_ucSetup1.TabIndex = 0
        '
        'pageCB
        '
        Me.pageCB.Controls.Add(Me.CB_ucSetup1)
        Me.pageCB.Name = "pageCB"
        Me.pageCB.Size = New System.Drawing.Size(968, 506)
        Me.pageCB.Tag = "Cash && Debt"
        Me.pageCB.Text = "Tiền && Công nợ"
        '
        'CB_ucSetup1
        '
        Me.CB_ucSetup1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CB_ucSetup1.Location = New System.Drawing.Point(0, 0)
        Me.CB_ucSetup1.Name = "CB_ucSetup1"
        Me.CB_ucSetup1.Size = New System.Drawing.Size(968, 506)
        Me.CB_ucSetup1.TabIndex = 0
        '
        'pageIM
        '
        Me.pageIM.Controls.Add(Me.IM_ucSetup1)
        Me.pageIM.Name = "pageIM"
        Me.pageIM.Size = New System.Drawing.Size(968, 506)
        Me.pageIM.Tag = "Inventory"
        Me.pageIM.Text = "Hàng tồn kho"
        '
        'IM_ucSetup1
        '
        Me.IM_ucSetup1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IM_ucSetup1.Location = New System.Drawing.Point(0, 0)
        Me.IM_ucSetup1.Name = "IM_ucSetup1"
        Me.IM_ucSetup1.Size = New System.Drawing.Size(968, 506)
        Me.IM_ucSetup1.TabIndex = 0
        '
        'pagePM
        '
        Me.pagePM.Controls.Add(Me.PM_ucSetup1)
        Me.pagePM.Name = "pagePM"
        Me.pagePM.Size = New System.Drawing.Size(968, 506)
        Me.pagePM.Tag = "Purchase"
        Me.pagePM.Text = "Mua hàng"
        '
        'PM_ucSetup1
        '
        Me.PM_ucSetup1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PM_ucSetup1.Location = New System.Drawing.Point(0, 0)
        Me.PM_ucSetup1.Name = "PM_ucSetup1"
        Me.PM_ucSetup1.Size = New System.Drawing.Size(968, 506)
        Me.PM_ucSetup1.TabIndex = 0
        '
        'pageSM
        '
        Me.pageSM.Controls.Add(Me.SM_ucSetup1)
        Me.pageSM.Name = "pageSM"
        Me.pageSM.Size = New System.Drawing.Size(968, 506)
        Me.pageSM.Tag = "Sales"
        Me.pageSM.Text = "Bán hàng"
        '
        'SM_ucSetup1
        '
        Me.SM_ucSetup1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SM_ucSetup1.Location = New System.Drawing.Point(0, 0)
        Me.SM_ucSetup1.Name = "SM_ucSetup1"
        Me.SM_ucSetup1.Size = New System.Drawing.Size(968, 506)
        Me.SM_ucSetup1.TabIndex = 0
        '
        'pageMM
        '
        Me.pageMM.Controls.Add(Me.MM_ucSetup1)
        Me.pageMM.Name = "pageMM"
        Me.pageMM.Size = New System.Drawing.Size(968, 506)
        Me.pageMM.Tag = "Manufacture"
        Me.pageMM.Text = "Sản xuất"
        '
        'MM_ucSetup1
        '
        Me.MM_ucSetup1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MM_ucSetup1.Location = New System.Drawing.Point(0, 0)
        Me.MM_ucSetup1.Name = "MM_ucSetup1"
        Me.MM_ucSetup1.Size = New System.Drawing.Size(968, 506)
        Me.MM_ucSetup1.TabIndex = 0
        '
        'pageOM
        '
        Me.pageOM.Controls.Add(Me.OM_ucSetup1)
        Me.pageOM.Name = "pageOM"
        Me.pageOM.Size = New System.Drawing.Size(968, 506)
        Me.pageOM.Tag = "Outside process"
        Me.pageOM.Text = "Gia công"
        '
        'OM_ucSetup1
        '
        Me.OM_ucSetup1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OM_ucSetup1.Location = New System.Drawing.Point(0, 0)
        Me.OM_ucSetup1.Name = "OM_ucSetup1"
        Me.OM_ucSetup1.Size = New System.Drawing.Size(968, 506)
        Me.OM_ucSetup1.TabIndex = 0
        '
        'pageHR
        '
        Me.pageHR.Controls.Add(Me.HR_ucSetup1)
        Me.pageHR.Name = "pageHR"
        Me.pageHR.Size = New System.Drawing.Size(968, 506)
        Me.pageHR.Tag = "Human resource"
        Me.pageHR.Text = "Nhân sự"
        '
        'HR_ucSetup1
        '
        Me.HR_ucSetup1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HR_ucSetup1.Location = New System.Drawing.Point(0, 0)
        Me.HR_ucSetup1.Name = "HR_ucSetup1"
        Me.HR_ucSetup1.Size = New System.Drawing.Size(968, 506)
        Me.HR_ucSetup1.TabIndex = 0
        '
        'pageOther
        '
        Me.pageOther.Controls.Add(Me.OT_ucSetup1)
        Me.pageOther.Name = "pageOther"
        Me.pageOther.Size = New System.Drawing.Size(968, 506)
        Me.pageOther.Tag = "Other"
        Me.pageOther.Text = "Phân hệ khác"
        '
        'OT_ucSetup1
        '
        Me.OT_ucSetup1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OT_ucSetup1.Location = New System.Drawing.Point(0, 0)
        Me.OT_ucSetup1.Name = "OT_ucSetup1"
        Me.OT_ucSetup1.Size = New System.Drawing.Size(968, 506)
        Me.OT_ucSetup1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label1.Location = New System.Drawing.Point(3, 515)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1078, 5)
        Me.Label1.TabIndex = 2
        '
        'AP_frmSetup
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 561)
        Me.Controls.Add(Me.tabSetup)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.IsShowed = False
        Me.Name = "AP_frmSetup"
        Me.Text = "Thiết lập thông số"
        CType(Me.tabSetup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSetup.ResumeLayout(False)
        Me.pageAP.ResumeLayout(False)
        Me.pageCL.ResumeLayout(False)
        Me.pageCB.ResumeLayout(False)
        Me.pageIM.ResumeLayout(False)
        Me.pagePM.ResumeLayout(False)
        Me.pageSM.ResumeLayout(False)
        Me.pageMM.ResumeLayout(False)
        Me.pageOM.ResumeLayout(False)
        Me.pageHR.ResumeLayout(False)
        Me.pageOther.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents tabSetup As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageAP As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents pageCL As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pageCB As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents pageIM As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents pagePM As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents pageSM As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents pageMM As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents pageOM As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents pageOther As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents MM_ucSetup1 As Welvotro.AD.MM_ucSetup
    Friend WithEvents OM_ucSetup1 As Welvotro.AD.OM_ucSetup
    Friend WithEvents AP_ucSetup1 As Welvotro.AD.AP_ucSetup
    Friend WithEvents CL_ucSetup1 As Welvotro.AD.CL_ucSetup
    Friend WithEvents CB_ucSetup1 As Welvotro.AD.CB_ucSetup
    Friend WithEvents IM_ucSetup1 As Welvotro.AD.IM_ucSetup
    Friend WithEvents PM_ucSetup1 As Welvotro.AD.PM_ucSetup
    Friend WithEvents SM_ucSetup1 As Welvotro.AD.SM_ucSetup
    Friend WithEvents OT_ucSetup1 As Welvotro.AD.OT_ucSetup
    Friend WithEvents pageHR As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents HR_ucSetup1 As Welvotro.AD.HR_ucSetup
End Class
