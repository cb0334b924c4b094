Partial Class HR_ucSetup
    Inherits DevExpress.XtraEditors.XtraUserControl

    'NOTE: The following procedure is required by the Windows Component Designer
    'It can be modified using the Windows Component Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject10 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject11 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject12 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions4 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject13 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject14 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject15 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject16 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions5 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject17 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject18 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject19 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject20 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions6 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject21 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject22 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject23 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject24 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions7 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject25 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject26 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject27 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject28 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions8 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject29 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject30 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject31 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject32 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions9 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject33 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject34 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject35 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject36 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions10 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject37 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject38 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject39 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject40 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions11 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject41 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject42 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject43 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject44 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions12 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject45 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject46 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject47 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject48 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions13 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject49 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject50 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject51 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject52 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions14 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject53 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject54 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject55 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject56 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions15 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject57 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject58 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject59 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject60 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions16 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject61 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject62 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject63 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject64 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions17 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject65 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject66 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject67 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject68 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions18 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject69 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject70 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject71 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject72 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions19 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject73 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject74 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject75 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject76 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions20 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject77 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject78 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject79 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject80 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions21 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject81 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject82 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject83 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject84 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions22 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject85 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject86 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject87 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject88 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions23 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject89 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject90 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject91 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject92 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions24 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject93 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject94 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject95 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject96 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions25 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject97 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject98 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject99 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject100 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions26 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject101 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject102 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject103 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject104 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions27 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject105 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject106 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject107 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject108 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions28 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject109 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject110 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject111 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject112 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions29 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject113 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject114 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject115 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject116 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.JS_GroupControl8 = New Welvotro.Libs.JS_GroupControl()
        Me.nudMinMinuteT = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label26 = New Welvotro.Libs.JS_Label()
        Me.nudiMultiScan = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label27 = New Welvotro.Libs.JS_Label()
        Me.chkIsCtrlDup = New Welvotro.Libs.JS_CheckBox()
        Me.nudiMethod = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label25 = New Welvotro.Libs.JS_Label()
        Me.chkIsAdj = New Welvotro.Libs.JS_CheckBox()
        Me.nudiItemWork = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label24 = New Welvotro.Libs.JS_Label()
        Me.JS_GroupControl7 = New Welvotro.Libs.JS_GroupControl()
        Me.nudOverHourW = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label16 = New Welvotro.Libs.JS_Label()
        Me.nudOverHourY = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label14 = New Welvotro.Libs.JS_Label()
        Me.nudiSplitOT = New Welvotro.Libs.JS_CalcEdit()
        Me.nudOverHourM = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label15 = New Welvotro.Libs.JS_Label()
        Me.JS_Label12 = New Welvotro.Libs.JS_Label()
        Me.nudOverHourD = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label13 = New Welvotro.Libs.JS_Label()
        Me.JS_GroupControl6 = New Welvotro.Libs.JS_GroupControl()
        Me.nudPercentUF2 = New Welvotro.Libs.JS_CalcEdit()
        Me.nudPercentUF1 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label10 = New Welvotro.Libs.JS_Label()
        Me.nudSalaryMaxUF = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label11 = New Welvotro.Libs.JS_Label()
        Me.JS_GroupControl5 = New Welvotro.Libs.JS_GroupControl()
        Me.nudPercentJL2 = New Welvotro.Libs.JS_CalcEdit()
        Me.nudPercentJL1 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label8 = New Welvotro.Libs.JS_Label()
        Me.nudSalaryMaxJL = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label9 = New Welvotro.Libs.JS_Label()
        Me.JS_GroupControl4 = New Welvotro.Libs.JS_GroupControl()
        Me.nudPercentHI2 = New Welvotro.Libs.JS_CalcEdit()
        Me.nudPercentHI1 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label6 = New Welvotro.Libs.JS_Label()
        Me.nudSalaryMaxHI = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label7 = New Welvotro.Libs.JS_Label()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.nudInsurDay = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_GroupControl2 = New Welvotro.Libs.JS_GroupControl()
        Me.nudPercentSI2 = New Welvotro.Libs.JS_CalcEdit()
        Me.nudPercentSI1 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.nudSalaryMaxSI = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.nudInsurBasic = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.nudiSeniority2 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.nudiSeniority1 = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.dgcSetup = New Welvotro.Libs.JS_GridControl()
        Me.dgvSetup = New Welvotro.Libs.JS_GridView()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.page1 = New DevExpress.XtraTab.XtraTabPage()
        Me.JS_GroupControl10 = New Welvotro.Libs.JS_GroupControl()
        Me.chkIsCtrlOD = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsCtrlOT = New Welvotro.Libs.JS_CheckBox()
        Me.nudOldWoman = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label28 = New Welvotro.Libs.JS_Label()
        Me.nudOldMan = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label29 = New Welvotro.Libs.JS_Label()
        Me.JS_GroupControl9 = New Welvotro.Libs.JS_GroupControl()
        Me.nudScoreStd = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label22 = New Welvotro.Libs.JS_Label()
        Me.nudScoreType = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label23 = New Welvotro.Libs.JS_Label()
        Me.JS_GroupControl3 = New Welvotro.Libs.JS_GroupControl()
        Me.JS_Label21 = New Welvotro.Libs.JS_Label()
        Me.cmbPITAcctID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label20 = New Welvotro.Libs.JS_Label()
        Me.cmbUFAcctID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label19 = New Welvotro.Libs.JS_Label()
        Me.cmbJLAcctID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label18 = New Welvotro.Libs.JS_Label()
        Me.cmbHIAcctID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label17 = New Welvotro.Libs.JS_Label()
        Me.cmbSIAcctID = New Welvotro.Libs.JS_Combo()
        Me.page2 = New DevExpress.XtraTab.XtraTabPage()
        CType(Me.JS_GroupControl8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl8.SuspendLayout()
        CType(Me.nudMinMinuteT.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiMultiScan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsCtrlDup.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiMethod.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsAdj.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiItemWork.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GroupControl7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl7.SuspendLayout()
        CType(Me.nudOverHourW.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOverHourY.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiSplitOT.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOverHourM.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOverHourD.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GroupControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl6.SuspendLayout()
        CType(Me.nudPercentUF2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPercentUF1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSalaryMaxUF.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GroupControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl5.SuspendLayout()
        CType(Me.nudPercentJL2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPercentJL1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSalaryMaxJL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl4.SuspendLayout()
        CType(Me.nudPercentHI2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPercentHI1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSalaryMaxHI.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudInsurDay.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl2.SuspendLayout()
        CType(Me.nudPercentSI2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPercentSI1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSalaryMaxSI.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudInsurBasic.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.nudiSeniority2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiSeniority1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcSetup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSetup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.page1.SuspendLayout()
        CType(Me.JS_GroupControl10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl10.SuspendLayout()
        CType(Me.chkIsCtrlOD.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsCtrlOT.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOldWoman.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOldMan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GroupControl9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl9.SuspendLayout()
        CType(Me.nudScoreStd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudScoreType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl3.SuspendLayout()
        CType(Me.cmbPITAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbUFAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbJLAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbHIAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbSIAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.page2.SuspendLayout()
        Me.SuspendLayout()
        '
        'JS_GroupControl8
        '
        Me.JS_GroupControl8.Controls.Add(Me.nudMinMinuteT)
        Me.JS_GroupControl8.Controls.Add(Me.JS_Label26)
        Me.JS_GroupControl8.Controls.Add(Me.nudiMultiScan)
        Me.JS_GroupControl8.Controls.Add(Me.JS_Label27)
        Me.JS_GroupControl8.Controls.Add(Me.chkIsCtrlDup)
        Me.JS_GroupControl8.Controls.Add(Me.nudiMethod)
        Me.JS_GroupControl8.Controls.Add(Me.JS_Label25)
        Me.JS_GroupControl8.Controls.Add(Me.chkIsAdj)
        Me.JS_GroupControl8.IsCanEdit = False
        Me.JS_GroupControl8.Location = New System.Drawing.Point(618, 219)
        Me.JS_GroupControl8.Name = "JS_GroupControl8"
        Me.JS_GroupControl8.Size = New System.Drawing.Size(244, 156)
        Me.JS_GroupControl8.TabIndex = 8
        Me.JS_GroupControl8.Text = "Xử lý chấm công máy"
        Me.JS_GroupControl8.Value = CType(0, Byte)
        '
        'nudMinMinuteT
        '
        Me.nudMinMinuteT.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudMinMinuteT.EnterMoveNextControl = True
        Me.nudMinMinuteT.FormatString = "N0"
        Me.nudMinMinuteT.IsCanEdit = True
        Me.nudMinMinuteT.Location = New System.Drawing.Point(169, 122)
        Me.nudMinMinuteT.MaxValue = New Decimal(New Integer() {60, 0, 0, 0})
        Me.nudMinMinuteT.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudMinMinuteT.Name = "nudMinMinuteT"
        Me.nudMinMinuteT.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudMinMinuteT.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudMinMinuteT.Properties.Appearance.Options.UseFont = True
        Me.nudMinMinuteT.Properties.Appearance.Options.UseTextOptions = True
        Me.nudMinMinuteT.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.nudMinMinuteT.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear, "", -1, True, False, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudMinMinuteT.Properties.DisplayFormat.FormatString = "N0"
        Me.nudMinMinuteT.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudMinMinuteT.Properties.EditFormat.FormatString = "N0"
        Me.nudMinMinuteT.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudMinMinuteT.Properties.ShowCloseButton = True
        Me.nudMinMinuteT.Size = New System.Drawing.Size(59, 20)
        Me.nudMinMinuteT.TabIndex = 9
        Me.nudMinMinuteT.ToolTip = "Số phút làm tăng ca được tính tối thiểu" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Tăng ca < số này, sẽ không đư" & _
    "ợc tính." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Chỉ áp dụng cho tăng ca Vào sớm, Ra muộn"
        '
        'JS_Label26
        '
        Me.JS_Label26.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label26.Appearance.Options.UseFont = True
        Me.JS_Label26.Location = New System.Drawing.Point(15, 125)
        Me.JS_Label26.Name = "JS_Label26"
        Me.JS_Label26.Size = New System.Drawing.Size(143, 14)
        Me.JS_Label26.TabIndex = 8
        Me.JS_Label26.Text = "Số phút tăng ca tối thiểu:"
        '
        'nudiMultiScan
        '
        Me.nudiMultiScan.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiMultiScan.EnterMoveNextControl = True
        Me.nudiMultiScan.FormatString = "N0"
        Me.nudiMultiScan.IsCanEdit = True
        Me.nudiMultiScan.Location = New System.Drawing.Point(192, 99)
        Me.nudiMultiScan.MaxValue = New Decimal(New Integer() {120, 0, 0, 0})
        Me.nudiMultiScan.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiMultiScan.Name = "nudiMultiScan"
        Me.nudiMultiScan.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiMultiScan.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiMultiScan.Properties.Appearance.Options.UseFont = True
        Me.nudiMultiScan.Properties.Appearance.Options.UseTextOptions = True
        Me.nudiMultiScan.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.nudiMultiScan.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear, "", -1, True, False, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudiMultiScan.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiMultiScan.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiMultiScan.Properties.EditFormat.FormatString = "N0"
        Me.nudiMultiScan.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiMultiScan.Properties.ShowCloseButton = True
        Me.nudiMultiScan.Size = New System.Drawing.Size(36, 20)
        Me.nudiMultiScan.TabIndex = 7
        Me.nudiMultiScan.ToolTip = "2 lần chấm công quá gần, sẽ bỏ qua lần sau"
        '
        'JS_Label27
        '
        Me.JS_Label27.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label27.Appearance.Options.UseFont = True
        Me.JS_Label27.Location = New System.Drawing.Point(15, 102)
        Me.JS_Label27.Name = "JS_Label27"
        Me.JS_Label27.Size = New System.Drawing.Size(170, 14)
        Me.JS_Label27.TabIndex = 6
        Me.JS_Label27.Text = "Bỏ công chấm gần quá (phút):"
        '
        'chkIsCtrlDup
        '
        Me.chkIsCtrlDup.EnterMoveNextControl = True
        Me.chkIsCtrlDup.IsCanEdit = True
        Me.chkIsCtrlDup.Location = New System.Drawing.Point(15, 53)
        Me.chkIsCtrlDup.Name = "chkIsCtrlDup"
        Me.chkIsCtrlDup.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsCtrlDup.Properties.Appearance.Options.UseFont = True
        Me.chkIsCtrlDup.Properties.AutoHeight = False
        Me.chkIsCtrlDup.Properties.AutoWidth = True
        Me.chkIsCtrlDup.Properties.Caption = "Kiếm soát chấm công trùng"
        Me.chkIsCtrlDup.Size = New System.Drawing.Size(174, 20)
        Me.chkIsCtrlDup.TabIndex = 1
        Me.chkIsCtrlDup.ToolTip = "Chặn làm 1 ngày 2 công và/hoặc tổng giờ công bất thường"
        Me.chkIsCtrlDup.Value = 0
        '
        'nudiMethod
        '
        Me.nudiMethod.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiMethod.EnterMoveNextControl = True
        Me.nudiMethod.FormatString = "N0"
        Me.nudiMethod.IsCanEdit = True
        Me.nudiMethod.Location = New System.Drawing.Point(192, 76)
        Me.nudiMethod.MaxValue = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudiMethod.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiMethod.Name = "nudiMethod"
        Me.nudiMethod.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiMethod.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiMethod.Properties.Appearance.Options.UseFont = True
        Me.nudiMethod.Properties.Appearance.Options.UseTextOptions = True
        Me.nudiMethod.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.nudiMethod.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear, "", -1, True, False, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudiMethod.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiMethod.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiMethod.Properties.EditFormat.FormatString = "N0"
        Me.nudiMethod.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiMethod.Properties.ShowCloseButton = True
        Me.nudiMethod.Size = New System.Drawing.Size(36, 20)
        Me.nudiMethod.TabIndex = 3
        Me.nudiMethod.ToolTip = "1- Tính theo cặp: Vào-Ra" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2- Tính 1 cặp: Đầu-Đuôi"
        '
        'JS_Label25
        '
        Me.JS_Label25.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label25.Appearance.Options.UseFont = True
        Me.JS_Label25.Location = New System.Drawing.Point(15, 79)
        Me.JS_Label25.Name = "JS_Label25"
        Me.JS_Label25.Size = New System.Drawing.Size(134, 14)
        Me.JS_Label25.TabIndex = 2
        Me.JS_Label25.Text = "Phương pháp tính công:"
        '
        'chkIsAdj
        '
        Me.chkIsAdj.EnterMoveNextControl = True
        Me.chkIsAdj.IsCanEdit = True
        Me.chkIsAdj.Location = New System.Drawing.Point(15, 30)
        Me.chkIsAdj.Name = "chkIsAdj"
        Me.chkIsAdj.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsAdj.Properties.Appearance.Options.UseFont = True
        Me.chkIsAdj.Properties.AutoHeight = False
        Me.chkIsAdj.Properties.AutoWidth = True
        Me.chkIsAdj.Properties.Caption = "Điều chỉnh công đôi"
        Me.chkIsAdj.Size = New System.Drawing.Size(131, 20)
        Me.chkIsAdj.TabIndex = 0
        Me.chkIsAdj.ToolTip = "Làm nửa ngày thì xin nghỉ, nhưng ra hơi chậm/vào hơi sớm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "-> Công làm " & _
    "phần mềm tính 1/2 công " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "-> gọt lại còn 1/2 công (nếu có đăng ký" & _
    " TC" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "hoặc Mã ca cho phép TC là không ảnh hưởng)"
        Me.chkIsAdj.Value = 0
        '
        'nudiItemWork
        '
        Me.nudiItemWork.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiItemWork.EnterMoveNextControl = True
        Me.nudiItemWork.FormatString = "N0"
        Me.nudiItemWork.IsCanEdit = True
        Me.nudiItemWork.Location = New System.Drawing.Point(178, 76)
        Me.nudiItemWork.MaxValue = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudiItemWork.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiItemWork.Name = "nudiItemWork"
        Me.nudiItemWork.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiItemWork.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiItemWork.Properties.Appearance.Options.UseFont = True
        Me.nudiItemWork.Properties.Appearance.Options.UseTextOptions = True
        Me.nudiItemWork.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.nudiItemWork.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear, "", -1, True, False, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudiItemWork.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiItemWork.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiItemWork.Properties.EditFormat.FormatString = "N0"
        Me.nudiItemWork.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiItemWork.Properties.ShowCloseButton = True
        Me.nudiItemWork.Size = New System.Drawing.Size(59, 20)
        Me.nudiItemWork.TabIndex = 5
        Me.nudiItemWork.ToolTip = "0- Cả 2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1- Sản phẩm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2- Dòng sản phẩm"
        '
        'JS_Label24
        '
        Me.JS_Label24.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label24.Appearance.Options.UseFont = True
        Me.JS_Label24.Location = New System.Drawing.Point(15, 79)
        Me.JS_Label24.Name = "JS_Label24"
        Me.JS_Label24.Size = New System.Drawing.Size(147, 14)
        Me.JS_Label24.TabIndex = 4
        Me.JS_Label24.Text = "Kiểu chấm công sản phẩm:"
        '
        'JS_GroupControl7
        '
        Me.JS_GroupControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_GroupControl7.Appearance.Options.UseFont = True
        Me.JS_GroupControl7.Controls.Add(Me.nudOverHourW)
        Me.JS_GroupControl7.Controls.Add(Me.JS_Label16)
        Me.JS_GroupControl7.Controls.Add(Me.nudOverHourY)
        Me.JS_GroupControl7.Controls.Add(Me.JS_Label14)
        Me.JS_GroupControl7.Controls.Add(Me.nudiSplitOT)
        Me.JS_GroupControl7.Controls.Add(Me.nudOverHourM)
        Me.JS_GroupControl7.Controls.Add(Me.JS_Label15)
        Me.JS_GroupControl7.Controls.Add(Me.JS_Label12)
        Me.JS_GroupControl7.Controls.Add(Me.nudOverHourD)
        Me.JS_GroupControl7.Controls.Add(Me.JS_Label13)
        Me.JS_GroupControl7.IsCanEdit = False
        Me.JS_GroupControl7.Location = New System.Drawing.Point(10, 219)
        Me.JS_GroupControl7.Name = "JS_GroupControl7"
        Me.JS_GroupControl7.Size = New System.Drawing.Size(296, 156)
        Me.JS_GroupControl7.TabIndex = 6
        Me.JS_GroupControl7.Text = "Tăng ca"
        Me.JS_GroupControl7.Value = CType(0, Byte)
        '
        'nudOverHourW
        '
        Me.nudOverHourW.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudOverHourW.EnterMoveNextControl = True
        Me.nudOverHourW.FormatString = "N0"
        Me.nudOverHourW.IsCanEdit = True
        Me.nudOverHourW.Location = New System.Drawing.Point(183, 53)
        Me.nudOverHourW.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudOverHourW.MinValue = New Decimal(New Integer() {2, 0, 0, -2147483648})
        Me.nudOverHourW.Name = "nudOverHourW"
        Me.nudOverHourW.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudOverHourW.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudOverHourW.Properties.Appearance.Options.UseFont = True
        Me.nudOverHourW.Properties.Appearance.Options.UseTextOptions = True
        Me.nudOverHourW.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.nudOverHourW.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear, "", -1, True, False, False, EditorButtonImageOptions5, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject17, SerializableAppearanceObject18, SerializableAppearanceObject19, SerializableAppearanceObject20, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudOverHourW.Properties.DisplayFormat.FormatString = "N0"
        Me.nudOverHourW.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudOverHourW.Properties.EditFormat.FormatString = "N0"
        Me.nudOverHourW.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudOverHourW.Properties.ShowCloseButton = True
        Me.nudOverHourW.Size = New System.Drawing.Size(100, 20)
        Me.nudOverHourW.TabIndex = 3
        '
        'JS_Label16
        '
        Me.JS_Label16.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label16.Appearance.Options.UseFont = True
        Me.JS_Label16.Location = New System.Drawing.Point(15, 56)
        Me.JS_Label16.Name = "JS_Label16"
        Me.JS_Label16.Size = New System.Drawing.Size(158, 14)
        Me.JS_Label16.TabIndex = 2
        Me.JS_Label16.Text = "Số giờ tăng ca tối đa 1 tuần:"
        '
        'nudOverHourY
        '
        Me.nudOverHourY.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudOverHourY.EnterMoveNextControl = True
        Me.nudOverHourY.FormatString = "N0"
        Me.nudOverHourY.IsCanEdit = True
        Me.nudOverHourY.Location = New System.Drawing.Point(183, 99)
        Me.nudOverHourY.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudOverHourY.MinValue = New Decimal(New Integer() {2, 0, 0, -2147483648})
        Me.nudOverHourY.Name = "nudOverHourY"
        Me.nudOverHourY.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudOverHourY.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudOverHourY.Properties.Appearance.Options.UseFont = True
        Me.nudOverHourY.Properties.Appearance.Options.UseTextOptions = True
        Me.nudOverHourY.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.nudOverHourY.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear, "", -1, True, False, False, EditorButtonImageOptions6, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject21, SerializableAppearanceObject22, SerializableAppearanceObject23, SerializableAppearanceObject24, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudOverHourY.Properties.DisplayFormat.FormatString = "N0"
        Me.nudOverHourY.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudOverHourY.Properties.EditFormat.FormatString = "N0"
        Me.nudOverHourY.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudOverHourY.Properties.ShowCloseButton = True
        Me.nudOverHourY.Size = New System.Drawing.Size(100, 20)
        Me.nudOverHourY.TabIndex = 7
        Me.nudOverHourY.ToolTip = "Nhân viên" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Công ty" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "<10" & _
    "0: Là % theo lương BH" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ">100: Là số tiền cố định"
        '
        'JS_Label14
        '
        Me.JS_Label14.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label14.Appearance.Options.UseFont = True
        Me.JS_Label14.Location = New System.Drawing.Point(15, 102)
        Me.JS_Label14.Name = "JS_Label14"
        Me.JS_Label14.Size = New System.Drawing.Size(156, 14)
        Me.JS_Label14.TabIndex = 6
        Me.JS_Label14.Text = "Số giờ tăng ca tối đa 1 năm:"
        '
        'nudiSplitOT
        '
        Me.nudiSplitOT.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiSplitOT.EnterMoveNextControl = True
        Me.nudiSplitOT.FormatString = "N0"
        Me.nudiSplitOT.IsCanEdit = True
        Me.nudiSplitOT.Location = New System.Drawing.Point(183, 122)
        Me.nudiSplitOT.MaxValue = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudiSplitOT.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudiSplitOT.Name = "nudiSplitOT"
        Me.nudiSplitOT.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiSplitOT.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiSplitOT.Properties.Appearance.Options.UseFont = True
        Me.nudiSplitOT.Properties.Appearance.Options.UseTextOptions = True
        Me.nudiSplitOT.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.nudiSplitOT.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear, "", -1, True, False, False, EditorButtonImageOptions7, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject25, SerializableAppearanceObject26, SerializableAppearanceObject27, SerializableAppearanceObject28, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudiSplitOT.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiSplitOT.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiSplitOT.Properties.EditFormat.FormatString = "N0"
        Me.nudiSplitOT.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiSplitOT.Properties.ShowCloseButton = True
        Me.nudiSplitOT.Size = New System.Drawing.Size(100, 20)
        Me.nudiSplitOT.TabIndex = 9
        Me.nudiSplitOT.ToolTip = "1- Trong giờ = Giờ ca; Ngoài giờ = giờ làm vượt giờ ca" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2- Tương tự 1," & _
    " nhưng CN/Lễ/tết xem như Ngoài giờ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'nudOverHourM
        '
        Me.nudOverHourM.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudOverHourM.EnterMoveNextControl = True
        Me.nudOverHourM.FormatString = "N0"
        Me.nudOverHourM.IsCanEdit = True
        Me.nudOverHourM.Location = New System.Drawing.Point(183, 76)
        Me.nudOverHourM.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudOverHourM.MinValue = New Decimal(New Integer() {2, 0, 0, -2147483648})
        Me.nudOverHourM.Name = "nudOverHourM"
        Me.nudOverHourM.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudOverHourM.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudOverHourM.Properties.Appearance.Options.UseFont = True
        Me.nudOverHourM.Properties.Appearance.Options.UseTextOptions = True
        Me.nudOverHourM.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.nudOverHourM.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear, "", -1, True, False, False, EditorButtonImageOptions8, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject29, SerializableAppearanceObject30, SerializableAppearanceObject31, SerializableAppearanceObject32, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudOverHourM.Properties.DisplayFormat.FormatString = "N0"
        Me.nudOverHourM.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudOverHourM.Properties.EditFormat.FormatString = "N0"
        Me.nudOverHourM.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudOverHourM.Properties.ShowCloseButton = True
        Me.nudOverHourM.Size = New System.Drawing.Size(100, 20)
        Me.nudOverHourM.TabIndex = 5
        Me.nudOverHourM.ToolTip = "Nhân viên" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Công ty" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "<10" & _
    "0: Là % theo lương BH" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ">100: Là số tiền cố định"
        '
        'JS_Label15
        '
        Me.JS_Label15.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label15.Appearance.Options.UseFont = True
        Me.JS_Label15.Location = New System.Drawing.Point(15, 125)
        Me.JS_Label15.Name = "JS_Label15"
        Me.JS_Label15.Size = New System.Drawing.Size(143, 14)
        Me.JS_Label15.TabIndex = 8
        Me.JS_Label15.Text = "Kiểu tách lương ngoài giờ:"
        '
        'JS_Label12
        '
        Me.JS_Label12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label12.Appearance.Options.UseFont = True
        Me.JS_Label12.Location = New System.Drawing.Point(15, 79)
        Me.JS_Label12.Name = "JS_Label12"
        Me.JS_Label12.Size = New System.Drawing.Size(165, 14)
        Me.JS_Label12.TabIndex = 4
        Me.JS_Label12.Text = "Số giờ tăng ca tối đa 1 tháng:"
        '
        'nudOverHourD
        '
        Me.nudOverHourD.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudOverHourD.EnterMoveNextControl = True
        Me.nudOverHourD.FormatString = "N0"
        Me.nudOverHourD.IsCanEdit = True
        Me.nudOverHourD.Location = New System.Drawing.Point(183, 30)
        Me.nudOverHourD.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudOverHourD.MinValue = New Decimal(New Integer() {2, 0, 0, -2147483648})
        Me.nudOverHourD.Name = "nudOverHourD"
        Me.nudOverHourD.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudOverHourD.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudOverHourD.Properties.Appearance.Options.UseFont = True
        Me.nudOverHourD.Properties.Appearance.Options.UseTextOptions = True
        Me.nudOverHourD.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.nudOverHourD.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear, "", -1, True, False, False, EditorButtonImageOptions9, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject33, SerializableAppearanceObject34, SerializableAppearanceObject35, SerializableAppearanceObject36, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudOverHourD.Properties.DisplayFormat.FormatString = "N0"
        Me.nudOverHourD.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudOverHourD.Properties.EditFormat.FormatString = "N0"
        Me.nudOverHourD.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudOverHourD.Properties.ShowCloseButton = True
        Me.nudOverHourD.Size = New System.Drawing.Size(100, 20)
        Me.nudOverHourD.TabIndex = 1
        '
        'JS_Label13
        '
        Me.JS_Label13.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label13.Appearance.Options.UseFont = True
        Me.JS_Label13.Location = New System.Drawing.Point(15, 33)
        Me.JS_Label13.Name = "JS_Label13"
        Me.JS_Label13.Size = New System.Drawing.Size(159, 14)
        Me.JS_Label13.TabIndex = 0
        Me.JS_Label13.Text = "Số giờ tăng ca tối đa 1 ngày:"
        '
        'JS_GroupControl6
        '
        Me.JS_GroupControl6.Controls.Add(Me.nudPercentUF2)
        Me.JS_GroupControl6.Controls.Add(Me.nudPercentUF1)
        Me.JS_GroupControl6.Controls.Add(Me.JS_Label10)
        Me.JS_GroupControl6.Controls.Add(Me.nudSalaryMaxUF)
        Me.JS_GroupControl6.Controls.Add(Me.JS_Label11)
        Me.JS_GroupControl6.IsCanEdit = False
        Me.JS_GroupControl6.Location = New System.Drawing.Point(10, 127)
        Me.JS_GroupControl6.Name = "JS_GroupControl6"
        Me.JS_GroupControl6.Size = New System.Drawing.Size(296, 86)
        Me.JS_GroupControl6.TabIndex = 3
        Me.JS_GroupControl6.Text = "Kinh phí công đoàn"
        Me.JS_GroupControl6.Value = CType(0, Byte)
        '
        'nudPercentUF2
        '
        Me.nudPercentUF2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPercentUF2.EnterMoveNextControl = True
        Me.nudPercentUF2.FormatString = "N1"
        Me.nudPercentUF2.IsCanEdit = True
        Me.nudPercentUF2.Location = New System.Drawing.Point(235, 53)
        Me.nudPercentUF2.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudPercentUF2.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPercentUF2.Name = "nudPercentUF2"
        Me.nudPercentUF2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudPercentUF2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPercentUF2.Properties.Appearance.Options.UseFont = True
        Me.nudPercentUF2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear, "", -1, True, False, False, EditorButtonImageOptions10, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject37, SerializableAppearanceObject38, SerializableAppearanceObject39, SerializableAppearanceObject40, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudPercentUF2.Properties.DisplayFormat.FormatString = "N1"
        Me.nudPercentUF2.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPercentUF2.Properties.EditFormat.FormatString = "N1"
        Me.nudPercentUF2.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPercentUF2.Properties.ShowCloseButton = True
        Me.nudPercentUF2.Size = New System.Drawing.Size(48, 20)
        Me.nudPercentUF2.TabIndex = 4
        Me.nudPercentUF2.ToolTip = "Công ty" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Gõ % tỉ lệ trích, hoặc số tiền trích cố " & _
    "định."
        '
        'nudPercentUF1
        '
        Me.nudPercentUF1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPercentUF1.EnterMoveNextControl = True
        Me.nudPercentUF1.FormatString = "N1"
        Me.nudPercentUF1.IsCanEdit = True
        Me.nudPercentUF1.Location = New System.Drawing.Point(183, 53)
        Me.nudPercentUF1.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudPercentUF1.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPercentUF1.Name = "nudPercentUF1"
        Me.nudPercentUF1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudPercentUF1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPercentUF1.Properties.Appearance.Options.UseFont = True
        Me.nudPercentUF1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear, "", -1, True, False, False, EditorButtonImageOptions11, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject41, SerializableAppearanceObject42, SerializableAppearanceObject43, SerializableAppearanceObject44, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudPercentUF1.Properties.DisplayFormat.FormatString = "N1"
        Me.nudPercentUF1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPercentUF1.Properties.EditFormat.FormatString = "N1"
        Me.nudPercentUF1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPercentUF1.Properties.ShowCloseButton = True
        Me.nudPercentUF1.Size = New System.Drawing.Size(48, 20)
        Me.nudPercentUF1.TabIndex = 3
        Me.nudPercentUF1.ToolTip = "Nhân viên" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Gõ % tỉ lệ trích, hoặc số tiền trích cố đ" & _
    "ịnh."
        '
        'JS_Label10
        '
        Me.JS_Label10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label10.Appearance.Options.UseFont = True
        Me.JS_Label10.Location = New System.Drawing.Point(15, 56)
        Me.JS_Label10.Name = "JS_Label10"
        Me.JS_Label10.Size = New System.Drawing.Size(141, 14)
        Me.JS_Label10.TabIndex = 2
        Me.JS_Label10.Text = "Tỉ hệ % trích đóng KPCĐ:"
        '
        'nudSalaryMaxUF
        '
        Me.nudSalaryMaxUF.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudSalaryMaxUF.EnterMoveNextControl = True
        Me.nudSalaryMaxUF.FormatString = "N0"
        Me.nudSalaryMaxUF.IsCanEdit = True
        Me.nudSalaryMaxUF.Location = New System.Drawing.Point(183, 30)
        Me.nudSalaryMaxUF.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudSalaryMaxUF.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudSalaryMaxUF.Name = "nudSalaryMaxUF"
        Me.nudSalaryMaxUF.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudSalaryMaxUF.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSalaryMaxUF.Properties.Appearance.Options.UseFont = True
        Me.nudSalaryMaxUF.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear, "", -1, True, False, False, EditorButtonImageOptions12, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject45, SerializableAppearanceObject46, SerializableAppearanceObject47, SerializableAppearanceObject48, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudSalaryMaxUF.Properties.DisplayFormat.FormatString = "N0"
        Me.nudSalaryMaxUF.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudSalaryMaxUF.Properties.EditFormat.FormatString = "N0"
        Me.nudSalaryMaxUF.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudSalaryMaxUF.Properties.ShowCloseButton = True
        Me.nudSalaryMaxUF.Size = New System.Drawing.Size(100, 20)
        Me.nudSalaryMaxUF.TabIndex = 1
        Me.nudSalaryMaxUF.ToolTip = "10 lần mức lương cơ sở"
        '
        'JS_Label11
        '
        Me.JS_Label11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label11.Appearance.Options.UseFont = True
        Me.JS_Label11.Location = New System.Drawing.Point(15, 33)
        Me.JS_Label11.Name = "JS_Label11"
        Me.JS_Label11.Size = New System.Drawing.Size(158, 14)
        Me.JS_Label11.TabIndex = 0
        Me.JS_Label11.Text = "Mức lương tối đa trích KPCĐ:"
        '
        'JS_GroupControl5
        '
        Me.JS_GroupControl5.Controls.Add(Me.nudPercentJL2)
        Me.JS_GroupControl5.Controls.Add(Me.nudPercentJL1)
        Me.JS_GroupControl5.Controls.Add(Me.JS_Label8)
        Me.JS_GroupControl5.Controls.Add(Me.nudSalaryMaxJL)
        Me.JS_GroupControl5.Controls.Add(Me.JS_Label9)
        Me.JS_GroupControl5.IsCanEdit = False
        Me.JS_GroupControl5.Location = New System.Drawing.Point(312, 127)
        Me.JS_GroupControl5.Name = "JS_GroupControl5"
        Me.JS_GroupControl5.Size = New System.Drawing.Size(298, 86)
        Me.JS_GroupControl5.TabIndex = 4
        Me.JS_GroupControl5.Text = "Bảo hiểm thất nghiệp"
        Me.JS_GroupControl5.Value = CType(0, Byte)
        '
        'nudPercentJL2
        '
        Me.nudPercentJL2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPercentJL2.EnterMoveNextControl = True
        Me.nudPercentJL2.FormatString = "N1"
        Me.nudPercentJL2.IsCanEdit = True
        Me.nudPercentJL2.Location = New System.Drawing.Point(235, 53)
        Me.nudPercentJL2.MaxValue = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudPercentJL2.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPercentJL2.Name = "nudPercentJL2"
        Me.nudPercentJL2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudPercentJL2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPercentJL2.Properties.Appearance.Options.UseFont = True
        Me.nudPercentJL2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear, "", -1, True, False, False, EditorButtonImageOptions13, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject49, SerializableAppearanceObject50, SerializableAppearanceObject51, SerializableAppearanceObject52, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudPercentJL2.Properties.DisplayFormat.FormatString = "N1"
        Me.nudPercentJL2.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPercentJL2.Properties.EditFormat.FormatString = "N1"
        Me.nudPercentJL2.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPercentJL2.Properties.ShowCloseButton = True
        Me.nudPercentJL2.Size = New System.Drawing.Size(48, 20)
        Me.nudPercentJL2.TabIndex = 4
        Me.nudPercentJL2.ToolTip = "Công ty" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "<100: Là % theo lương BH" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ">100:" & _
    " Là số tiền cố định"
        '
        'nudPercentJL1
        '
        Me.nudPercentJL1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPercentJL1.EnterMoveNextControl = True
        Me.nudPercentJL1.FormatString = "N1"
        Me.nudPercentJL1.IsCanEdit = True
        Me.nudPercentJL1.Location = New System.Drawing.Point(183, 53)
        Me.nudPercentJL1.MaxValue = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudPercentJL1.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPercentJL1.Name = "nudPercentJL1"
        Me.nudPercentJL1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudPercentJL1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPercentJL1.Properties.Appearance.Options.UseFont = True
        Me.nudPercentJL1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear, "", -1, True, False, False, EditorButtonImageOptions14, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject53, SerializableAppearanceObject54, SerializableAppearanceObject55, SerializableAppearanceObject56, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudPercentJL1.Properties.DisplayFormat.FormatString = "N1"
        Me.nudPercentJL1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPercentJL1.Properties.EditFormat.FormatString = "N1"
        Me.nudPercentJL1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPercentJL1.Properties.ShowCloseButton = True
        Me.nudPercentJL1.Size = New System.Drawing.Size(48, 20)
        Me.nudPercentJL1.TabIndex = 3
        Me.nudPercentJL1.ToolTip = "Nhân viên" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Công ty" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "<100: Là % " & _
    "theo lương BH" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ">100: Là số tiền cố định"
        '
        'JS_Label8
        '
        Me.JS_Label8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label8.Appearance.Options.UseFont = True
        Me.JS_Label8.Location = New System.Drawing.Point(15, 56)
        Me.JS_Label8.Name = "JS_Label8"
        Me.JS_Label8.Size = New System.Drawing.Size(143, 14)
        Me.JS_Label8.TabIndex = 2
        Me.JS_Label8.Text = "Tỉ hệ % trích đóng BHTN:"
        '
        'nudSalaryMaxJL
        '
        Me.nudSalaryMaxJL.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudSalaryMaxJL.EnterMoveNextControl = True
        Me.nudSalaryMaxJL.FormatString = "N0"
        Me.nudSalaryMaxJL.IsCanEdit = True
        Me.nudSalaryMaxJL.Location = New System.Drawing.Point(183, 30)
        Me.nudSalaryMaxJL.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudSalaryMaxJL.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudSalaryMaxJL.Name = "nudSalaryMaxJL"
        Me.nudSalaryMaxJL.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudSalaryMaxJL.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSalaryMaxJL.Properties.Appearance.Options.UseFont = True
        Me.nudSalaryMaxJL.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear, "", -1, True, False, False, EditorButtonImageOptions15, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject57, SerializableAppearanceObject58, SerializableAppearanceObject59, SerializableAppearanceObject60, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudSalaryMaxJL.Properties.DisplayFormat.FormatString = "N0"
        Me.nudSalaryMaxJL.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudSalaryMaxJL.Properties.EditFormat.FormatString = "N0"
        Me.nudSalaryMaxJL.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudSalaryMaxJL.Properties.ShowCloseButton = True
        Me.nudSalaryMaxJL.Size = New System.Drawing.Size(100, 20)
        Me.nudSalaryMaxJL.TabIndex = 1
        Me.nudSalaryMaxJL.ToolTip = "20 lần mức lương tối thiểu vùng"
        '
        'JS_Label9
        '
        Me.JS_Label9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label9.Appearance.Options.UseFont = True
        Me.JS_Label9.Location = New System.Drawing.Point(15, 33)
        Me.JS_Label9.Name = "JS_Label9"
        Me.JS_Label9.Size = New System.Drawing.Size(160, 14)
        Me.JS_Label9.TabIndex = 0
        Me.JS_Label9.Text = "Mức lương tối đa trích BHTN:"
        '
        'JS_GroupControl4
        '
        Me.JS_GroupControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_GroupControl4.Appearance.Options.UseFont = True
        Me.JS_GroupControl4.Controls.Add(Me.nudPercentHI2)
        Me.JS_GroupControl4.Controls.Add(Me.nudPercentHI1)
        Me.JS_GroupControl4.Controls.Add(Me.JS_Label6)
        Me.JS_GroupControl4.Controls.Add(Me.nudSalaryMaxHI)
        Me.JS_GroupControl4.Controls.Add(Me.JS_Label7)
        Me.JS_GroupControl4.Controls.Add(Me.JS_Label2)
        Me.JS_GroupControl4.Controls.Add(Me.nudInsurDay)
        Me.JS_GroupControl4.IsCanEdit = False
        Me.JS_GroupControl4.Location = New System.Drawing.Point(312, 12)
        Me.JS_GroupControl4.Name = "JS_GroupControl4"
        Me.JS_GroupControl4.Size = New System.Drawing.Size(298, 108)
        Me.JS_GroupControl4.TabIndex = 1
        Me.JS_GroupControl4.Text = "Bảo hiểm y tế"
        Me.JS_GroupControl4.Value = CType(0, Byte)
        '
        'nudPercentHI2
        '
        Me.nudPercentHI2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPercentHI2.EnterMoveNextControl = True
        Me.nudPercentHI2.FormatString = "N1"
        Me.nudPercentHI2.IsCanEdit = True
        Me.nudPercentHI2.Location = New System.Drawing.Point(235, 53)
        Me.nudPercentHI2.MaxValue = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudPercentHI2.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPercentHI2.Name = "nudPercentHI2"
        Me.nudPercentHI2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudPercentHI2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPercentHI2.Properties.Appearance.Options.UseFont = True
        Me.nudPercentHI2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear, "", -1, True, False, False, EditorButtonImageOptions16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject61, SerializableAppearanceObject62, SerializableAppearanceObject63, SerializableAppearanceObject64, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudPercentHI2.Properties.DisplayFormat.FormatString = "N1"
        Me.nudPercentHI2.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPercentHI2.Properties.EditFormat.FormatString = "N1"
        Me.nudPercentHI2.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPercentHI2.Properties.ShowCloseButton = True
        Me.nudPercentHI2.Size = New System.Drawing.Size(48, 20)
        Me.nudPercentHI2.TabIndex = 4
        Me.nudPercentHI2.ToolTip = "Công ty"
        '
        'nudPercentHI1
        '
        Me.nudPercentHI1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPercentHI1.EnterMoveNextControl = True
        Me.nudPercentHI1.FormatString = "N1"
        Me.nudPercentHI1.IsCanEdit = True
        Me.nudPercentHI1.Location = New System.Drawing.Point(183, 53)
        Me.nudPercentHI1.MaxValue = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudPercentHI1.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPercentHI1.Name = "nudPercentHI1"
        Me.nudPercentHI1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudPercentHI1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPercentHI1.Properties.Appearance.Options.UseFont = True
        Me.nudPercentHI1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear, "", -1, True, False, False, EditorButtonImageOptions17, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject65, SerializableAppearanceObject66, SerializableAppearanceObject67, SerializableAppearanceObject68, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudPercentHI1.Properties.DisplayFormat.FormatString = "N1"
        Me.nudPercentHI1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPercentHI1.Properties.EditFormat.FormatString = "N1"
        Me.nudPercentHI1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPercentHI1.Properties.ShowCloseButton = True
        Me.nudPercentHI1.Size = New System.Drawing.Size(48, 20)
        Me.nudPercentHI1.TabIndex = 3
        Me.nudPercentHI1.ToolTip = "Nhân viên"
        '
        'JS_Label6
        '
        Me.JS_Label6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label6.Appearance.Options.UseFont = True
        Me.JS_Label6.Location = New System.Drawing.Point(15, 56)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(143, 14)
        Me.JS_Label6.TabIndex = 2
        Me.JS_Label6.Text = "Tỉ hệ % trích đóng BHYT:"
        '
        'nudSalaryMaxHI
        '
        Me.nudSalaryMaxHI.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudSalaryMaxHI.EnterMoveNextControl = True
        Me.nudSalaryMaxHI.FormatString = "N0"
        Me.nudSalaryMaxHI.IsCanEdit = True
        Me.nudSalaryMaxHI.Location = New System.Drawing.Point(183, 30)
        Me.nudSalaryMaxHI.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudSalaryMaxHI.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudSalaryMaxHI.Name = "nudSalaryMaxHI"
        Me.nudSalaryMaxHI.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudSalaryMaxHI.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSalaryMaxHI.Properties.Appearance.Options.UseFont = True
        Me.nudSalaryMaxHI.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear, "", -1, True, False, False, EditorButtonImageOptions18, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject69, SerializableAppearanceObject70, SerializableAppearanceObject71, SerializableAppearanceObject72, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudSalaryMaxHI.Properties.DisplayFormat.FormatString = "N0"
        Me.nudSalaryMaxHI.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudSalaryMaxHI.Properties.EditFormat.FormatString = "N0"
        Me.nudSalaryMaxHI.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudSalaryMaxHI.Properties.ShowCloseButton = True
        Me.nudSalaryMaxHI.Size = New System.Drawing.Size(100, 20)
        Me.nudSalaryMaxHI.TabIndex = 1
        Me.nudSalaryMaxHI.ToolTip = "20 lần mức lương cơ sở"
        '
        'JS_Label7
        '
        Me.JS_Label7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label7.Appearance.Options.UseFont = True
        Me.JS_Label7.Location = New System.Drawing.Point(15, 33)
        Me.JS_Label7.Name = "JS_Label7"
        Me.JS_Label7.Size = New System.Drawing.Size(160, 14)
        Me.JS_Label7.TabIndex = 0
        Me.JS_Label7.Text = "Mức lương tối đa trích BHYT:"
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(15, 79)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(145, 14)
        Me.JS_Label2.TabIndex = 5
        Me.JS_Label2.Text = "Công tối thiểu trích BHYT:"
        '
        'nudInsurDay
        '
        Me.nudInsurDay.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudInsurDay.EnterMoveNextControl = True
        Me.nudInsurDay.FormatString = "N1"
        Me.nudInsurDay.IsCanEdit = True
        Me.nudInsurDay.Location = New System.Drawing.Point(183, 76)
        Me.nudInsurDay.MaxValue = New Decimal(New Integer() {31, 0, 0, 0})
        Me.nudInsurDay.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudInsurDay.Name = "nudInsurDay"
        Me.nudInsurDay.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudInsurDay.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudInsurDay.Properties.Appearance.Options.UseFont = True
        Me.nudInsurDay.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear, "", -1, True, False, False, EditorButtonImageOptions19, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject73, SerializableAppearanceObject74, SerializableAppearanceObject75, SerializableAppearanceObject76, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudInsurDay.Properties.DisplayFormat.FormatString = "N1"
        Me.nudInsurDay.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudInsurDay.Properties.EditFormat.FormatString = "N1"
        Me.nudInsurDay.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudInsurDay.Properties.ShowCloseButton = True
        Me.nudInsurDay.Size = New System.Drawing.Size(50, 20)
        Me.nudInsurDay.TabIndex = 6
        Me.nudInsurDay.ToolTip = "Làm việc dưới mức công này thì k trích bảo hiểm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Giá trị >=1: Ngày công đ" & _
    "ược tính bảo hiểm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Từ 0.01 đến 0.99 => Tỉ lệ công chuẩn sẽ trích b" & _
    "ảo hiểm"
        '
        'JS_GroupControl2
        '
        Me.JS_GroupControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_GroupControl2.Appearance.Options.UseFont = True
        Me.JS_GroupControl2.Controls.Add(Me.nudPercentSI2)
        Me.JS_GroupControl2.Controls.Add(Me.nudPercentSI1)
        Me.JS_GroupControl2.Controls.Add(Me.JS_Label5)
        Me.JS_GroupControl2.Controls.Add(Me.nudSalaryMaxSI)
        Me.JS_GroupControl2.Controls.Add(Me.JS_Label4)
        Me.JS_GroupControl2.Controls.Add(Me.nudInsurBasic)
        Me.JS_GroupControl2.Controls.Add(Me.JS_Label3)
        Me.JS_GroupControl2.IsCanEdit = False
        Me.JS_GroupControl2.Location = New System.Drawing.Point(10, 12)
        Me.JS_GroupControl2.Name = "JS_GroupControl2"
        Me.JS_GroupControl2.Size = New System.Drawing.Size(296, 108)
        Me.JS_GroupControl2.TabIndex = 0
        Me.JS_GroupControl2.Text = "Bảo hiểm xã hội"
        Me.JS_GroupControl2.Value = CType(0, Byte)
        '
        'nudPercentSI2
        '
        Me.nudPercentSI2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPercentSI2.EnterMoveNextControl = True
        Me.nudPercentSI2.FormatString = "N1"
        Me.nudPercentSI2.IsCanEdit = True
        Me.nudPercentSI2.Location = New System.Drawing.Point(235, 76)
        Me.nudPercentSI2.MaxValue = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudPercentSI2.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPercentSI2.Name = "nudPercentSI2"
        Me.nudPercentSI2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudPercentSI2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPercentSI2.Properties.Appearance.Options.UseFont = True
        Me.nudPercentSI2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear, "", -1, True, False, False, EditorButtonImageOptions20, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject77, SerializableAppearanceObject78, SerializableAppearanceObject79, SerializableAppearanceObject80, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudPercentSI2.Properties.DisplayFormat.FormatString = "N1"
        Me.nudPercentSI2.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPercentSI2.Properties.EditFormat.FormatString = "N1"
        Me.nudPercentSI2.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPercentSI2.Properties.ShowCloseButton = True
        Me.nudPercentSI2.Size = New System.Drawing.Size(48, 20)
        Me.nudPercentSI2.TabIndex = 6
        Me.nudPercentSI2.ToolTip = "Công ty" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'nudPercentSI1
        '
        Me.nudPercentSI1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPercentSI1.EnterMoveNextControl = True
        Me.nudPercentSI1.FormatString = "N1"
        Me.nudPercentSI1.IsCanEdit = True
        Me.nudPercentSI1.Location = New System.Drawing.Point(183, 76)
        Me.nudPercentSI1.MaxValue = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudPercentSI1.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPercentSI1.Name = "nudPercentSI1"
        Me.nudPercentSI1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudPercentSI1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPercentSI1.Properties.Appearance.Options.UseFont = True
        Me.nudPercentSI1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear, "", -1, True, False, False, EditorButtonImageOptions21, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject81, SerializableAppearanceObject82, SerializableAppearanceObject83, SerializableAppearanceObject84, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudPercentSI1.Properties.DisplayFormat.FormatString = "N1"
        Me.nudPercentSI1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPercentSI1.Properties.EditFormat.FormatString = "N1"
        Me.nudPercentSI1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPercentSI1.Properties.ShowCloseButton = True
        Me.nudPercentSI1.Size = New System.Drawing.Size(48, 20)
        Me.nudPercentSI1.TabIndex = 5
        Me.nudPercentSI1.ToolTip = "Nhân viên" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'JS_Label5
        '
        Me.JS_Label5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label5.Appearance.Options.UseFont = True
        Me.JS_Label5.Location = New System.Drawing.Point(15, 79)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(142, 14)
        Me.JS_Label5.TabIndex = 4
        Me.JS_Label5.Text = "Tỉ hệ % trích đóng BHXH:"
        '
        'nudSalaryMaxSI
        '
        Me.nudSalaryMaxSI.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudSalaryMaxSI.EnterMoveNextControl = True
        Me.nudSalaryMaxSI.FormatString = "N0"
        Me.nudSalaryMaxSI.IsCanEdit = True
        Me.nudSalaryMaxSI.Location = New System.Drawing.Point(183, 53)
        Me.nudSalaryMaxSI.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudSalaryMaxSI.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudSalaryMaxSI.Name = "nudSalaryMaxSI"
        Me.nudSalaryMaxSI.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudSalaryMaxSI.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSalaryMaxSI.Properties.Appearance.Options.UseFont = True
        Me.nudSalaryMaxSI.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear, "", -1, True, False, False, EditorButtonImageOptions22, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject85, SerializableAppearanceObject86, SerializableAppearanceObject87, SerializableAppearanceObject88, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudSalaryMaxSI.Properties.DisplayFormat.FormatString = "N0"
        Me.nudSalaryMaxSI.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudSalaryMaxSI.Properties.EditFormat.FormatString = "N0"
        Me.nudSalaryMaxSI.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudSalaryMaxSI.Properties.ShowCloseButton = True
        Me.nudSalaryMaxSI.Size = New System.Drawing.Size(100, 20)
        Me.nudSalaryMaxSI.TabIndex = 3
        Me.nudSalaryMaxSI.ToolTip = "20 lần mức lương cơ sở"
        '
        'JS_Label4
        '
        Me.JS_Label4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label4.Appearance.Options.UseFont = True
        Me.JS_Label4.Location = New System.Drawing.Point(15, 56)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(159, 14)
        Me.JS_Label4.TabIndex = 2
        Me.JS_Label4.Text = "Mức lương tối đa trích BHXH:"
        '
        'nudInsurBasic
        '
        Me.nudInsurBasic.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudInsurBasic.EnterMoveNextControl = True
        Me.nudInsurBasic.FormatString = "N0"
        Me.nudInsurBasic.IsCanEdit = True
        Me.nudInsurBasic.Location = New System.Drawing.Point(183, 30)
        Me.nudInsurBasic.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudInsurBasic.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudInsurBasic.Name = "nudInsurBasic"
        Me.nudInsurBasic.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudInsurBasic.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudInsurBasic.Properties.Appearance.Options.UseFont = True
        Me.nudInsurBasic.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear, "", -1, True, False, False, EditorButtonImageOptions23, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject89, SerializableAppearanceObject90, SerializableAppearanceObject91, SerializableAppearanceObject92, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudInsurBasic.Properties.DisplayFormat.FormatString = "N0"
        Me.nudInsurBasic.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudInsurBasic.Properties.EditFormat.FormatString = "N0"
        Me.nudInsurBasic.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudInsurBasic.Properties.ShowCloseButton = True
        Me.nudInsurBasic.Size = New System.Drawing.Size(100, 20)
        Me.nudInsurBasic.TabIndex = 1
        Me.nudInsurBasic.ToolTip = "Gọi là Mức lương cơ sở"
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(15, 33)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(164, 14)
        Me.JS_Label3.TabIndex = 0
        Me.JS_Label3.Text = "Mức lương tính trợ cấp BHXH:"
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Controls.Add(Me.nudiSeniority2)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label1)
        Me.JS_GroupControl1.Controls.Add(Me.nudiSeniority1)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl6)
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(618, 127)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(244, 86)
        Me.JS_GroupControl1.TabIndex = 5
        Me.JS_GroupControl1.Text = "Thâm niên"
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'nudiSeniority2
        '
        Me.nudiSeniority2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiSeniority2.EnterMoveNextControl = True
        Me.nudiSeniority2.FormatString = "N0"
        Me.nudiSeniority2.IsCanEdit = True
        Me.nudiSeniority2.Location = New System.Drawing.Point(169, 53)
        Me.nudiSeniority2.MaxValue = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudiSeniority2.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudiSeniority2.Name = "nudiSeniority2"
        Me.nudiSeniority2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiSeniority2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiSeniority2.Properties.Appearance.Options.UseFont = True
        Me.nudiSeniority2.Properties.Appearance.Options.UseTextOptions = True
        Me.nudiSeniority2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.nudiSeniority2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear, "", -1, True, False, False, EditorButtonImageOptions24, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject93, SerializableAppearanceObject94, SerializableAppearanceObject95, SerializableAppearanceObject96, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudiSeniority2.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiSeniority2.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiSeniority2.Properties.EditFormat.FormatString = "N0"
        Me.nudiSeniority2.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiSeniority2.Properties.ShowCloseButton = True
        Me.nudiSeniority2.Size = New System.Drawing.Size(59, 20)
        Me.nudiSeniority2.TabIndex = 3
        Me.nudiSeniority2.ToolTip = "1-Ngày đầu tháng hiện tại" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2-Ngày cuối tháng hiện tại" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3-N" & _
    "gày cuối năm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(15, 56)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(144, 14)
        Me.JS_Label1.TabIndex = 2
        Me.JS_Label1.Text = "Thâm niên tính ĐẾN ngày:"
        '
        'nudiSeniority1
        '
        Me.nudiSeniority1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiSeniority1.EnterMoveNextControl = True
        Me.nudiSeniority1.FormatString = "N0"
        Me.nudiSeniority1.IsCanEdit = True
        Me.nudiSeniority1.Location = New System.Drawing.Point(169, 30)
        Me.nudiSeniority1.MaxValue = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudiSeniority1.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudiSeniority1.Name = "nudiSeniority1"
        Me.nudiSeniority1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiSeniority1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiSeniority1.Properties.Appearance.Options.UseFont = True
        Me.nudiSeniority1.Properties.Appearance.Options.UseTextOptions = True
        Me.nudiSeniority1.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.nudiSeniority1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear, "", -1, True, False, False, EditorButtonImageOptions25, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject97, SerializableAppearanceObject98, SerializableAppearanceObject99, SerializableAppearanceObject100, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudiSeniority1.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiSeniority1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiSeniority1.Properties.EditFormat.FormatString = "N0"
        Me.nudiSeniority1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiSeniority1.Properties.ShowCloseButton = True
        Me.nudiSeniority1.Size = New System.Drawing.Size(59, 20)
        Me.nudiSeniority1.TabIndex = 1
        Me.nudiSeniority1.ToolTip = "1-Ngày vào làm (Ngày vào công ty)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2-Ngày chính thức (Ngày ký HĐ chính th" & _
    "ức)"
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Location = New System.Drawing.Point(15, 33)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(138, 14)
        Me.LabelControl6.TabIndex = 0
        Me.LabelControl6.Text = "Thâm niên tính TỪ ngày:"
        '
        'dgcSetup
        '
        Me.dgcSetup.Location = New System.Drawing.Point(143, 127)
        Me.dgcSetup.MainView = Me.dgvSetup
        Me.dgcSetup.Name = "dgcSetup"
        Me.dgcSetup.Size = New System.Drawing.Size(441, 237)
        Me.dgcSetup.TabIndex = 2
        Me.dgcSetup.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvSetup})
        '
        'dgvSetup
        '
        Me.dgvSetup.GridControl = Me.dgcSetup
        Me.dgvSetup.Name = "dgvSetup"
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(0, 0)
        Me.XtraTabControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.page1
        Me.XtraTabControl1.Size = New System.Drawing.Size(1100, 678)
        Me.XtraTabControl1.TabIndex = 0
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.page1, Me.page2})
        '
        'page1
        '
        Me.page1.Controls.Add(Me.JS_GroupControl10)
        Me.page1.Controls.Add(Me.JS_GroupControl9)
        Me.page1.Controls.Add(Me.JS_GroupControl3)
        Me.page1.Controls.Add(Me.JS_GroupControl8)
        Me.page1.Controls.Add(Me.JS_GroupControl6)
        Me.page1.Controls.Add(Me.JS_GroupControl5)
        Me.page1.Controls.Add(Me.JS_GroupControl7)
        Me.page1.Controls.Add(Me.JS_GroupControl1)
        Me.page1.Controls.Add(Me.JS_GroupControl2)
        Me.page1.Controls.Add(Me.JS_GroupControl4)
        Me.page1.Name = "page1"
        Me.page1.Size = New System.Drawing.Size(1098, 652)
        Me.page1.Text = "Thông số"
        '
        'JS_GroupControl10
        '
        Me.JS_GroupControl10.Controls.Add(Me.chkIsCtrlOD)
        Me.JS_GroupControl10.Controls.Add(Me.chkIsCtrlOT)
        Me.JS_GroupControl10.Controls.Add(Me.nudOldWoman)
        Me.JS_GroupControl10.Controls.Add(Me.JS_Label28)
        Me.JS_GroupControl10.Controls.Add(Me.nudOldMan)
        Me.JS_GroupControl10.Controls.Add(Me.nudiItemWork)
        Me.JS_GroupControl10.Controls.Add(Me.JS_Label24)
        Me.JS_GroupControl10.Controls.Add(Me.JS_Label29)
        Me.JS_GroupControl10.IsCanEdit = False
        Me.JS_GroupControl10.Location = New System.Drawing.Point(10, 381)
        Me.JS_GroupControl10.Name = "JS_GroupControl10"
        Me.JS_GroupControl10.Size = New System.Drawing.Size(852, 108)
        Me.JS_GroupControl10.TabIndex = 9
        Me.JS_GroupControl10.Text = "Thông tin khác"
        Me.JS_GroupControl10.Value = CType(0, Byte)
        '
        'chkIsCtrlOD
        '
        Me.chkIsCtrlOD.EnterMoveNextControl = True
        Me.chkIsCtrlOD.IsCanEdit = True
        Me.chkIsCtrlOD.Location = New System.Drawing.Point(248, 53)
        Me.chkIsCtrlOD.Name = "chkIsCtrlOD"
        Me.chkIsCtrlOD.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsCtrlOD.Properties.Appearance.Options.UseFont = True
        Me.chkIsCtrlOD.Properties.AutoHeight = False
        Me.chkIsCtrlOD.Properties.AutoWidth = True
        Me.chkIsCtrlOD.Properties.Caption = "Đi làm CN/Lễ phải có đăng ký tăng ca"
        Me.chkIsCtrlOD.Size = New System.Drawing.Size(227, 20)
        Me.chkIsCtrlOD.TabIndex = 7
        Me.chkIsCtrlOD.ToolTip = "Đi làm ca CN/LE cần phải có đăng ký TC mới được tính công. "
        Me.chkIsCtrlOD.Value = 0
        '
        'chkIsCtrlOT
        '
        Me.chkIsCtrlOT.EnterMoveNextControl = True
        Me.chkIsCtrlOT.IsCanEdit = True
        Me.chkIsCtrlOT.Location = New System.Drawing.Point(248, 30)
        Me.chkIsCtrlOT.Name = "chkIsCtrlOT"
        Me.chkIsCtrlOT.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsCtrlOT.Properties.Appearance.Options.UseFont = True
        Me.chkIsCtrlOT.Properties.AutoHeight = False
        Me.chkIsCtrlOT.Properties.AutoWidth = True
        Me.chkIsCtrlOT.Properties.Caption = "Kiểm soát tăng ca theo Audit"
        Me.chkIsCtrlOT.Size = New System.Drawing.Size(184, 20)
        Me.chkIsCtrlOT.TabIndex = 6
        Me.chkIsCtrlOT.ToolTip = "Làm nửa ngày thì xin nghỉ, nhưng ra hơi chậm " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "-> Công làm " & _
    "phần mềm tính 1/2 công " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "-> gọt lại còn 1/2 công (nếu có đăng ký" & _
    " TC" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "hoặc Mã ca cho phép TC là không ảnh hưởng)"
        Me.chkIsCtrlOT.Value = 0
        '
        'nudOldWoman
        '
        Me.nudOldWoman.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudOldWoman.EnterMoveNextControl = True
        Me.nudOldWoman.FormatString = "N0"
        Me.nudOldWoman.IsCanEdit = True
        Me.nudOldWoman.Location = New System.Drawing.Point(178, 53)
        Me.nudOldWoman.MaxValue = New Decimal(New Integer() {70, 0, 0, 0})
        Me.nudOldWoman.MinValue = New Decimal(New Integer() {18, 0, 0, 0})
        Me.nudOldWoman.Name = "nudOldWoman"
        Me.nudOldWoman.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudOldWoman.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudOldWoman.Properties.Appearance.Options.UseFont = True
        Me.nudOldWoman.Properties.Appearance.Options.UseTextOptions = True
        Me.nudOldWoman.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.nudOldWoman.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear, "", -1, True, False, False, EditorButtonImageOptions26, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject101, SerializableAppearanceObject102, SerializableAppearanceObject103, SerializableAppearanceObject104, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudOldWoman.Properties.DisplayFormat.FormatString = "N0"
        Me.nudOldWoman.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudOldWoman.Properties.EditFormat.FormatString = "N0"
        Me.nudOldWoman.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudOldWoman.Properties.ShowCloseButton = True
        Me.nudOldWoman.Size = New System.Drawing.Size(59, 20)
        Me.nudOldWoman.TabIndex = 3
        Me.nudOldWoman.ToolTip = "1- Tính theo cặp: Vào-Ra" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2- Tính 1 cặp: Đầu-Đuôi"
        '
        'JS_Label28
        '
        Me.JS_Label28.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label28.Appearance.Options.UseFont = True
        Me.JS_Label28.Location = New System.Drawing.Point(15, 56)
        Me.JS_Label28.Name = "JS_Label28"
        Me.JS_Label28.Size = New System.Drawing.Size(149, 14)
        Me.JS_Label28.TabIndex = 2
        Me.JS_Label28.Text = "Tuổi nghỉ hưu của NLĐ nữ:"
        '
        'nudOldMan
        '
        Me.nudOldMan.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudOldMan.EnterMoveNextControl = True
        Me.nudOldMan.FormatString = "N0"
        Me.nudOldMan.IsCanEdit = True
        Me.nudOldMan.Location = New System.Drawing.Point(178, 30)
        Me.nudOldMan.MaxValue = New Decimal(New Integer() {70, 0, 0, 0})
        Me.nudOldMan.MinValue = New Decimal(New Integer() {18, 0, 0, 0})
        Me.nudOldMan.Name = "nudOldMan"
        Me.nudOldMan.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudOldMan.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudOldMan.Properties.Appearance.Options.UseFont = True
        Me.nudOldMan.Properties.Appearance.Options.UseTextOptions = True
        Me.nudOldMan.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.nudOldMan.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear, "", -1, True, False, False, EditorButtonImageOptions27, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject105, SerializableAppearanceObject106, SerializableAppearanceObject107, SerializableAppearanceObject108, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudOldMan.Properties.DisplayFormat.FormatString = "N0"
        Me.nudOldMan.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudOldMan.Properties.EditFormat.FormatString = "N0"
        Me.nudOldMan.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudOldMan.Properties.ShowCloseButton = True
        Me.nudOldMan.Size = New System.Drawing.Size(59, 20)
        Me.nudOldMan.TabIndex = 1
        Me.nudOldMan.ToolTip = "0- Cả 2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1- Sản phẩm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2- Dòng sản phẩm"
        '
        'JS_Label29
        '
        Me.JS_Label29.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label29.Appearance.Options.UseFont = True
        Me.JS_Label29.Location = New System.Drawing.Point(15, 33)
        Me.JS_Label29.Name = "JS_Label29"
        Me.JS_Label29.Size = New System.Drawing.Size(157, 14)
        Me.JS_Label29.TabIndex = 0
        Me.JS_Label29.Text = "Tuổi nghỉ hưu của NLĐ nam:"
        '
        'JS_GroupControl9
        '
        Me.JS_GroupControl9.Controls.Add(Me.nudScoreStd)
        Me.JS_GroupControl9.Controls.Add(Me.JS_Label22)
        Me.JS_GroupControl9.Controls.Add(Me.nudScoreType)
        Me.JS_GroupControl9.Controls.Add(Me.JS_Label23)
        Me.JS_GroupControl9.IsCanEdit = False
        Me.JS_GroupControl9.Location = New System.Drawing.Point(618, 12)
        Me.JS_GroupControl9.Name = "JS_GroupControl9"
        Me.JS_GroupControl9.Size = New System.Drawing.Size(244, 108)
        Me.JS_GroupControl9.TabIndex = 2
        Me.JS_GroupControl9.Text = "Đánh giá BSC"
        Me.JS_GroupControl9.Value = CType(0, Byte)
        '
        'nudScoreStd
        '
        Me.nudScoreStd.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudScoreStd.EnterMoveNextControl = True
        Me.nudScoreStd.FormatString = "N1"
        Me.nudScoreStd.IsCanEdit = True
        Me.nudScoreStd.Location = New System.Drawing.Point(169, 53)
        Me.nudScoreStd.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudScoreStd.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudScoreStd.Name = "nudScoreStd"
        Me.nudScoreStd.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudScoreStd.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudScoreStd.Properties.Appearance.Options.UseFont = True
        Me.nudScoreStd.Properties.Appearance.Options.UseTextOptions = True
        Me.nudScoreStd.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.nudScoreStd.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear, "", -1, True, False, False, EditorButtonImageOptions28, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject109, SerializableAppearanceObject110, SerializableAppearanceObject111, SerializableAppearanceObject112, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudScoreStd.Properties.DisplayFormat.FormatString = "N1"
        Me.nudScoreStd.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudScoreStd.Properties.EditFormat.FormatString = "N1"
        Me.nudScoreStd.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudScoreStd.Properties.ShowCloseButton = True
        Me.nudScoreStd.Size = New System.Drawing.Size(59, 20)
        Me.nudScoreStd.TabIndex = 3
        Me.nudScoreStd.ToolTip = "Percent: 100" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Rate: 1.0" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "S" & _
    "core: Tùy thang điểm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'JS_Label22
        '
        Me.JS_Label22.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label22.Appearance.Options.UseFont = True
        Me.JS_Label22.Location = New System.Drawing.Point(15, 56)
        Me.JS_Label22.Name = "JS_Label22"
        Me.JS_Label22.Size = New System.Drawing.Size(147, 14)
        Me.JS_Label22.TabIndex = 2
        Me.JS_Label22.Text = "Giá trị chuẩn của đvt đ.giá:"
        '
        'nudScoreType
        '
        Me.nudScoreType.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudScoreType.EnterMoveNextControl = True
        Me.nudScoreType.FormatString = "N0"
        Me.nudScoreType.IsCanEdit = True
        Me.nudScoreType.Location = New System.Drawing.Point(169, 30)
        Me.nudScoreType.MaxValue = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudScoreType.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudScoreType.Name = "nudScoreType"
        Me.nudScoreType.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudScoreType.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudScoreType.Properties.Appearance.Options.UseFont = True
        Me.nudScoreType.Properties.Appearance.Options.UseTextOptions = True
        Me.nudScoreType.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.nudScoreType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear, "", -1, True, False, False, EditorButtonImageOptions29, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject113, SerializableAppearanceObject114, SerializableAppearanceObject115, SerializableAppearanceObject116, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudScoreType.Properties.DisplayFormat.FormatString = "N0"
        Me.nudScoreType.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudScoreType.Properties.EditFormat.FormatString = "N0"
        Me.nudScoreType.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudScoreType.Properties.ShowCloseButton = True
        Me.nudScoreType.Size = New System.Drawing.Size(59, 20)
        Me.nudScoreType.TabIndex = 1
        Me.nudScoreType.ToolTip = "1 - Tỉ trọng (%)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2 - Điểm số"
        '
        'JS_Label23
        '
        Me.JS_Label23.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label23.Appearance.Options.UseFont = True
        Me.JS_Label23.Location = New System.Drawing.Point(15, 33)
        Me.JS_Label23.Name = "JS_Label23"
        Me.JS_Label23.Size = New System.Drawing.Size(147, 14)
        Me.JS_Label23.TabIndex = 0
        Me.JS_Label23.Text = "Đơn vị tính k.quả đánh giá:"
        '
        'JS_GroupControl3
        '
        Me.JS_GroupControl3.Controls.Add(Me.JS_Label21)
        Me.JS_GroupControl3.Controls.Add(Me.cmbPITAcctID)
        Me.JS_GroupControl3.Controls.Add(Me.JS_Label20)
        Me.JS_GroupControl3.Controls.Add(Me.cmbUFAcctID)
        Me.JS_GroupControl3.Controls.Add(Me.JS_Label19)
        Me.JS_GroupControl3.Controls.Add(Me.cmbJLAcctID)
        Me.JS_GroupControl3.Controls.Add(Me.JS_Label18)
        Me.JS_GroupControl3.Controls.Add(Me.cmbHIAcctID)
        Me.JS_GroupControl3.Controls.Add(Me.JS_Label17)
        Me.JS_GroupControl3.Controls.Add(Me.cmbSIAcctID)
        Me.JS_GroupControl3.IsCanEdit = False
        Me.JS_GroupControl3.Location = New System.Drawing.Point(312, 219)
        Me.JS_GroupControl3.Name = "JS_GroupControl3"
        Me.JS_GroupControl3.Size = New System.Drawing.Size(298, 156)
        Me.JS_GroupControl3.TabIndex = 7
        Me.JS_GroupControl3.Text = "Tài khoản hạch toán"
        Me.JS_GroupControl3.Value = CType(0, Byte)
        '
        'JS_Label21
        '
        Me.JS_Label21.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label21.Appearance.Options.UseFont = True
        Me.JS_Label21.Location = New System.Drawing.Point(15, 125)
        Me.JS_Label21.Name = "JS_Label21"
        Me.JS_Label21.Size = New System.Drawing.Size(134, 14)
        Me.JS_Label21.TabIndex = 8
        Me.JS_Label21.Text = "Thuế thu nhập cá nhân:"
        '
        'cmbPITAcctID
        '
        Me.cmbPITAcctID.EditValue = ""
        Me.cmbPITAcctID.EnterMoveNextControl = True
        Me.cmbPITAcctID.IsCanEdit = True
        Me.cmbPITAcctID.IsMenuHide = True
        Me.cmbPITAcctID.Location = New System.Drawing.Point(181, 122)
        Me.cmbPITAcctID.Name = "cmbPITAcctID"
        Me.cmbPITAcctID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbPITAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPITAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPITAcctID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPITAcctID.Properties.Appearance.Options.UseFont = True
        Me.cmbPITAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.cmbPITAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbPITAcctID.Properties.DropDownRows = 10
        Me.cmbPITAcctID.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbPITAcctID.Size = New System.Drawing.Size(100, 20)
        Me.cmbPITAcctID.TabIndex = 9
        Me.cmbPITAcctID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'JS_Label20
        '
        Me.JS_Label20.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label20.Appearance.Options.UseFont = True
        Me.JS_Label20.Location = New System.Drawing.Point(15, 102)
        Me.JS_Label20.Name = "JS_Label20"
        Me.JS_Label20.Size = New System.Drawing.Size(109, 14)
        Me.JS_Label20.TabIndex = 6
        Me.JS_Label20.Text = "Kinh phí công đoàn:"
        '
        'cmbUFAcctID
        '
        Me.cmbUFAcctID.EditValue = ""
        Me.cmbUFAcctID.EnterMoveNextControl = True
        Me.cmbUFAcctID.IsCanEdit = True
        Me.cmbUFAcctID.IsMenuHide = True
        Me.cmbUFAcctID.Location = New System.Drawing.Point(181, 99)
        Me.cmbUFAcctID.Name = "cmbUFAcctID"
        Me.cmbUFAcctID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbUFAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbUFAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbUFAcctID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbUFAcctID.Properties.Appearance.Options.UseFont = True
        Me.cmbUFAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.cmbUFAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbUFAcctID.Properties.DropDownRows = 10
        Me.cmbUFAcctID.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbUFAcctID.Size = New System.Drawing.Size(100, 20)
        Me.cmbUFAcctID.TabIndex = 7
        Me.cmbUFAcctID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'JS_Label19
        '
        Me.JS_Label19.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label19.Appearance.Options.UseFont = True
        Me.JS_Label19.Location = New System.Drawing.Point(15, 79)
        Me.JS_Label19.Name = "JS_Label19"
        Me.JS_Label19.Size = New System.Drawing.Size(122, 14)
        Me.JS_Label19.TabIndex = 4
        Me.JS_Label19.Text = "Bảo hiểm thất nghiệp:"
        '
        'cmbJLAcctID
        '
        Me.cmbJLAcctID.EditValue = ""
        Me.cmbJLAcctID.EnterMoveNextControl = True
        Me.cmbJLAcctID.IsCanEdit = True
        Me.cmbJLAcctID.IsMenuHide = True
        Me.cmbJLAcctID.Location = New System.Drawing.Point(181, 76)
        Me.cmbJLAcctID.Name = "cmbJLAcctID"
        Me.cmbJLAcctID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbJLAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbJLAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbJLAcctID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbJLAcctID.Properties.Appearance.Options.UseFont = True
        Me.cmbJLAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.cmbJLAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbJLAcctID.Properties.DropDownRows = 10
        Me.cmbJLAcctID.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbJLAcctID.Size = New System.Drawing.Size(100, 20)
        Me.cmbJLAcctID.TabIndex = 5
        Me.cmbJLAcctID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'JS_Label18
        '
        Me.JS_Label18.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label18.Appearance.Options.UseFont = True
        Me.JS_Label18.Location = New System.Drawing.Point(15, 56)
        Me.JS_Label18.Name = "JS_Label18"
        Me.JS_Label18.Size = New System.Drawing.Size(80, 14)
        Me.JS_Label18.TabIndex = 2
        Me.JS_Label18.Text = "Bảo hiểm y tế:"
        '
        'cmbHIAcctID
        '
        Me.cmbHIAcctID.EditValue = ""
        Me.cmbHIAcctID.EnterMoveNextControl = True
        Me.cmbHIAcctID.IsCanEdit = True
        Me.cmbHIAcctID.IsMenuHide = True
        Me.cmbHIAcctID.Location = New System.Drawing.Point(181, 53)
        Me.cmbHIAcctID.Name = "cmbHIAcctID"
        Me.cmbHIAcctID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbHIAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbHIAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbHIAcctID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbHIAcctID.Properties.Appearance.Options.UseFont = True
        Me.cmbHIAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.cmbHIAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbHIAcctID.Properties.DropDownRows = 10
        Me.cmbHIAcctID.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbHIAcctID.Size = New System.Drawing.Size(100, 20)
        Me.cmbHIAcctID.TabIndex = 3
        Me.cmbHIAcctID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'JS_Label17
        '
        Me.JS_Label17.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label17.Appearance.Options.UseFont = True
        Me.JS_Label17.Location = New System.Drawing.Point(15, 33)
        Me.JS_Label17.Name = "JS_Label17"
        Me.JS_Label17.Size = New System.Drawing.Size(90, 14)
        Me.JS_Label17.TabIndex = 0
        Me.JS_Label17.Text = "Bảo hiểm xã hội:"
        '
        'cmbSIAcctID
        '
        Me.cmbSIAcctID.EditValue = ""
        Me.cmbSIAcctID.EnterMoveNextControl = True
        Me.cmbSIAcctID.IsCanEdit = True
        Me.cmbSIAcctID.IsMenuHide = True
        Me.cmbSIAcctID.Location = New System.Drawing.Point(181, 30)
        Me.cmbSIAcctID.Name = "cmbSIAcctID"
        Me.cmbSIAcctID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbSIAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbSIAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbSIAcctID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSIAcctID.Properties.Appearance.Options.UseFont = True
        Me.cmbSIAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.cmbSIAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbSIAcctID.Properties.DropDownRows = 10
        Me.cmbSIAcctID.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbSIAcctID.Size = New System.Drawing.Size(100, 20)
        Me.cmbSIAcctID.TabIndex = 1
        Me.cmbSIAcctID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'page2
        '
        Me.page2.Controls.Add(Me.dgcSetup)
        Me.page2.Name = "page2"
        Me.page2.Size = New System.Drawing.Size(1098, 652)
        Me.page2.Text = "Định khoản"
        '
        'HR_ucSetup
        '
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "HR_ucSetup"
        Me.Size = New System.Drawing.Size(1100, 678)
        CType(Me.JS_GroupControl8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl8.ResumeLayout(False)
        Me.JS_GroupControl8.PerformLayout()
        CType(Me.nudMinMinuteT.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiMultiScan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsCtrlDup.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiMethod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsAdj.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiItemWork.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GroupControl7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl7.ResumeLayout(False)
        Me.JS_GroupControl7.PerformLayout()
        CType(Me.nudOverHourW.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOverHourY.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiSplitOT.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOverHourM.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOverHourD.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GroupControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl6.ResumeLayout(False)
        Me.JS_GroupControl6.PerformLayout()
        CType(Me.nudPercentUF2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPercentUF1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSalaryMaxUF.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GroupControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl5.ResumeLayout(False)
        Me.JS_GroupControl5.PerformLayout()
        CType(Me.nudPercentJL2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPercentJL1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSalaryMaxJL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl4.ResumeLayout(False)
        Me.JS_GroupControl4.PerformLayout()
        CType(Me.nudPercentHI2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPercentHI1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSalaryMaxHI.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudInsurDay.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl2.ResumeLayout(False)
        Me.JS_GroupControl2.PerformLayout()
        CType(Me.nudPercentSI2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPercentSI1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSalaryMaxSI.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudInsurBasic.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        Me.JS_GroupControl1.PerformLayout()
        CType(Me.nudiSeniority2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiSeniority1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcSetup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSetup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.page1.ResumeLayout(False)
        CType(Me.JS_GroupControl10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl10.ResumeLayout(False)
        Me.JS_GroupControl10.PerformLayout()
        CType(Me.chkIsCtrlOD.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsCtrlOT.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOldWoman.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOldMan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GroupControl9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl9.ResumeLayout(False)
        Me.JS_GroupControl9.PerformLayout()
        CType(Me.nudScoreStd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudScoreType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl3.ResumeLayout(False)
        Me.JS_GroupControl3.PerformLayout()
        CType(Me.cmbPITAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbUFAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbJLAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbHIAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbSIAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.page2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
