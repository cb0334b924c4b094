<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CL_frmItemGrpV
    Inherits Libs.JS_Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CL_frmItemGrpV))
        Dim EditorButtonImageOptions6 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject10 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject11 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.txtItemGrpID = New Welvotro.Libs.JS_TextBox()
        Me.txtSplitID = New Welvotro.Libs.JS_TextBox()
        Me.txtItemGrpName = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.nudiLen = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtItemGrpID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSplitID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemGrpName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiLen.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText1 = "Thêm"
        Me.JS_ActionBar1.AddText2 = "Add"
        Me.JS_ActionBar1.AddVisible = False
        Me.JS_ActionBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_ActionBar1.Appearance.Options.UseFont = True
        Me.JS_ActionBar1.CloseEnable = True
        Me.JS_ActionBar1.CloseImage = CType(resources.GetObject("JS_ActionBar1.CloseImage"), System.Drawing.Image)
        Me.JS_ActionBar1.CloseText1 = "Đóng"
        Me.JS_ActionBar1.CloseText2 = "Close"
        Me.JS_ActionBar1.CloseVisible = True
        Me.JS_ActionBar1.DelEnable = True
        Me.JS_ActionBar1.DelImage = CType(resources.GetObject("JS_ActionBar1.DelImage"), System.Drawing.Image)
        Me.JS_ActionBar1.DelText1 = "Xóa"
        Me.JS_ActionBar1.DelText2 = "Del"
        Me.JS_ActionBar1.DelVisible = False
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText1 = "Sửa"
        Me.JS_ActionBar1.EditText2 = "Edit"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsAllow = False
        Me.JS_ActionBar1.IsLockControl = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 527)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = False
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText1 = "Xem/In"
        Me.JS_ActionBar1.PrintText2 = "Print"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText1 = "Lưu"
        Me.JS_ActionBar1.SaveText2 = "Save"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(984, 38)
        Me.JS_ActionBar1.TabIndex = 0
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText1 = "Khôi phục"
        Me.JS_ActionBar1.UndoText2 = "UnSave"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(3, 78)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(984, 449)
        Me.dgcList.TabIndex = 1
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.CheckSelection = Nothing
        Me.dgvList.ColumnCheck = CType(resources.GetObject("dgvList.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvList.DeliLocked = CType(0, Byte)
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.GridID = ""
        Me.dgvList.IsCopyRight = False
        Me.dgvList.IsCustomSelection = False
        Me.dgvList.IsEnterFocus = False
        Me.dgvList.IsRowHeader = True
        Me.dgvList.MenuID = ""
        Me.dgvList.MouseMoving = False
        Me.dgvList.Name = "dgvList"
        Me.dgvList.SetFocusCol = CType(0, Byte)
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.txtItemGrpID)
        Me.JS_PanelControl1.Controls.Add(Me.txtSplitID)
        Me.JS_PanelControl1.Controls.Add(Me.txtItemGrpName)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.nudiLen)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(984, 75)
        Me.JS_PanelControl1.TabIndex = 2
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'txtItemGrpID
        '
        Me.txtItemGrpID.EditValue = ""
        Me.txtItemGrpID.Enabled = False
        Me.txtItemGrpID.EnterMoveNextControl = True
        Me.txtItemGrpID.IsASCII = False
        Me.txtItemGrpID.IsCanEdit = False
        Me.txtItemGrpID.Location = New System.Drawing.Point(89, 15)
        Me.txtItemGrpID.Name = "txtItemGrpID"
        Me.txtItemGrpID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemGrpID.Properties.Appearance.Options.UseFont = True
        Me.txtItemGrpID.Size = New System.Drawing.Size(87, 20)
        Me.txtItemGrpID.TabIndex = 25
        '
        'txtSplitID
        '
        Me.txtSplitID.EditValue = ""
        Me.txtSplitID.EnterMoveNextControl = True
        Me.txtSplitID.IsASCII = False
        Me.txtSplitID.IsCanEdit = True
        Me.txtSplitID.Location = New System.Drawing.Point(282, 39)
        Me.txtSplitID.Name = "txtSplitID"
        Me.txtSplitID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSplitID.Properties.Appearance.Options.UseFont = True
        Me.txtSplitID.Properties.MaxLength = 1
        Me.txtSplitID.Size = New System.Drawing.Size(50, 20)
        Me.txtSplitID.TabIndex = 24
        '
        'txtItemGrpName
        '
        Me.txtItemGrpName.EditValue = ""
        Me.txtItemGrpName.Enabled = False
        Me.txtItemGrpName.EnterMoveNextControl = True
        Me.txtItemGrpName.IsASCII = False
        Me.txtItemGrpName.IsCanEdit = False
        Me.txtItemGrpName.Location = New System.Drawing.Point(182, 15)
        Me.txtItemGrpName.Name = "txtItemGrpName"
        Me.txtItemGrpName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemGrpName.Properties.Appearance.Options.UseFont = True
        Me.txtItemGrpName.Size = New System.Drawing.Size(378, 20)
        Me.txtItemGrpName.TabIndex = 23
        '
        'JS_Label3
        '
        Me.JS_Label3.Location = New System.Drawing.Point(182, 42)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(94, 14)
        Me.JS_Label3.TabIndex = 22
        Me.JS_Label3.Text = "Ký tự phân cách:"
        Me.JS_Label3.Text1 = Nothing
        Me.JS_Label3.Text2 = "Separate char:"
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(16, 18)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(67, 14)
        Me.JS_Label2.TabIndex = 21
        Me.JS_Label2.Text = "Nhóm hàng:"
        Me.JS_Label2.Text1 = Nothing
        Me.JS_Label2.Text2 = "Item group:"
        '
        'nudiLen
        '
        Me.nudiLen.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiLen.EnterMoveNextControl = True
        Me.nudiLen.FormatString = "N0"
        Me.nudiLen.IsCanEdit = True
        Me.nudiLen.Location = New System.Drawing.Point(126, 39)
        Me.nudiLen.MaxValue = New Decimal(New Integer() {25, 0, 0, 0})
        Me.nudiLen.MinValue = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudiLen.Name = "nudiLen"
        Me.nudiLen.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiLen.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions6, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject8, SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.nudiLen.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiLen.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiLen.Properties.EditFormat.FormatString = "N0"
        Me.nudiLen.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiLen.Properties.ShowCloseButton = True
        Me.nudiLen.Size = New System.Drawing.Size(50, 20)
        Me.nudiLen.TabIndex = 20
        Me.nudiLen.ToolTip = "Số số lẻ làm tròn cho Đơn vị tính 2"
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(16, 42)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(104, 14)
        Me.JS_Label1.TabIndex = 19
        Me.JS_Label1.Text = "Chiều dài mã hàng:"
        Me.JS_Label1.Text1 = Nothing
        Me.JS_Label1.Text2 = "Length of Item ID:"
        '
        'CL_frmItemGrpV
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(990, 568)
        Me.Controls.Add(Me.dgcList)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Name = "CL_frmItemGrpV"
        Me.Text = "Thiết lập thuộc tính đặt mã"
        Me.Text2 = "Properties for Auto code"
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.txtItemGrpID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSplitID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemGrpName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiLen.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgvList As Libs.JS_GridView
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents txtItemGrpID As Libs.JS_TextBox
    Friend WithEvents txtSplitID As Libs.JS_TextBox
    Friend WithEvents txtItemGrpName As Libs.JS_TextBox
    Friend WithEvents JS_Label3 As Libs.JS_Label
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents nudiLen As Libs.JS_CalcEdit
    Friend WithEvents JS_Label1 As Libs.JS_Label
End Class
