Imports Welvotro.CL
Imports Welvotro.Libs
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HS_frmAdvance_Calc
    Inherits JS_Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HS_frmAdvance_Calc))
        Me.pnlGroup = New Welvotro.Libs.JS_PanelControl()
        Me.AP_Depart = New Welvotro.AP.AP_PrintListed()
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.AP_Branch1 = New Welvotro.AP.AP_Branch()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.chkBSC = New Welvotro.Libs.JS_CheckBox()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.nudAdvDec = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.nudAdvPer = New Welvotro.Libs.JS_CalcEdit()
        Me.cldDate = New Welvotro.Libs.JS_DateEdit()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.chkOT = New Welvotro.Libs.JS_CheckBox()
        Me.chkOA = New Welvotro.Libs.JS_CheckBox()
        Me.chkOS = New Welvotro.Libs.JS_CheckBox()
        Me.AP_PeriodDate1 = New Welvotro.AP.AP_PeriodDate()
        CType(Me.pnlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlGroup.SuspendLayout()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.chkBSC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAdvDec.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAdvPer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkOT.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkOA.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkOS.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlGroup
        '
        Me.pnlGroup.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnlGroup.Controls.Add(Me.AP_Depart)
        Me.pnlGroup.Controls.Add(Me.JS_PrintBar1)
        Me.pnlGroup.Controls.Add(Me.AP_Branch1)
        Me.pnlGroup.Controls.Add(Me.JS_Label1)
        Me.pnlGroup.Controls.Add(Me.JS_GroupControl1)
        Me.pnlGroup.Controls.Add(Me.AP_PeriodDate1)
        Me.pnlGroup.IsCanEdit = False
        Me.pnlGroup.Location = New System.Drawing.Point(48, 12)
        Me.pnlGroup.Name = "pnlGroup"
        Me.pnlGroup.Size = New System.Drawing.Size(411, 368)
        Me.pnlGroup.TabIndex = 0
        Me.pnlGroup.Value = CType(0, Byte)
        '
        'AP_Depart
        '
        Me.AP_Depart.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_Depart.Appearance.Options.UseFont = True
        Me.AP_Depart.ButtonChecked = False
        Me.AP_Depart.ButtonVisible = False
        Me.AP_Depart.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Depart.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_Depart.IsAllowListed = True
        Me.AP_Depart.Location = New System.Drawing.Point(0, 268)
        Me.AP_Depart.Name = "AP_Depart"
        Me.AP_Depart.Size = New System.Drawing.Size(411, 56)
        Me.AP_Depart.TabIndex = 3
        Me.AP_Depart.Text1Name = "Chọn Bộ phận:"
        Me.AP_Depart.Text1Title = "Bộ phận"
        Me.AP_Depart.Text2Name = Nothing
        Me.AP_Depart.Text2Title = Nothing
        '
        'JS_PrintBar1
        '
        Me.JS_PrintBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_PrintBar1.Appearance.Options.UseFont = True
        Me.JS_PrintBar1.CloseEnable = True
        Me.JS_PrintBar1.CloseImage = CType(resources.GetObject("JS_PrintBar1.CloseImage"), System.Drawing.Image)
        Me.JS_PrintBar1.CloseText1 = "Đóng"
        Me.JS_PrintBar1.CloseText2 = "Close"
        Me.JS_PrintBar1.CloseVisible = True
        Me.JS_PrintBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_PrintBar1.GridEnable = True
        Me.JS_PrintBar1.GridImage = CType(resources.GetObject("JS_PrintBar1.GridImage"), System.Drawing.Image)
        Me.JS_PrintBar1.GridText1 = "Xem lưới"
        Me.JS_PrintBar1.GridText2 = "Grid"
        Me.JS_PrintBar1.GridVisible = False
        Me.JS_PrintBar1.Location = New System.Drawing.Point(0, 330)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotText2 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = False
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintImage = Global.Welvotro.HS.My.Resources.Resources.Notes2
        Me.JS_PrintBar1.PrintText1 = "Thực hiện"
        Me.JS_PrintBar1.PrintText2 = "Execute"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(411, 38)
        Me.JS_PrintBar1.TabIndex = 4
        '
        'AP_Branch1
        '
        Me.AP_Branch1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_Branch1.Appearance.Options.UseFont = True
        Me.AP_Branch1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Branch1.IsBranch = True
        Me.AP_Branch1.IsBranchEnable = False
        Me.AP_Branch1.Location = New System.Drawing.Point(0, 188)
        Me.AP_Branch1.Name = "AP_Branch1"
        Me.AP_Branch1.Size = New System.Drawing.Size(411, 80)
        Me.AP_Branch1.TabIndex = 2
        Me.AP_Branch1.TextCheck = "Xử lý công riêng từng đơn vị"
        Me.AP_Branch1.TextName = "Chọn đơn vị:"
        Me.AP_Branch1.TextTitle = "Đơn vị"
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.JS_Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_Label1.Location = New System.Drawing.Point(0, 186)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(411, 2)
        Me.JS_Label1.TabIndex = 5
        Me.JS_Label1.Text1 = Nothing
        Me.JS_Label1.Text2 = Nothing
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Controls.Add(Me.chkBSC)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label3)
        Me.JS_GroupControl1.Controls.Add(Me.nudAdvDec)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label4)
        Me.JS_GroupControl1.Controls.Add(Me.nudAdvPer)
        Me.JS_GroupControl1.Controls.Add(Me.cldDate)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label2)
        Me.JS_GroupControl1.Controls.Add(Me.chkOT)
        Me.JS_GroupControl1.Controls.Add(Me.chkOA)
        Me.JS_GroupControl1.Controls.Add(Me.chkOS)
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(0, 58)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(411, 128)
        Me.JS_GroupControl1.TabIndex = 1
        Me.JS_GroupControl1.Text = "Tùy chọn"
        Me.JS_GroupControl1.Text1 = Nothing
        Me.JS_GroupControl1.Text2 = Nothing
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'chkBSC
        '
        Me.chkBSC.EnterMoveNextControl = True
        Me.chkBSC.IsCanEdit = False
        Me.chkBSC.Location = New System.Drawing.Point(15, 96)
        Me.chkBSC.Name = "chkBSC"
        Me.chkBSC.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBSC.Properties.Appearance.Options.UseFont = True
        Me.chkBSC.Properties.AutoHeight = False
        Me.chkBSC.Properties.AutoWidth = True
        Me.chkBSC.Properties.Caption = "Lương BSC"
        Me.chkBSC.Size = New System.Drawing.Size(82, 27)
        Me.chkBSC.TabIndex = 9
        Me.chkBSC.Text1 = Nothing
        Me.chkBSC.Text2 = Nothing
        Me.chkBSC.Value = 0
        '
        'JS_Label3
        '
        Me.JS_Label3.Location = New System.Drawing.Point(175, 79)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(53, 14)
        Me.JS_Label3.TabIndex = 7
        Me.JS_Label3.Text = "Làm tròn:"
        Me.JS_Label3.Text1 = Nothing
        Me.JS_Label3.Text2 = Nothing
        '
        'nudAdvDec
        '
        Me.nudAdvDec.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudAdvDec.EnterMoveNextControl = True
        Me.nudAdvDec.FormatString = "N0"
        Me.nudAdvDec.IsCanEdit = True
        Me.nudAdvDec.Location = New System.Drawing.Point(248, 76)
        Me.nudAdvDec.MaxValue = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudAdvDec.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudAdvDec.Name = "nudAdvDec"
        Me.nudAdvDec.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudAdvDec.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudAdvDec.Properties.Appearance.Options.UseFont = True
        Me.nudAdvDec.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudAdvDec.Properties.DisplayFormat.FormatString = "N0"
        Me.nudAdvDec.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudAdvDec.Properties.EditFormat.FormatString = "N0"
        Me.nudAdvDec.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudAdvDec.Properties.ShowCloseButton = True
        Me.nudAdvDec.Size = New System.Drawing.Size(60, 20)
        Me.nudAdvDec.TabIndex = 8
        Me.nudAdvDec.ToolTip = "Làm tròn lương tạm ứng" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "0- Làm tròn đến hàng đơn vị" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1- Làm tròn đến" & _
    " hàng chục" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2- Làm tròn đến hàng trăm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3- Làm tròn đến" & _
    " hàng nghìn" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4- Làm tròn đến hàng chục nghìn"
        '
        'JS_Label4
        '
        Me.JS_Label4.Location = New System.Drawing.Point(175, 56)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(70, 14)
        Me.JS_Label4.TabIndex = 5
        Me.JS_Label4.Text = "% Tạm ứng:"
        Me.JS_Label4.Text1 = Nothing
        Me.JS_Label4.Text2 = Nothing
        '
        'nudAdvPer
        '
        Me.nudAdvPer.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudAdvPer.EnterMoveNextControl = True
        Me.nudAdvPer.FormatString = "N1"
        Me.nudAdvPer.IsCanEdit = True
        Me.nudAdvPer.Location = New System.Drawing.Point(248, 53)
        Me.nudAdvPer.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudAdvPer.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudAdvPer.Name = "nudAdvPer"
        Me.nudAdvPer.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudAdvPer.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudAdvPer.Properties.Appearance.Options.UseFont = True
        Me.nudAdvPer.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudAdvPer.Properties.DisplayFormat.FormatString = "N1"
        Me.nudAdvPer.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudAdvPer.Properties.EditFormat.FormatString = "N1"
        Me.nudAdvPer.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudAdvPer.Properties.ShowCloseButton = True
        Me.nudAdvPer.Size = New System.Drawing.Size(60, 20)
        Me.nudAdvPer.TabIndex = 6
        Me.nudAdvPer.ToolTip = "% tạm ứng"
        '
        'cldDate
        '
        Me.cldDate.EditValue = Nothing
        Me.cldDate.EnterMoveNextControl = True
        Me.cldDate.IsCanEdit = False
        Me.cldDate.Location = New System.Drawing.Point(248, 30)
        Me.cldDate.Name = "cldDate"
        Me.cldDate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldDate.Properties.Appearance.Options.UseFont = True
        Me.cldDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDate.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldDate.Size = New System.Drawing.Size(100, 20)
        Me.cldDate.TabIndex = 4
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(159, 33)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(83, 14)
        Me.JS_Label2.TabIndex = 3
        Me.JS_Label2.Text = "Tính đến ngày:"
        Me.JS_Label2.Text1 = Nothing
        Me.JS_Label2.Text2 = Nothing
        '
        'chkOT
        '
        Me.chkOT.EnterMoveNextControl = True
        Me.chkOT.IsCanEdit = False
        Me.chkOT.Location = New System.Drawing.Point(15, 73)
        Me.chkOT.Name = "chkOT"
        Me.chkOT.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOT.Properties.Appearance.Options.UseFont = True
        Me.chkOT.Properties.AutoHeight = False
        Me.chkOT.Properties.AutoWidth = True
        Me.chkOT.Properties.Caption = "Lương phụ trội"
        Me.chkOT.Size = New System.Drawing.Size(104, 27)
        Me.chkOT.TabIndex = 2
        Me.chkOT.Text1 = Nothing
        Me.chkOT.Text2 = Nothing
        Me.chkOT.Value = 0
        '
        'chkOA
        '
        Me.chkOA.EditValue = True
        Me.chkOA.EnterMoveNextControl = True
        Me.chkOA.IsCanEdit = False
        Me.chkOA.Location = New System.Drawing.Point(15, 50)
        Me.chkOA.Name = "chkOA"
        Me.chkOA.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOA.Properties.Appearance.Options.UseFont = True
        Me.chkOA.Properties.AutoHeight = False
        Me.chkOA.Properties.AutoWidth = True
        Me.chkOA.Properties.Caption = "Lương ngoài giờ"
        Me.chkOA.Size = New System.Drawing.Size(110, 27)
        Me.chkOA.TabIndex = 1
        Me.chkOA.Text1 = Nothing
        Me.chkOA.Text2 = Nothing
        Me.chkOA.Value = 0
        '
        'chkOS
        '
        Me.chkOS.EditValue = True
        Me.chkOS.EnterMoveNextControl = True
        Me.chkOS.IsCanEdit = False
        Me.chkOS.Location = New System.Drawing.Point(15, 27)
        Me.chkOS.Name = "chkOS"
        Me.chkOS.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOS.Properties.Appearance.Options.UseFont = True
        Me.chkOS.Properties.AutoHeight = False
        Me.chkOS.Properties.AutoWidth = True
        Me.chkOS.Properties.Caption = "Lương trong giờ"
        Me.chkOS.Size = New System.Drawing.Size(111, 27)
        Me.chkOS.TabIndex = 0
        Me.chkOS.Text1 = Nothing
        Me.chkOS.Text2 = Nothing
        Me.chkOS.Value = 0
        '
        'AP_PeriodDate1
        '
        Me.AP_PeriodDate1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_PeriodDate1.Appearance.Options.UseFont = True
        Me.AP_PeriodDate1.Date1Enable = False
        Me.AP_PeriodDate1.Date2Enable = False
        Me.AP_PeriodDate1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_PeriodDate1.iPeriodic = CType(1, Byte)
        Me.AP_PeriodDate1.iRange = CType(2, Byte)
        Me.AP_PeriodDate1.Location = New System.Drawing.Point(0, 0)
        Me.AP_PeriodDate1.Name = "AP_PeriodDate1"
        Me.AP_PeriodDate1.PeriodIDEnable = True
        Me.AP_PeriodDate1.Size = New System.Drawing.Size(411, 58)
        Me.AP_PeriodDate1.TabIndex = 0
        '
        'HS_frmAdvance_Calc
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(505, 402)
        Me.Controls.Add(Me.pnlGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "HS_frmAdvance_Calc"
        Me.Text = "Tạm ứng lương"
        Me.Text2 = "Calc advance salary"
        CType(Me.pnlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlGroup.ResumeLayout(False)
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        Me.JS_GroupControl1.PerformLayout()
        CType(Me.chkBSC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAdvDec.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAdvPer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkOT.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkOA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkOS.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlGroup As Welvotro.Libs.JS_PanelControl
    Friend WithEvents AP_Branch1 As Welvotro.AP.AP_Branch
    Friend WithEvents AP_PeriodDate1 As Welvotro.AP.AP_PeriodDate
    Friend WithEvents JS_PrintBar1 As Welvotro.Libs.JS_PrintBar
    Friend WithEvents AP_Depart As Welvotro.AP.AP_PrintListed
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_GroupControl1 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents chkOT As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkOA As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkOS As Welvotro.Libs.JS_CheckBox
    Friend WithEvents cldDate As Welvotro.Libs.JS_DateEdit
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
    Friend WithEvents nudAdvDec As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label4 As Welvotro.Libs.JS_Label
    Friend WithEvents nudAdvPer As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents chkBSC As Welvotro.Libs.JS_CheckBox
End Class
