<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AP_frmDemo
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
        Me.components = New System.ComponentModel.Container()
        Me.JS_Search1 = New Welvotro.Libs.JS_Search()
        Me.JS_Search1View = New Welvotro.Libs.JS_GridView()
        Me.btnExcel = New Welvotro.Libs.JS_Button()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.JS_GridControl1 = New Welvotro.Libs.JS_GridControl()
        Me.JS_GridView1 = New Welvotro.Libs.JS_GridView()
        Me.JS_RadioGroup1 = New Welvotro.Libs.JS_RadioGroup()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.JS_CalcEdit1 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Button1 = New Welvotro.Libs.JS_Button()
        Me.JS_MemoText1 = New Welvotro.Libs.JS_MemoText()
        Me.btnApiSF = New Welvotro.Libs.JS_Button()
        CType(Me.JS_Search1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_Search1View, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_RadioGroup1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_CalcEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_MemoText1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_Search1
        '
        Me.JS_Search1.EnterMoveNextControl = True
        Me.JS_Search1.IsCanEdit = False
        Me.JS_Search1.IsMenuHide = False
        Me.JS_Search1.Location = New System.Drawing.Point(660, 26)
        Me.JS_Search1.Name = "JS_Search1"
        Me.JS_Search1.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.JS_Search1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.JS_Search1.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.JS_Search1.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.JS_Search1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.JS_Search1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.JS_Search1.Properties.NullText = ""
        Me.JS_Search1.Properties.PopupView = Me.JS_Search1View
        Me.JS_Search1.Properties.ShowClearButton = False
        Me.JS_Search1.Properties.ShowNullValuePrompt = DevExpress.XtraEditors.ShowNullValuePromptOptions.EmptyValue Or DevExpress.XtraEditors.ShowNullValuePromptOptions.EditorReadOnly
        Me.JS_Search1.Properties.ValidateOnEnterKey = True
        Me.JS_Search1.Size = New System.Drawing.Size(100, 20)
        Me.JS_Search1.TabIndex = 4
        '
        'JS_Search1View
        '
        Me.JS_Search1View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.JS_Search1View.Name = "JS_Search1View"
        Me.JS_Search1View.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.JS_Search1View.OptionsView.ShowGroupPanel = False
        '
        'btnExcel
        '
        Me.btnExcel.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExcel.Appearance.Options.UseFont = True
        Me.btnExcel.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnExcel.IsCanEdit = False
        Me.btnExcel.Location = New System.Drawing.Point(660, 52)
        Me.btnExcel.MenuStrip = Nothing
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(135, 23)
        Me.btnExcel.TabIndex = 5
        Me.btnExcel.Text = "Import Excel"
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(564, 29)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(90, 14)
        Me.JS_Label1.TabIndex = 6
        Me.JS_Label1.Text = "Tạo cols cho slk:"
        '
        'JS_GridControl1
        '
        Me.JS_GridControl1.Location = New System.Drawing.Point(254, 155)
        Me.JS_GridControl1.MainView = Me.JS_GridView1
        Me.JS_GridControl1.Name = "JS_GridControl1"
        Me.JS_GridControl1.Size = New System.Drawing.Size(400, 200)
        Me.JS_GridControl1.TabIndex = 7
        Me.JS_GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.JS_GridView1})
        '
        'JS_GridView1
        '
        Me.JS_GridView1.GridControl = Me.JS_GridControl1
        Me.JS_GridView1.Name = "JS_GridView1"
        '
        'JS_RadioGroup1
        '
        Me.JS_RadioGroup1.EditValue = CType(0S, Short)
        Me.JS_RadioGroup1.EnterMoveNextControl = True
        Me.JS_RadioGroup1.IsCanEdit = False
        Me.JS_RadioGroup1.Location = New System.Drawing.Point(221, 371)
        Me.JS_RadioGroup1.Name = "JS_RadioGroup1"
        Me.JS_RadioGroup1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_RadioGroup1.Properties.Appearance.Options.UseFont = True
        Me.JS_RadioGroup1.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.JS_RadioGroup1.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.JS_RadioGroup1.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Item 1"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Item 2"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Item 3")})
        Me.JS_RadioGroup1.Size = New System.Drawing.Size(388, 31)
        Me.JS_RadioGroup1.TabIndex = 8
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(221, 52)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(28, 13)
        Me.JS_Label2.TabIndex = 9
        Me.JS_Label2.Text = "Size 8"
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(221, 80)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(25, 11)
        Me.JS_Label3.TabIndex = 10
        Me.JS_Label3.Text = "Size 7"
        '
        'JS_CalcEdit1
        '
        Me.JS_CalcEdit1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.JS_CalcEdit1.EnterMoveNextControl = True
        Me.JS_CalcEdit1.FormatString = "N2"
        Me.JS_CalcEdit1.IsCanEdit = False
        Me.JS_CalcEdit1.Location = New System.Drawing.Point(875, 22)
        Me.JS_CalcEdit1.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.JS_CalcEdit1.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.JS_CalcEdit1.Name = "JS_CalcEdit1"
        Me.JS_CalcEdit1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.JS_CalcEdit1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_CalcEdit1.Properties.Appearance.Options.UseFont = True
        Me.JS_CalcEdit1.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.JS_CalcEdit1.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.JS_CalcEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.JS_CalcEdit1.Properties.DisplayFormat.FormatString = "N2"
        Me.JS_CalcEdit1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.JS_CalcEdit1.Properties.EditFormat.FormatString = "N2"
        Me.JS_CalcEdit1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.JS_CalcEdit1.Properties.ShowCloseButton = True
        Me.JS_CalcEdit1.Size = New System.Drawing.Size(100, 20)
        Me.JS_CalcEdit1.TabIndex = 11
        '
        'JS_Button1
        '
        Me.JS_Button1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Button1.Appearance.Options.UseFont = True
        Me.JS_Button1.IsCanEdit = False
        Me.JS_Button1.Location = New System.Drawing.Point(875, 52)
        Me.JS_Button1.MenuStrip = Nothing
        Me.JS_Button1.Name = "JS_Button1"
        Me.JS_Button1.Size = New System.Drawing.Size(135, 23)
        Me.JS_Button1.TabIndex = 12
        Me.JS_Button1.Text = "JS_Button1"
        '
        'JS_MemoText1
        '
        Me.JS_MemoText1.EditValue = ""
        Me.JS_MemoText1.EnterMoveNextControl = True
        Me.JS_MemoText1.IsCanEdit = False
        Me.JS_MemoText1.Location = New System.Drawing.Point(723, 108)
        Me.JS_MemoText1.Name = "JS_MemoText1"
        Me.JS_MemoText1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_MemoText1.Properties.Appearance.Options.UseFont = True
        Me.JS_MemoText1.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.JS_MemoText1.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.JS_MemoText1.Size = New System.Drawing.Size(332, 81)
        Me.JS_MemoText1.TabIndex = 13
        '
        'btnApiSF
        '
        Me.btnApiSF.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnApiSF.Appearance.Options.UseFont = True
        Me.btnApiSF.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnApiSF.IsCanEdit = False
        Me.btnApiSF.Location = New System.Drawing.Point(339, 109)
        Me.btnApiSF.MenuStrip = Nothing
        Me.btnApiSF.Name = "btnApiSF"
        Me.btnApiSF.Size = New System.Drawing.Size(135, 23)
        Me.btnApiSF.TabIndex = 14
        Me.btnApiSF.Text = "Api SF"
        '
        'AP_frmDemo
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1090, 568)
        Me.Controls.Add(Me.btnApiSF)
        Me.Controls.Add(Me.JS_MemoText1)
        Me.Controls.Add(Me.JS_Button1)
        Me.Controls.Add(Me.JS_CalcEdit1)
        Me.Controls.Add(Me.JS_Label3)
        Me.Controls.Add(Me.JS_Label2)
        Me.Controls.Add(Me.JS_RadioGroup1)
        Me.Controls.Add(Me.JS_GridControl1)
        Me.Controls.Add(Me.JS_Label1)
        Me.Controls.Add(Me.btnExcel)
        Me.Controls.Add(Me.JS_Search1)
        Me.Name = "AP_frmDemo"
        Me.Text = "AP_frmDemo"
        CType(Me.JS_Search1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_Search1View, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_RadioGroup1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_CalcEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_MemoText1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents JS_Search1 As Welvotro.Libs.JS_Search
    Friend WithEvents JS_Search1View As Welvotro.Libs.JS_GridView
    Friend WithEvents btnExcel As Welvotro.Libs.JS_Button
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_GridControl1 As Welvotro.Libs.JS_GridControl
    Friend WithEvents JS_GridView1 As Welvotro.Libs.JS_GridView
    Friend WithEvents JS_RadioGroup1 As Welvotro.Libs.JS_RadioGroup
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_CalcEdit1 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Button1 As Welvotro.Libs.JS_Button
    Friend WithEvents JS_MemoText1 As Welvotro.Libs.JS_MemoText
    Friend WithEvents btnApiSF As Welvotro.Libs.JS_Button
End Class
