<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IM_ucSetup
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
        Me.JS_GroupControl3 = New Welvotro.Libs.JS_GroupControl()
        Me.chkIsBranchAvg = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsStoredSS = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsStoredSO = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsEntryTime = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsLockIN = New Welvotro.Libs.JS_CheckBox()
        Me.cmbIEModeID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl14 = New Welvotro.Libs.JS_Label()
        Me.chkIsServiceBal = New Welvotro.Libs.JS_CheckBox()
        Me.dgcSetup = New Welvotro.Libs.JS_GridControl()
        Me.dgvSetup = New Welvotro.Libs.JS_GridView()
        Me.chkIsDenyIBV = New Welvotro.Libs.JS_CheckBox()
        CType(Me.JS_GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl3.SuspendLayout()
        CType(Me.chkIsBranchAvg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsStoredSS.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsStoredSO.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsEntryTime.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsLockIN.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbIEModeID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsServiceBal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcSetup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSetup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsDenyIBV.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_GroupControl3
        '
        Me.JS_GroupControl3.Controls.Add(Me.chkIsDenyIBV)
        Me.JS_GroupControl3.Controls.Add(Me.chkIsBranchAvg)
        Me.JS_GroupControl3.Controls.Add(Me.chkIsStoredSS)
        Me.JS_GroupControl3.Controls.Add(Me.chkIsStoredSO)
        Me.JS_GroupControl3.Controls.Add(Me.chkIsEntryTime)
        Me.JS_GroupControl3.Controls.Add(Me.chkIsLockIN)
        Me.JS_GroupControl3.Controls.Add(Me.cmbIEModeID)
        Me.JS_GroupControl3.Controls.Add(Me.LabelControl14)
        Me.JS_GroupControl3.Controls.Add(Me.chkIsServiceBal)
        Me.JS_GroupControl3.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_GroupControl3.IsCanEdit = False
        Me.JS_GroupControl3.Location = New System.Drawing.Point(0, 0)
        Me.JS_GroupControl3.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.JS_GroupControl3.Name = "JS_GroupControl3"
        Me.JS_GroupControl3.Size = New System.Drawing.Size(1586, 296)
        Me.JS_GroupControl3.TabIndex = 0
        Me.JS_GroupControl3.Text = "Thông số"
        Me.JS_GroupControl3.Value = CType(0, Byte)
        '
        'chkIsBranchAvg
        '
        Me.chkIsBranchAvg.EnterMoveNextControl = True
        Me.chkIsBranchAvg.IsCanEdit = True
        Me.chkIsBranchAvg.Location = New System.Drawing.Point(32, 178)
        Me.chkIsBranchAvg.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.chkIsBranchAvg.Name = "chkIsBranchAvg"
        Me.chkIsBranchAvg.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsBranchAvg.Properties.Appearance.Options.UseFont = True
        Me.chkIsBranchAvg.Properties.AutoHeight = False
        Me.chkIsBranchAvg.Properties.AutoWidth = True
        Me.chkIsBranchAvg.Properties.Caption = "Tính giá thành + giá BQGQ theo Đơn vị"
        Me.chkIsBranchAvg.Size = New System.Drawing.Size(466, 41)
        Me.chkIsBranchAvg.TabIndex = 2
        Me.chkIsBranchAvg.Value = CType(0, Byte)
        '
        'chkIsStoredSS
        '
        Me.chkIsStoredSS.EnterMoveNextControl = True
        Me.chkIsStoredSS.IsCanEdit = True
        Me.chkIsStoredSS.Location = New System.Drawing.Point(539, 62)
        Me.chkIsStoredSS.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.chkIsStoredSS.Name = "chkIsStoredSS"
        Me.chkIsStoredSS.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsStoredSS.Properties.Appearance.Options.UseFont = True
        Me.chkIsStoredSS.Properties.AutoHeight = False
        Me.chkIsStoredSS.Properties.AutoWidth = True
        Me.chkIsStoredSS.Properties.Caption = "Tồn kho theo mã định danh"
        Me.chkIsStoredSS.Size = New System.Drawing.Size(341, 41)
        Me.chkIsStoredSS.TabIndex = 3
        Me.chkIsStoredSS.Value = CType(0, Byte)
        '
        'chkIsStoredSO
        '
        Me.chkIsStoredSO.EnterMoveNextControl = True
        Me.chkIsStoredSO.IsCanEdit = True
        Me.chkIsStoredSO.Location = New System.Drawing.Point(539, 120)
        Me.chkIsStoredSO.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.chkIsStoredSO.Name = "chkIsStoredSO"
        Me.chkIsStoredSO.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsStoredSO.Properties.Appearance.Options.UseFont = True
        Me.chkIsStoredSO.Properties.AutoHeight = False
        Me.chkIsStoredSO.Properties.AutoWidth = True
        Me.chkIsStoredSO.Properties.Caption = "Tồn kho theo đơn hàng (SO)"
        Me.chkIsStoredSO.Size = New System.Drawing.Size(352, 41)
        Me.chkIsStoredSO.TabIndex = 4
        Me.chkIsStoredSO.Value = CType(0, Byte)
        '
        'chkIsEntryTime
        '
        Me.chkIsEntryTime.EnterMoveNextControl = True
        Me.chkIsEntryTime.IsCanEdit = True
        Me.chkIsEntryTime.Location = New System.Drawing.Point(539, 178)
        Me.chkIsEntryTime.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.chkIsEntryTime.Name = "chkIsEntryTime"
        Me.chkIsEntryTime.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsEntryTime.Properties.Appearance.Options.UseFont = True
        Me.chkIsEntryTime.Properties.AutoHeight = False
        Me.chkIsEntryTime.Properties.AutoWidth = True
        Me.chkIsEntryTime.Properties.Caption = "Tồn kho theo thời điểm (ngày:giờ:phút)"
        Me.chkIsEntryTime.Size = New System.Drawing.Size(467, 41)
        Me.chkIsEntryTime.TabIndex = 5
        Me.chkIsEntryTime.Value = CType(0, Byte)
        '
        'chkIsLockIN
        '
        Me.chkIsLockIN.EnterMoveNextControl = True
        Me.chkIsLockIN.IsCanEdit = True
        Me.chkIsLockIN.Location = New System.Drawing.Point(32, 120)
        Me.chkIsLockIN.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.chkIsLockIN.Name = "chkIsLockIN"
        Me.chkIsLockIN.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsLockIN.Properties.Appearance.Options.UseFont = True
        Me.chkIsLockIN.Properties.AutoHeight = False
        Me.chkIsLockIN.Properties.AutoWidth = True
        Me.chkIsLockIN.Properties.Caption = "Cấm sửa số lượng phiếu Nhập điều chuyển"
        Me.chkIsLockIN.Size = New System.Drawing.Size(504, 41)
        Me.chkIsLockIN.TabIndex = 1
        Me.chkIsLockIN.Value = CType(0, Byte)
        '
        'cmbIEModeID
        '
        Me.cmbIEModeID.EditValue = ""
        Me.cmbIEModeID.EnterMoveNextControl = True
        Me.cmbIEModeID.IsCanEdit = True
        Me.cmbIEModeID.IsMenuHide = False
        Me.cmbIEModeID.Location = New System.Drawing.Point(1124, 64)
        Me.cmbIEModeID.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.cmbIEModeID.Name = "cmbIEModeID"
        Me.cmbIEModeID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbIEModeID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbIEModeID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbIEModeID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbIEModeID.Properties.MaxLength = 5
        Me.cmbIEModeID.Properties.NullText = ""
        Me.cmbIEModeID.Size = New System.Drawing.Size(188, 40)
        Me.cmbIEModeID.TabIndex = 7
        Me.cmbIEModeID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl14.Appearance.Options.UseFont = True
        Me.LabelControl14.Location = New System.Drawing.Point(921, 70)
        Me.LabelControl14.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(198, 29)
        Me.LabelControl14.TabIndex = 6
        Me.LabelControl14.Text = "Lý do cân vét kho:"
        '
        'chkIsServiceBal
        '
        Me.chkIsServiceBal.EnterMoveNextControl = True
        Me.chkIsServiceBal.IsCanEdit = True
        Me.chkIsServiceBal.Location = New System.Drawing.Point(32, 62)
        Me.chkIsServiceBal.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.chkIsServiceBal.Name = "chkIsServiceBal"
        Me.chkIsServiceBal.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsServiceBal.Properties.Appearance.Options.UseFont = True
        Me.chkIsServiceBal.Properties.AutoHeight = False
        Me.chkIsServiceBal.Properties.AutoWidth = True
        Me.chkIsServiceBal.Properties.Caption = "In mã dịch vụ lên báo cáo tồn kho"
        Me.chkIsServiceBal.Size = New System.Drawing.Size(411, 41)
        Me.chkIsServiceBal.TabIndex = 0
        Me.chkIsServiceBal.Value = CType(0, Byte)
        '
        'dgcSetup
        '
        Me.dgcSetup.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.dgcSetup.Location = New System.Drawing.Point(388, 336)
        Me.dgcSetup.MainView = Me.dgvSetup
        Me.dgcSetup.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.dgcSetup.Name = "dgcSetup"
        Me.dgcSetup.Size = New System.Drawing.Size(743, 414)
        Me.dgcSetup.TabIndex = 1
        Me.dgcSetup.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvSetup})
        '
        'dgvSetup
        '
        Me.dgvSetup.DetailHeight = 725
        Me.dgvSetup.GridControl = Me.dgcSetup
        Me.dgvSetup.Name = "dgvSetup"
        Me.dgvSetup.OptionsEditForm.PopupEditFormWidth = 1486
        '
        'chkIsDenyIBV
        '
        Me.chkIsDenyIBV.EnterMoveNextControl = True
        Me.chkIsDenyIBV.IsCanEdit = True
        Me.chkIsDenyIBV.Location = New System.Drawing.Point(921, 120)
        Me.chkIsDenyIBV.Margin = New System.Windows.Forms.Padding(6)
        Me.chkIsDenyIBV.Name = "chkIsDenyIBV"
        Me.chkIsDenyIBV.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsDenyIBV.Properties.Appearance.Options.UseFont = True
        Me.chkIsDenyIBV.Properties.AutoHeight = False
        Me.chkIsDenyIBV.Properties.AutoWidth = True
        Me.chkIsDenyIBV.Properties.Caption = "Chặn âm theo Tồn kho tạm tính"
        Me.chkIsDenyIBV.Size = New System.Drawing.Size(385, 41)
        Me.chkIsDenyIBV.TabIndex = 8
        Me.chkIsDenyIBV.ToolTip = "Tồn tạm tính = Tồn thực tế - Giữ hàng (Đơn hàng) chưa giao"
        Me.chkIsDenyIBV.Value = CType(0, Byte)
        '
        'IM_ucSetup
        '
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(13.0!, 29.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dgcSetup)
        Me.Controls.Add(Me.JS_GroupControl3)
        Me.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.Name = "IM_ucSetup"
        Me.Size = New System.Drawing.Size(1586, 822)
        CType(Me.JS_GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl3.ResumeLayout(False)
        Me.JS_GroupControl3.PerformLayout()
        CType(Me.chkIsBranchAvg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsStoredSS.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsStoredSO.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsEntryTime.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLockIN.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbIEModeID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsServiceBal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcSetup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSetup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsDenyIBV.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_GroupControl3 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents cmbIEModeID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl14 As Welvotro.Libs.JS_Label
    Friend WithEvents chkIsServiceBal As Welvotro.Libs.JS_CheckBox
    Friend WithEvents dgcSetup As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvSetup As Welvotro.Libs.JS_GridView
    Friend WithEvents chkIsLockIN As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsEntryTime As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsStoredSS As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsStoredSO As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsBranchAvg As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsDenyIBV As Welvotro.Libs.JS_CheckBox
End Class
