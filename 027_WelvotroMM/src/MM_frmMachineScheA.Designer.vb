<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MM_frmMachineScheA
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
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.btnData = New Welvotro.Libs.JS_Button()
        Me.txtSOList = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.txtMPID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.page1 = New DevExpress.XtraTab.XtraTabPage()
        Me.flpTools = New DevExpress.Utils.FlyoutPanel()
        Me.page2 = New DevExpress.XtraTab.XtraTabPage()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtSOList.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMPID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.page1.SuspendLayout()
        CType(Me.flpTools, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.btnData)
        Me.JS_PanelControl1.Controls.Add(Me.txtSOList)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.txtMPID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(1078, 50)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'btnData
        '
        Me.btnData.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnData.Appearance.Options.UseFont = True
        Me.btnData.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnData.ImageOptions.Image = My.Resources.Resources.apply_16x16
        Me.btnData.IsCanEdit = False
        Me.btnData.Location = New System.Drawing.Point(504, 15)
        Me.btnData.MenuStrip = Nothing
        Me.btnData.Name = "btnData"
        Me.btnData.Size = New System.Drawing.Size(91, 20)
        Me.btnData.TabIndex = 4
        Me.btnData.Text = "Đọc dữ liệu"
        Me.btnData.Text1 = Nothing
        Me.btnData.Text2 = Nothing
        '
        'txtSOList
        '
        Me.txtSOList.EditValue = ""
        Me.txtSOList.Enabled = False
        Me.txtSOList.EnterMoveNextControl = True
        Me.txtSOList.IsASCII = False
        Me.txtSOList.IsCanEdit = False
        Me.txtSOList.Location = New System.Drawing.Point(347, 15)
        Me.txtSOList.Name = "txtSOList"
        Me.txtSOList.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSOList.Properties.Appearance.Options.UseFont = True
        Me.txtSOList.Size = New System.Drawing.Size(150, 20)
        Me.txtSOList.TabIndex = 3
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(284, 18)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(57, 14)
        Me.JS_Label2.TabIndex = 2
        Me.JS_Label2.Text = "Đơn hàng:"
        Me.JS_Label2.Text1 = Nothing
        Me.JS_Label2.Text2 = Nothing
        '
        'txtMPID
        '
        Me.txtMPID.EditValue = ""
        Me.txtMPID.Enabled = False
        Me.txtMPID.EnterMoveNextControl = True
        Me.txtMPID.IsASCII = False
        Me.txtMPID.IsCanEdit = False
        Me.txtMPID.Location = New System.Drawing.Point(128, 15)
        Me.txtMPID.Name = "txtMPID"
        Me.txtMPID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMPID.Properties.Appearance.Options.UseFont = True
        Me.txtMPID.Size = New System.Drawing.Size(150, 20)
        Me.txtMPID.TabIndex = 1
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(12, 18)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(109, 14)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text = "Kế hoạch triển khai:"
        Me.JS_Label1.Text1 = Nothing
        Me.JS_Label1.Text2 = Nothing
        '
        'XtraTabControl1
        '
        EditorButtonImageOptions1.Image = My.Resources.Resources.Left_16x16
        Me.XtraTabControl1.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, EditorButtonImageOptions1, SerializableAppearanceObject1, "Tiện ích", Nothing, Nothing)})
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(3, 53)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.page1
        Me.XtraTabControl1.Size = New System.Drawing.Size(1078, 583)
        Me.XtraTabControl1.TabIndex = 1
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.page1, Me.page2})
        '
        'page1
        '
        Me.page1.Controls.Add(Me.flpTools)
        Me.page1.Name = "page1"
        Me.page1.Size = New System.Drawing.Size(1072, 554)
        Me.page1.Text = "Xem theo Mặt hàng"
        '
        'flpTools
        '
        Me.flpTools.Location = New System.Drawing.Point(732, 54)
        Me.flpTools.Name = "flpTools"
        Me.flpTools.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.BottomLeft
        Me.flpTools.Options.AnimationType = DevExpress.Utils.Win.PopupToolWindowAnimation.Slide
        Me.flpTools.Options.CloseOnOuterClick = True
        Me.flpTools.OwnerControl = Me.XtraTabControl1
        Me.flpTools.ParentForm = Me
        Me.flpTools.Size = New System.Drawing.Size(200, 260)
        Me.flpTools.TabIndex = 1
        '
        'page2
        '
        Me.page2.Name = "page2"
        Me.page2.Size = New System.Drawing.Size(1072, 554)
        Me.page2.Text = "Xem theo Máy chạy"
        '
        'MM_frmMachineScheA
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 639)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Name = "MM_frmMachineScheA"
        Me.Text = "Lịch triển khai kế hoạch"
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.txtSOList.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMPID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.page1.ResumeLayout(False)
        CType(Me.flpTools, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents txtSOList As Libs.JS_TextBox
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents txtMPID As Libs.JS_TextBox
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents page1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents page2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents btnData As Libs.JS_Button
    Friend WithEvents flpTools As DevExpress.Utils.FlyoutPanel
End Class
