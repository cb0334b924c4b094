Partial Class HT_frmShiftList
    Inherits Libs.JS_Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HT_frmShiftList))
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
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.grb = New Welvotro.Libs.JS_GroupControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.page1 = New DevExpress.XtraTab.XtraTabPage()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.btnON = New Welvotro.Libs.JS_Button()
        Me.tmONTime2 = New DevExpress.XtraEditors.TimeEdit()
        Me.JS_Label9 = New Welvotro.Libs.JS_Label()
        Me.tmONTime1 = New DevExpress.XtraEditors.TimeEdit()
        Me.JS_Label10 = New Welvotro.Libs.JS_Label()
        Me.JS_Label8 = New Welvotro.Libs.JS_Label()
        Me.nudONhour = New Welvotro.Libs.JS_CalcEdit()
        Me.nudShiftWork = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label7 = New Welvotro.Libs.JS_Label()
        Me.nudiSalary3 = New Welvotro.Libs.JS_CalcEdit()
        Me.txtSymbol = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.nudiSalary2 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.nudiOT = New Welvotro.Libs.JS_CalcEdit()
        Me.nudiRelax = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.nudCheckOut2 = New Welvotro.Libs.JS_CalcEdit()
        Me.nudCheckIn2 = New Welvotro.Libs.JS_CalcEdit()
        Me.btnID = New Welvotro.Libs.JS_Button()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.nudPIT4 = New Welvotro.Libs.JS_CalcEdit()
        Me.nudPIT3 = New Welvotro.Libs.JS_CalcEdit()
        Me.nudPIT2 = New Welvotro.Libs.JS_CalcEdit()
        Me.nudPIT1 = New Welvotro.Libs.JS_CalcEdit()
        Me.nudiShift = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.nudCheckOut1 = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl12 = New Welvotro.Libs.JS_Label()
        Me.nudCheckIn1 = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl11 = New Welvotro.Libs.JS_Label()
        Me.tmTime4 = New DevExpress.XtraEditors.TimeEdit()
        Me.LabelControl9 = New Welvotro.Libs.JS_Label()
        Me.tmTime3 = New DevExpress.XtraEditors.TimeEdit()
        Me.LabelControl10 = New Welvotro.Libs.JS_Label()
        Me.tmTime2 = New DevExpress.XtraEditors.TimeEdit()
        Me.LabelControl8 = New Welvotro.Libs.JS_Label()
        Me.tmTime1 = New DevExpress.XtraEditors.TimeEdit()
        Me.LabelControl7 = New Welvotro.Libs.JS_Label()
        Me.nudShiftHour = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.nudiSalary1 = New Welvotro.Libs.JS_CalcEdit()
        Me.nudFactor4 = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl5 = New Welvotro.Libs.JS_Label()
        Me.nudFactor3 = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.nudFactor2 = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.nudFactor1 = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.txtShiftName1 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.txtShiftID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label66 = New Welvotro.Libs.JS_Label()
        Me.page2 = New DevExpress.XtraTab.XtraTabPage()
        Me.chkIsBsc = New Welvotro.Libs.JS_CheckBox()
        Me.txtShiftName2 = New Welvotro.Libs.JS_MemoText()
        Me.JS_Label6 = New Welvotro.Libs.JS_Label()
        Me.chkIsBonus = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsDayAvg = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsLocked = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsDayOff = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsDayInsur = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsDayStd = New Welvotro.Libs.JS_CheckBox()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.grb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grb.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.page1.SuspendLayout()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.tmONTime2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tmONTime1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudONhour.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudShiftWork.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiSalary3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSymbol.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiSalary2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiOT.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiRelax.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCheckOut2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCheckIn2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPIT4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPIT3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPIT2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPIT1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiShift.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCheckOut1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCheckIn1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tmTime4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tmTime3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tmTime2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tmTime1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudShiftHour.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiSalary1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFactor4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFactor3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFactor2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFactor1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtShiftName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtShiftID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.page2.SuspendLayout()
        CType(Me.chkIsBsc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtShiftName2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsBonus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsDayAvg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsDayOff.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsDayInsur.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsDayStd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DockManager1
        '
        Me.DockManager1.DockingOptions.ShowCloseButton = False
        Me.DockManager1.DockingOptions.ShowMaximizeButton = False
        Me.DockManager1.Form = Me
        Me.DockManager1.RootPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {Me.DockPanel1})
        Me.DockManager1.TopZIndexControls.AddRange(New String() {"DevExpress.XtraBars.BarDockControl", "DevExpress.XtraBars.StandaloneBarDockControl", "System.Windows.Forms.StatusBar", "System.Windows.Forms.MenuStrip", "System.Windows.Forms.StatusStrip", "DevExpress.XtraBars.Ribbon.RibbonStatusBar", "DevExpress.XtraBars.Ribbon.RibbonControl", "DevExpress.XtraBars.Navigation.OfficeNavigationBar", "DevExpress.XtraBars.Navigation.TileNavPane", "DevExpress.XtraBars.TabFormControl"})
        '
        'DockPanel1
        '
        Me.DockPanel1.Controls.Add(Me.DockPanel1_Container)
        Me.DockPanel1.Dock = DevExpress.XtraBars.Docking.DockingStyle.Right
        Me.DockPanel1.ID = New System.Guid("0d30177e-116c-40f5-88ce-65f6e64017c0")
        Me.DockPanel1.Location = New System.Drawing.Point(896, 3)
        Me.DockPanel1.Name = "DockPanel1"
        Me.DockPanel1.Options.AllowDockAsTabbedDocument = False
        Me.DockPanel1.Options.AllowDockFill = False
        Me.DockPanel1.Options.ShowCloseButton = False
        Me.DockPanel1.OriginalSize = New System.Drawing.Size(285, 200)
        Me.DockPanel1.Size = New System.Drawing.Size(285, 743)
        Me.DockPanel1.Text = "Tìm kiếm"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.AutoScroll = True
        Me.DockPanel1_Container.Controls.Add(Me.JS_FindBar1)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(4, 26)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(278, 714)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'JS_FindBar1
        '
        Me.JS_FindBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_FindBar1.IsCustomImp = False
        Me.JS_FindBar1.IsExcelUpdate = False
        Me.JS_FindBar1.Location = New System.Drawing.Point(0, 0)
        Me.JS_FindBar1.Name = "JS_FindBar1"
        Me.JS_FindBar1.SelectedVisible = False
        Me.JS_FindBar1.Size = New System.Drawing.Size(278, 714)
        Me.JS_FindBar1.TabIndex = 0
        '
        'grb
        '
        Me.grb.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grb.AppearanceCaption.Options.UseFont = True
        Me.grb.CaptionImageOptions.Image = Global.Welvotro.HT.My.Resources.Resources.Notes2
        Me.grb.Controls.Add(Me.dgcList)
        Me.grb.Controls.Add(Me.JS_ActionBar1)
        Me.grb.Controls.Add(Me.XtraTabControl1)
        Me.grb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grb.IsCanEdit = False
        Me.grb.Location = New System.Drawing.Point(3, 3)
        Me.grb.Name = "grb"
        Me.grb.Size = New System.Drawing.Size(893, 743)
        Me.grb.TabIndex = 0
        Me.grb.Text = "CA CHẤM CÔNG"
        Me.grb.Value = CType(0, Byte)
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(2, 273)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(889, 468)
        Me.dgcList.TabIndex = 1
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.Name = "dgvList"
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText = "Thêm"
        Me.JS_ActionBar1.AddToolTip = "Thêm mới (Ctrl+T)"
        Me.JS_ActionBar1.AddVisible = True
        Me.JS_ActionBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_ActionBar1.Appearance.Options.UseFont = True
        Me.JS_ActionBar1.CloseEnable = True
        Me.JS_ActionBar1.CloseImage = CType(resources.GetObject("JS_ActionBar1.CloseImage"), System.Drawing.Image)
        Me.JS_ActionBar1.CloseText = "Đóng"
        Me.JS_ActionBar1.CloseVisible = True
        Me.JS_ActionBar1.DelEnable = True
        Me.JS_ActionBar1.DelImage = CType(resources.GetObject("JS_ActionBar1.DelImage"), System.Drawing.Image)
        Me.JS_ActionBar1.DelText = "Xóa"
        Me.JS_ActionBar1.DelToolTip = "Xóa (Ctrl+B)"
        Me.JS_ActionBar1.DelVisible = True
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditToolTip = "Sửa (Ctrl+E)"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 235)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintToolTip = "Xem trước khi in (Ctrl+I)"
        Me.JS_ActionBar1.PrintVisible = True
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText = "Lưu"
        Me.JS_ActionBar1.SaveToolTip = "Lưu (Ctrl+L)"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(889, 38)
        Me.JS_ActionBar1.TabIndex = 0
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.XtraTabControl1.Location = New System.Drawing.Point(2, 23)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.page1
        Me.XtraTabControl1.Size = New System.Drawing.Size(889, 212)
        Me.XtraTabControl1.TabIndex = 0
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.page1, Me.page2})
        '
        'page1
        '
        Me.page1.Controls.Add(Me.JS_PanelControl1)
        Me.page1.Name = "page1"
        Me.page1.Size = New System.Drawing.Size(887, 186)
        Me.page1.Text = "Thông tin chung"
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.JS_GroupControl1)
        Me.JS_PanelControl1.Controls.Add(Me.nudShiftWork)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label7)
        Me.JS_PanelControl1.Controls.Add(Me.nudiSalary3)
        Me.JS_PanelControl1.Controls.Add(Me.txtSymbol)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label5)
        Me.JS_PanelControl1.Controls.Add(Me.nudiSalary2)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label4)
        Me.JS_PanelControl1.Controls.Add(Me.nudiOT)
        Me.JS_PanelControl1.Controls.Add(Me.nudiRelax)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Controls.Add(Me.nudCheckOut2)
        Me.JS_PanelControl1.Controls.Add(Me.nudCheckIn2)
        Me.JS_PanelControl1.Controls.Add(Me.btnID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.nudPIT4)
        Me.JS_PanelControl1.Controls.Add(Me.nudPIT3)
        Me.JS_PanelControl1.Controls.Add(Me.nudPIT2)
        Me.JS_PanelControl1.Controls.Add(Me.nudPIT1)
        Me.JS_PanelControl1.Controls.Add(Me.nudiShift)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.nudCheckOut1)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl12)
        Me.JS_PanelControl1.Controls.Add(Me.nudCheckIn1)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl11)
        Me.JS_PanelControl1.Controls.Add(Me.tmTime4)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl9)
        Me.JS_PanelControl1.Controls.Add(Me.tmTime3)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl10)
        Me.JS_PanelControl1.Controls.Add(Me.tmTime2)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl8)
        Me.JS_PanelControl1.Controls.Add(Me.tmTime1)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl7)
        Me.JS_PanelControl1.Controls.Add(Me.nudShiftHour)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl6)
        Me.JS_PanelControl1.Controls.Add(Me.nudiSalary1)
        Me.JS_PanelControl1.Controls.Add(Me.nudFactor4)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl5)
        Me.JS_PanelControl1.Controls.Add(Me.nudFactor3)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl4)
        Me.JS_PanelControl1.Controls.Add(Me.nudFactor2)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl3)
        Me.JS_PanelControl1.Controls.Add(Me.nudFactor1)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl2)
        Me.JS_PanelControl1.Controls.Add(Me.txtShiftName1)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl1)
        Me.JS_PanelControl1.Controls.Add(Me.txtShiftID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label66)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 10)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(887, 186)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Controls.Add(Me.btnON)
        Me.JS_GroupControl1.Controls.Add(Me.tmONTime2)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label9)
        Me.JS_GroupControl1.Controls.Add(Me.tmONTime1)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label10)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label8)
        Me.JS_GroupControl1.Controls.Add(Me.nudONhour)
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(535, 61)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(232, 109)
        Me.JS_GroupControl1.TabIndex = 47
        Me.JS_GroupControl1.Text = "Tính giờ công làm đêm"
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'btnON
        '
        Me.btnON.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnON.Appearance.Options.UseFont = True
        Me.btnON.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnON.ImageOptions.Image = Global.Welvotro.HT.My.Resources.Resources.addcalculatedfield_16x16
        Me.btnON.IsCanEdit = True
        Me.btnON.Location = New System.Drawing.Point(171, 30)
        Me.btnON.MenuStrip = Nothing
        Me.btnON.Name = "btnON"
        Me.btnON.Size = New System.Drawing.Size(22, 43)
        Me.btnON.TabIndex = 6
        Me.btnON.TabStop = False
        '
        'tmONTime2
        '
        Me.tmONTime2.EditValue = New Date(2016, 7, 29, 0, 0, 0, 0)
        Me.tmONTime2.EnterMoveNextControl = True
        Me.tmONTime2.Location = New System.Drawing.Point(68, 53)
        Me.tmONTime2.Name = "tmONTime2"
        Me.tmONTime2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.tmONTime2.Properties.TimeEditStyle = DevExpress.XtraEditors.Repository.TimeEditStyle.TouchUI
        Me.tmONTime2.Size = New System.Drawing.Size(100, 20)
        Me.tmONTime2.TabIndex = 3
        Me.tmONTime2.ToolTip = "Nhập giờ ra giữa ca=giờ vào giữa ca, nếu như giờ nghỉ giữa ca vẫn được tính lương."
        '
        'JS_Label9
        '
        Me.JS_Label9.Location = New System.Drawing.Point(16, 56)
        Me.JS_Label9.Name = "JS_Label9"
        Me.JS_Label9.Size = New System.Drawing.Size(46, 14)
        Me.JS_Label9.TabIndex = 2
        Me.JS_Label9.Text = "Đến giờ:"
        '
        'tmONTime1
        '
        Me.tmONTime1.EditValue = New Date(2016, 7, 29, 0, 0, 0, 0)
        Me.tmONTime1.EnterMoveNextControl = True
        Me.tmONTime1.Location = New System.Drawing.Point(68, 30)
        Me.tmONTime1.Name = "tmONTime1"
        Me.tmONTime1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.tmONTime1.Properties.TimeEditStyle = DevExpress.XtraEditors.Repository.TimeEditStyle.TouchUI
        Me.tmONTime1.Size = New System.Drawing.Size(100, 20)
        Me.tmONTime1.TabIndex = 1
        '
        'JS_Label10
        '
        Me.JS_Label10.Location = New System.Drawing.Point(16, 33)
        Me.JS_Label10.Name = "JS_Label10"
        Me.JS_Label10.Size = New System.Drawing.Size(40, 14)
        Me.JS_Label10.TabIndex = 0
        Me.JS_Label10.Text = "Từ giờ:"
        '
        'JS_Label8
        '
        Me.JS_Label8.Location = New System.Drawing.Point(16, 79)
        Me.JS_Label8.Name = "JS_Label8"
        Me.JS_Label8.Size = New System.Drawing.Size(106, 14)
        Me.JS_Label8.TabIndex = 4
        Me.JS_Label8.Text = "Giờ làm đêm tối đa:"
        '
        'nudONhour
        '
        Me.nudONhour.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudONhour.EnterMoveNextControl = True
        Me.nudONhour.FormatString = "N1"
        Me.nudONhour.IsCanEdit = True
        Me.nudONhour.Location = New System.Drawing.Point(128, 76)
        Me.nudONhour.MaxValue = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudONhour.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudONhour.Name = "nudONhour"
        Me.nudONhour.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudONhour.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudONhour.Properties.Appearance.Options.UseFont = True
        Me.nudONhour.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudONhour.Properties.DisplayFormat.FormatString = "N1"
        Me.nudONhour.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudONhour.Properties.EditFormat.FormatString = "N1"
        Me.nudONhour.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudONhour.Properties.ShowCloseButton = True
        Me.nudONhour.Size = New System.Drawing.Size(40, 20)
        Me.nudONhour.TabIndex = 5
        Me.nudONhour.ToolTip = "=-1 Không chặn tối đa" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "=0 Không tính ca đêm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ">0 Số giờ làm ca đêm tối đa đư" &
    "ợc tính"
        '
        'nudShiftWork
        '
        Me.nudShiftWork.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudShiftWork.EnterMoveNextControl = True
        Me.nudShiftWork.FormatString = "N1"
        Me.nudShiftWork.IsCanEdit = True
        Me.nudShiftWork.Location = New System.Drawing.Point(266, 12)
        Me.nudShiftWork.MaxValue = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudShiftWork.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudShiftWork.Name = "nudShiftWork"
        Me.nudShiftWork.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudShiftWork.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudShiftWork.Properties.Appearance.Options.UseFont = True
        Me.nudShiftWork.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudShiftWork.Properties.DisplayFormat.FormatString = "N1"
        Me.nudShiftWork.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudShiftWork.Properties.EditFormat.FormatString = "N1"
        Me.nudShiftWork.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudShiftWork.Properties.ShowCloseButton = True
        Me.nudShiftWork.Size = New System.Drawing.Size(45, 20)
        Me.nudShiftWork.TabIndex = 4
        Me.nudShiftWork.ToolTip = "Số giờ làm/nghỉ của 1 ca."
        '
        'JS_Label7
        '
        Me.JS_Label7.Location = New System.Drawing.Point(161, 15)
        Me.JS_Label7.Name = "JS_Label7"
        Me.JS_Label7.Size = New System.Drawing.Size(99, 14)
        Me.JS_Label7.TabIndex = 3
        Me.JS_Label7.Text = "Số giờ làm của ca:"
        Me.JS_Label7.ToolTip = "Giờ ca 1 công"
        '
        'nudiSalary3
        '
        Me.nudiSalary3.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiSalary3.EnterMoveNextControl = True
        Me.nudiSalary3.FormatString = "N0"
        Me.nudiSalary3.IsCanEdit = True
        Me.nudiSalary3.Location = New System.Drawing.Point(496, 12)
        Me.nudiSalary3.MaxValue = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudiSalary3.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiSalary3.Name = "nudiSalary3"
        Me.nudiSalary3.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiSalary3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiSalary3.Properties.Appearance.Options.UseFont = True
        Me.nudiSalary3.Properties.Appearance.Options.UseTextOptions = True
        Me.nudiSalary3.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.nudiSalary3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudiSalary3.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiSalary3.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiSalary3.Properties.EditFormat.FormatString = "N0"
        Me.nudiSalary3.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiSalary3.Properties.ShowCloseButton = True
        Me.nudiSalary3.Size = New System.Drawing.Size(29, 20)
        Me.nudiSalary3.TabIndex = 28
        Me.nudiSalary3.ToolTip = resources.GetString("nudiSalary3.ToolTip")
        '
        'txtSymbol
        '
        Me.txtSymbol.EditValue = ""
        Me.txtSymbol.EnterMoveNextControl = True
        Me.txtSymbol.IsASCII = True
        Me.txtSymbol.IsCanEdit = True
        Me.txtSymbol.Location = New System.Drawing.Point(61, 35)
        Me.txtSymbol.Name = "txtSymbol"
        Me.txtSymbol.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSymbol.Properties.MaxLength = 5
        Me.txtSymbol.Size = New System.Drawing.Size(70, 20)
        Me.txtSymbol.TabIndex = 6
        Me.txtSymbol.ToolTip = "Dùng để in bảng chấm công gộp mã ca cùng loại: Ca 1, Ca 2, Ca 3"
        '
        'JS_Label5
        '
        Me.JS_Label5.Location = New System.Drawing.Point(16, 38)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(44, 14)
        Me.JS_Label5.TabIndex = 5
        Me.JS_Label5.Text = "Ký hiệu:"
        '
        'nudiSalary2
        '
        Me.nudiSalary2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiSalary2.EnterMoveNextControl = True
        Me.nudiSalary2.FormatString = "N0"
        Me.nudiSalary2.IsCanEdit = True
        Me.nudiSalary2.Location = New System.Drawing.Point(460, 12)
        Me.nudiSalary2.MaxValue = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudiSalary2.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiSalary2.Name = "nudiSalary2"
        Me.nudiSalary2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiSalary2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiSalary2.Properties.Appearance.Options.UseFont = True
        Me.nudiSalary2.Properties.Appearance.Options.UseTextOptions = True
        Me.nudiSalary2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.nudiSalary2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudiSalary2.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiSalary2.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiSalary2.Properties.EditFormat.FormatString = "N0"
        Me.nudiSalary2.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiSalary2.Properties.ShowCloseButton = True
        Me.nudiSalary2.Size = New System.Drawing.Size(29, 20)
        Me.nudiSalary2.TabIndex = 27
        Me.nudiSalary2.ToolTip = resources.GetString("nudiSalary2.ToolTip")
        '
        'JS_Label4
        '
        Me.JS_Label4.Location = New System.Drawing.Point(535, 15)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(172, 14)
        Me.JS_Label4.TabIndex = 43
        Me.JS_Label4.Text = "Quy định cách tính giờ tăng ca:"
        '
        'nudiOT
        '
        Me.nudiOT.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiOT.EnterMoveNextControl = True
        Me.nudiOT.FormatString = "N0"
        Me.nudiOT.IsCanEdit = True
        Me.nudiOT.Location = New System.Drawing.Point(719, 12)
        Me.nudiOT.MaxValue = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudiOT.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudiOT.Name = "nudiOT"
        Me.nudiOT.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiOT.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiOT.Properties.Appearance.Options.UseFont = True
        Me.nudiOT.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions5, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject17, SerializableAppearanceObject18, SerializableAppearanceObject19, SerializableAppearanceObject20, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudiOT.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiOT.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiOT.Properties.EditFormat.FormatString = "N0"
        Me.nudiOT.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiOT.Properties.ShowCloseButton = True
        Me.nudiOT.Size = New System.Drawing.Size(48, 20)
        Me.nudiOT.TabIndex = 44
        Me.nudiOT.ToolTip = "1. = Giờ làm - Giờ ca" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2. = Giờ vào sớm, về muộn " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(chỉ áp d" &
    "ụng nếu chấm công = máy)"
        '
        'nudiRelax
        '
        Me.nudiRelax.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiRelax.EnterMoveNextControl = True
        Me.nudiRelax.FormatString = "N0"
        Me.nudiRelax.IsCanEdit = True
        Me.nudiRelax.Location = New System.Drawing.Point(719, 35)
        Me.nudiRelax.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudiRelax.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudiRelax.Name = "nudiRelax"
        Me.nudiRelax.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiRelax.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiRelax.Properties.Appearance.Options.UseFont = True
        Me.nudiRelax.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions6, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject21, SerializableAppearanceObject22, SerializableAppearanceObject23, SerializableAppearanceObject24, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudiRelax.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiRelax.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiRelax.Properties.EditFormat.FormatString = "N0"
        Me.nudiRelax.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiRelax.Properties.ShowCloseButton = True
        Me.nudiRelax.Size = New System.Drawing.Size(48, 20)
        Me.nudiRelax.TabIndex = 46
        Me.nudiRelax.ToolTip = "Số phút nghỉ giữa ca được tính công (không trừ)."
        '
        'JS_Label3
        '
        Me.JS_Label3.Location = New System.Drawing.Point(535, 38)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(178, 14)
        Me.JS_Label3.TabIndex = 45
        Me.JS_Label3.Text = "TG nghỉ giữa ca được tính công:"
        '
        'nudCheckOut2
        '
        Me.nudCheckOut2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudCheckOut2.EnterMoveNextControl = True
        Me.nudCheckOut2.FormatString = "N0"
        Me.nudCheckOut2.IsCanEdit = True
        Me.nudCheckOut2.Location = New System.Drawing.Point(477, 150)
        Me.nudCheckOut2.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudCheckOut2.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudCheckOut2.Name = "nudCheckOut2"
        Me.nudCheckOut2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudCheckOut2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudCheckOut2.Properties.Appearance.Options.UseFont = True
        Me.nudCheckOut2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions7, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject25, SerializableAppearanceObject26, SerializableAppearanceObject27, SerializableAppearanceObject28, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudCheckOut2.Properties.DisplayFormat.FormatString = "N0"
        Me.nudCheckOut2.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudCheckOut2.Properties.EditFormat.FormatString = "N0"
        Me.nudCheckOut2.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudCheckOut2.Properties.ShowCloseButton = True
        Me.nudCheckOut2.Size = New System.Drawing.Size(48, 20)
        Me.nudCheckOut2.TabIndex = 42
        Me.nudCheckOut2.ToolTip = "Số phút ra về muộn xem như về đúng giờ." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Nhập =0: K tính " &
    " TC cho thời gian ra muộn."
        '
        'nudCheckIn2
        '
        Me.nudCheckIn2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudCheckIn2.EnterMoveNextControl = True
        Me.nudCheckIn2.FormatString = "N0"
        Me.nudCheckIn2.IsCanEdit = True
        Me.nudCheckIn2.Location = New System.Drawing.Point(477, 127)
        Me.nudCheckIn2.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudCheckIn2.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudCheckIn2.Name = "nudCheckIn2"
        Me.nudCheckIn2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudCheckIn2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudCheckIn2.Properties.Appearance.Options.UseFont = True
        Me.nudCheckIn2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions8, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject29, SerializableAppearanceObject30, SerializableAppearanceObject31, SerializableAppearanceObject32, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudCheckIn2.Properties.DisplayFormat.FormatString = "N0"
        Me.nudCheckIn2.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudCheckIn2.Properties.EditFormat.FormatString = "N0"
        Me.nudCheckIn2.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudCheckIn2.Properties.ShowCloseButton = True
        Me.nudCheckIn2.Size = New System.Drawing.Size(48, 20)
        Me.nudCheckIn2.TabIndex = 39
        Me.nudCheckIn2.ToolTip = "Số phút VÀO MUỘN xem như vào đúng giờ."
        '
        'btnID
        '
        Me.btnID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnID.ImageOptions.Image = CType(resources.GetObject("btnID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnID.IsCanEdit = False
        Me.btnID.Location = New System.Drawing.Point(135, 12)
        Me.btnID.MenuStrip = Nothing
        Me.btnID.Name = "btnID"
        Me.btnID.Size = New System.Drawing.Size(20, 20)
        Me.btnID.TabIndex = 2
        Me.btnID.TabStop = False
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(330, 15)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(90, 14)
        Me.JS_Label2.TabIndex = 25
        Me.JS_Label2.Text = "Tính trên lương:"
        '
        'nudPIT4
        '
        Me.nudPIT4.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPIT4.EnterMoveNextControl = True
        Me.nudPIT4.FormatString = "N2"
        Me.nudPIT4.IsCanEdit = True
        Me.nudPIT4.Location = New System.Drawing.Point(219, 150)
        Me.nudPIT4.MaxValue = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudPIT4.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPIT4.Name = "nudPIT4"
        Me.nudPIT4.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudPIT4.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPIT4.Properties.Appearance.Options.UseFont = True
        Me.nudPIT4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions9, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject33, SerializableAppearanceObject34, SerializableAppearanceObject35, SerializableAppearanceObject36, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudPIT4.Properties.DisplayFormat.FormatString = "N2"
        Me.nudPIT4.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPIT4.Properties.EditFormat.FormatString = "N2"
        Me.nudPIT4.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPIT4.Properties.ShowCloseButton = True
        Me.nudPIT4.Size = New System.Drawing.Size(45, 20)
        Me.nudPIT4.TabIndex = 24
        Me.nudPIT4.ToolTip = "Hệ số tính thuế TNCN:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Ngày thường: 0.0" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Chủ nhật: 0.0" &
    Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Lễ, tết: 0.0" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'nudPIT3
        '
        Me.nudPIT3.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPIT3.EnterMoveNextControl = True
        Me.nudPIT3.FormatString = "N2"
        Me.nudPIT3.IsCanEdit = True
        Me.nudPIT3.Location = New System.Drawing.Point(219, 127)
        Me.nudPIT3.MaxValue = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudPIT3.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPIT3.Name = "nudPIT3"
        Me.nudPIT3.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudPIT3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPIT3.Properties.Appearance.Options.UseFont = True
        Me.nudPIT3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions10, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject37, SerializableAppearanceObject38, SerializableAppearanceObject39, SerializableAppearanceObject40, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudPIT3.Properties.DisplayFormat.FormatString = "N2"
        Me.nudPIT3.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPIT3.Properties.EditFormat.FormatString = "N2"
        Me.nudPIT3.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPIT3.Properties.ShowCloseButton = True
        Me.nudPIT3.Size = New System.Drawing.Size(45, 20)
        Me.nudPIT3.TabIndex = 21
        Me.nudPIT3.ToolTip = "Hệ số tính thuế TNCN:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Ca đêm ngày thường, không có TC: 0.0"
        '
        'nudPIT2
        '
        Me.nudPIT2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPIT2.EnterMoveNextControl = True
        Me.nudPIT2.FormatString = "N2"
        Me.nudPIT2.IsCanEdit = True
        Me.nudPIT2.Location = New System.Drawing.Point(219, 104)
        Me.nudPIT2.MaxValue = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudPIT2.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPIT2.Name = "nudPIT2"
        Me.nudPIT2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudPIT2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPIT2.Properties.Appearance.Options.UseFont = True
        Me.nudPIT2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions11, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject41, SerializableAppearanceObject42, SerializableAppearanceObject43, SerializableAppearanceObject44, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudPIT2.Properties.DisplayFormat.FormatString = "N2"
        Me.nudPIT2.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPIT2.Properties.EditFormat.FormatString = "N2"
        Me.nudPIT2.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPIT2.Properties.ShowCloseButton = True
        Me.nudPIT2.Size = New System.Drawing.Size(45, 20)
        Me.nudPIT2.TabIndex = 18
        Me.nudPIT2.ToolTip = "Hệ số tính thuế TNCN:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- CN: 1.0" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Lễ/Tết:" &
    " 1.0" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Ngày thường: 0"
        '
        'nudPIT1
        '
        Me.nudPIT1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPIT1.EnterMoveNextControl = True
        Me.nudPIT1.FormatString = "N2"
        Me.nudPIT1.IsCanEdit = True
        Me.nudPIT1.Location = New System.Drawing.Point(219, 81)
        Me.nudPIT1.MaxValue = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudPIT1.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPIT1.Name = "nudPIT1"
        Me.nudPIT1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudPIT1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPIT1.Properties.Appearance.Options.UseFont = True
        Me.nudPIT1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions12, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject45, SerializableAppearanceObject46, SerializableAppearanceObject47, SerializableAppearanceObject48, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudPIT1.Properties.DisplayFormat.FormatString = "N2"
        Me.nudPIT1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPIT1.Properties.EditFormat.FormatString = "N2"
        Me.nudPIT1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPIT1.Properties.ShowCloseButton = True
        Me.nudPIT1.Size = New System.Drawing.Size(45, 20)
        Me.nudPIT1.TabIndex = 15
        Me.nudPIT1.ToolTip = "Hệ số tính thuế TNCN:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Ngày thường: 1.0" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- C" &
    "hủ nhật/Lễ/Tết: 0.0"
        '
        'nudiShift
        '
        Me.nudiShift.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiShift.EnterMoveNextControl = True
        Me.nudiShift.FormatString = "N0"
        Me.nudiShift.IsCanEdit = True
        Me.nudiShift.Location = New System.Drawing.Point(281, 58)
        Me.nudiShift.MaxValue = New Decimal(New Integer() {9, 0, 0, 0})
        Me.nudiShift.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudiShift.Name = "nudiShift"
        Me.nudiShift.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiShift.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiShift.Properties.Appearance.Options.UseFont = True
        Me.nudiShift.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions13, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject49, SerializableAppearanceObject50, SerializableAppearanceObject51, SerializableAppearanceObject52, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudiShift.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiShift.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiShift.Properties.EditFormat.FormatString = "N0"
        Me.nudiShift.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiShift.Properties.ShowCloseButton = True
        Me.nudiShift.Size = New System.Drawing.Size(30, 20)
        Me.nudiShift.TabIndex = 12
        Me.nudiShift.ToolTip = resources.GetString("nudiShift.ToolTip")
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(223, 61)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(52, 14)
        Me.JS_Label1.TabIndex = 11
        Me.JS_Label1.Text = "Phân loại:"
        '
        'nudCheckOut1
        '
        Me.nudCheckOut1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudCheckOut1.EnterMoveNextControl = True
        Me.nudCheckOut1.FormatString = "N0"
        Me.nudCheckOut1.IsCanEdit = True
        Me.nudCheckOut1.Location = New System.Drawing.Point(425, 150)
        Me.nudCheckOut1.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudCheckOut1.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudCheckOut1.Name = "nudCheckOut1"
        Me.nudCheckOut1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudCheckOut1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudCheckOut1.Properties.Appearance.Options.UseFont = True
        Me.nudCheckOut1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions14, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject53, SerializableAppearanceObject54, SerializableAppearanceObject55, SerializableAppearanceObject56, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudCheckOut1.Properties.DisplayFormat.FormatString = "N0"
        Me.nudCheckOut1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudCheckOut1.Properties.EditFormat.FormatString = "N0"
        Me.nudCheckOut1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudCheckOut1.Properties.ShowCloseButton = True
        Me.nudCheckOut1.Size = New System.Drawing.Size(48, 20)
        Me.nudCheckOut1.TabIndex = 41
        Me.nudCheckOut1.ToolTip = "Số phút ra RA SỚM xem như ra đúng giờ." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(330, 151)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(81, 14)
        Me.LabelControl12.TabIndex = 40
        Me.LabelControl12.Text = "Về sớm/muộn:"
        '
        'nudCheckIn1
        '
        Me.nudCheckIn1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudCheckIn1.EnterMoveNextControl = True
        Me.nudCheckIn1.FormatString = "N0"
        Me.nudCheckIn1.IsCanEdit = True
        Me.nudCheckIn1.Location = New System.Drawing.Point(425, 127)
        Me.nudCheckIn1.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudCheckIn1.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudCheckIn1.Name = "nudCheckIn1"
        Me.nudCheckIn1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudCheckIn1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudCheckIn1.Properties.Appearance.Options.UseFont = True
        Me.nudCheckIn1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions15, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject57, SerializableAppearanceObject58, SerializableAppearanceObject59, SerializableAppearanceObject60, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudCheckIn1.Properties.DisplayFormat.FormatString = "N0"
        Me.nudCheckIn1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudCheckIn1.Properties.EditFormat.FormatString = "N0"
        Me.nudCheckIn1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudCheckIn1.Properties.ShowCloseButton = True
        Me.nudCheckIn1.Size = New System.Drawing.Size(48, 20)
        Me.nudCheckIn1.TabIndex = 38
        Me.nudCheckIn1.ToolTip = "Số phút vào sớm xem như vào đúng giờ." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Nhập =0: K tính  TC cho thời gian vào sớm."
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(330, 130)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(72, 14)
        Me.LabelControl11.TabIndex = 37
        Me.LabelControl11.Text = "Vào sớm/trễ:"
        '
        'tmTime4
        '
        Me.tmTime4.EditValue = New Date(2016, 7, 29, 0, 0, 0, 0)
        Me.tmTime4.EnterMoveNextControl = True
        Me.tmTime4.Location = New System.Drawing.Point(425, 104)
        Me.tmTime4.Name = "tmTime4"
        Me.tmTime4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.tmTime4.Properties.TimeEditStyle = DevExpress.XtraEditors.Repository.TimeEditStyle.TouchUI
        Me.tmTime4.Size = New System.Drawing.Size(100, 20)
        Me.tmTime4.TabIndex = 36
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(330, 107)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(59, 14)
        Me.LabelControl9.TabIndex = 35
        Me.LabelControl9.Text = "Giờ tan ca:"
        '
        'tmTime3
        '
        Me.tmTime3.EditValue = New Date(2016, 7, 29, 0, 0, 0, 0)
        Me.tmTime3.EnterMoveNextControl = True
        Me.tmTime3.Location = New System.Drawing.Point(425, 81)
        Me.tmTime3.Name = "tmTime3"
        Me.tmTime3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.tmTime3.Properties.TimeEditStyle = DevExpress.XtraEditors.Repository.TimeEditStyle.TouchUI
        Me.tmTime3.Size = New System.Drawing.Size(100, 20)
        Me.tmTime3.TabIndex = 34
        Me.tmTime3.ToolTip = "Nhập giờ ra giữa ca=giờ vào giữa ca, nếu như giờ nghỉ giữa ca vẫn được tính lương."
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(330, 84)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl10.TabIndex = 33
        Me.LabelControl10.Text = "Giờ vào giữa ca:"
        '
        'tmTime2
        '
        Me.tmTime2.EditValue = New Date(2016, 7, 29, 0, 0, 0, 0)
        Me.tmTime2.EnterMoveNextControl = True
        Me.tmTime2.Location = New System.Drawing.Point(425, 58)
        Me.tmTime2.Name = "tmTime2"
        Me.tmTime2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.tmTime2.Properties.TimeEditStyle = DevExpress.XtraEditors.Repository.TimeEditStyle.TouchUI
        Me.tmTime2.Size = New System.Drawing.Size(100, 20)
        Me.tmTime2.TabIndex = 32
        Me.tmTime2.ToolTip = "Nhập giờ ra giữa ca=giờ vào giữa ca, nếu như giờ nghỉ giữa ca vẫn được tính lương."
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(330, 61)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(78, 14)
        Me.LabelControl8.TabIndex = 31
        Me.LabelControl8.Text = "Giờ ra giữa ca:"
        '
        'tmTime1
        '
        Me.tmTime1.EditValue = New Date(2016, 7, 29, 0, 0, 0, 0)
        Me.tmTime1.EnterMoveNextControl = True
        Me.tmTime1.Location = New System.Drawing.Point(425, 35)
        Me.tmTime1.Name = "tmTime1"
        Me.tmTime1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.tmTime1.Properties.TimeEditStyle = DevExpress.XtraEditors.Repository.TimeEditStyle.TouchUI
        Me.tmTime1.Size = New System.Drawing.Size(100, 20)
        Me.tmTime1.TabIndex = 30
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(330, 38)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(60, 14)
        Me.LabelControl7.TabIndex = 29
        Me.LabelControl7.Text = "Giờ vào ca:"
        '
        'nudShiftHour
        '
        Me.nudShiftHour.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudShiftHour.EnterMoveNextControl = True
        Me.nudShiftHour.FormatString = "N1"
        Me.nudShiftHour.IsCanEdit = True
        Me.nudShiftHour.Location = New System.Drawing.Point(266, 35)
        Me.nudShiftHour.MaxValue = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudShiftHour.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudShiftHour.Name = "nudShiftHour"
        Me.nudShiftHour.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudShiftHour.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudShiftHour.Properties.Appearance.Options.UseFont = True
        Me.nudShiftHour.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject61, SerializableAppearanceObject62, SerializableAppearanceObject63, SerializableAppearanceObject64, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudShiftHour.Properties.DisplayFormat.FormatString = "N1"
        Me.nudShiftHour.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudShiftHour.Properties.EditFormat.FormatString = "N1"
        Me.nudShiftHour.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudShiftHour.Properties.ShowCloseButton = True
        Me.nudShiftHour.Size = New System.Drawing.Size(45, 20)
        Me.nudShiftHour.TabIndex = 8
        Me.nudShiftHour.ToolTip = "Số giờ làm/nghỉ được tính 1 công."
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(135, 38)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(117, 14)
        Me.LabelControl6.TabIndex = 7
        Me.LabelControl6.Text = "Số giờ tính là 1 công:"
        Me.LabelControl6.ToolTip = "Giờ ca 1 công"
        '
        'nudiSalary1
        '
        Me.nudiSalary1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiSalary1.EnterMoveNextControl = True
        Me.nudiSalary1.FormatString = "N0"
        Me.nudiSalary1.IsCanEdit = True
        Me.nudiSalary1.Location = New System.Drawing.Point(425, 12)
        Me.nudiSalary1.MaxValue = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudiSalary1.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiSalary1.Name = "nudiSalary1"
        Me.nudiSalary1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiSalary1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiSalary1.Properties.Appearance.Options.UseFont = True
        Me.nudiSalary1.Properties.Appearance.Options.UseTextOptions = True
        Me.nudiSalary1.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.nudiSalary1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions17, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject65, SerializableAppearanceObject66, SerializableAppearanceObject67, SerializableAppearanceObject68, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudiSalary1.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiSalary1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiSalary1.Properties.EditFormat.FormatString = "N0"
        Me.nudiSalary1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiSalary1.Properties.ShowCloseButton = True
        Me.nudiSalary1.Size = New System.Drawing.Size(29, 20)
        Me.nudiSalary1.TabIndex = 26
        Me.nudiSalary1.ToolTip = resources.GetString("nudiSalary1.ToolTip")
        '
        'nudFactor4
        '
        Me.nudFactor4.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFactor4.EnterMoveNextControl = True
        Me.nudFactor4.FormatString = "N2"
        Me.nudFactor4.IsCanEdit = True
        Me.nudFactor4.Location = New System.Drawing.Point(172, 150)
        Me.nudFactor4.MaxValue = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudFactor4.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFactor4.Name = "nudFactor4"
        Me.nudFactor4.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudFactor4.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudFactor4.Properties.Appearance.Options.UseFont = True
        Me.nudFactor4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions18, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject69, SerializableAppearanceObject70, SerializableAppearanceObject71, SerializableAppearanceObject72, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudFactor4.Properties.DisplayFormat.FormatString = "N2"
        Me.nudFactor4.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor4.Properties.EditFormat.FormatString = "N2"
        Me.nudFactor4.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor4.Properties.ShowCloseButton = True
        Me.nudFactor4.Size = New System.Drawing.Size(45, 20)
        Me.nudFactor4.TabIndex = 23
        Me.nudFactor4.ToolTip = "Hệ số tính lương:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ca đêm ngày Chủ nhật, lễ hoặc ngày thường có trùng TC:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Ngày thường: 0.5" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- C" &
    "hủ nhật: 0.7" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Lễ, tết: 0.9"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(16, 151)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(150, 14)
        Me.LabelControl5.TabIndex = 22
        Me.LabelControl5.Text = "Hệ số tính lương ca đêm 2:"
        '
        'nudFactor3
        '
        Me.nudFactor3.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFactor3.EnterMoveNextControl = True
        Me.nudFactor3.FormatString = "N2"
        Me.nudFactor3.IsCanEdit = True
        Me.nudFactor3.Location = New System.Drawing.Point(172, 127)
        Me.nudFactor3.MaxValue = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudFactor3.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFactor3.Name = "nudFactor3"
        Me.nudFactor3.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudFactor3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudFactor3.Properties.Appearance.Options.UseFont = True
        Me.nudFactor3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions19, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject73, SerializableAppearanceObject74, SerializableAppearanceObject75, SerializableAppearanceObject76, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudFactor3.Properties.DisplayFormat.FormatString = "N2"
        Me.nudFactor3.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor3.Properties.EditFormat.FormatString = "N2"
        Me.nudFactor3.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor3.Properties.ShowCloseButton = True
        Me.nudFactor3.Size = New System.Drawing.Size(45, 20)
        Me.nudFactor3.TabIndex = 20
        Me.nudFactor3.ToolTip = "Hệ số tính lương:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Ca đêm ngày thường, không có TC: 0.3"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(16, 130)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(150, 14)
        Me.LabelControl4.TabIndex = 19
        Me.LabelControl4.Text = "Hệ số tính lương ca đêm 1:"
        '
        'nudFactor2
        '
        Me.nudFactor2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFactor2.EnterMoveNextControl = True
        Me.nudFactor2.FormatString = "N2"
        Me.nudFactor2.IsCanEdit = True
        Me.nudFactor2.Location = New System.Drawing.Point(172, 104)
        Me.nudFactor2.MaxValue = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudFactor2.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFactor2.Name = "nudFactor2"
        Me.nudFactor2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudFactor2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudFactor2.Properties.Appearance.Options.UseFont = True
        Me.nudFactor2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions20, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject77, SerializableAppearanceObject78, SerializableAppearanceObject79, SerializableAppearanceObject80, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudFactor2.Properties.DisplayFormat.FormatString = "N2"
        Me.nudFactor2.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor2.Properties.EditFormat.FormatString = "N2"
        Me.nudFactor2.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor2.Properties.ShowCloseButton = True
        Me.nudFactor2.Size = New System.Drawing.Size(45, 20)
        Me.nudFactor2.TabIndex = 17
        Me.nudFactor2.ToolTip = "Hệ số tính lương:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- CN: 2.0" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Lễ/Tết: 4.0" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Ngày" &
    " thường: 0.5"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(16, 107)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(152, 14)
        Me.LabelControl3.TabIndex = 16
        Me.LabelControl3.Text = "Hệ số tính lương TC/CN/Lễ:"
        '
        'nudFactor1
        '
        Me.nudFactor1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFactor1.EnterMoveNextControl = True
        Me.nudFactor1.FormatString = "N2"
        Me.nudFactor1.IsCanEdit = True
        Me.nudFactor1.Location = New System.Drawing.Point(172, 81)
        Me.nudFactor1.MaxValue = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudFactor1.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFactor1.Name = "nudFactor1"
        Me.nudFactor1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudFactor1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudFactor1.Properties.Appearance.Options.UseFont = True
        Me.nudFactor1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions21, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject81, SerializableAppearanceObject82, SerializableAppearanceObject83, SerializableAppearanceObject84, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudFactor1.Properties.DisplayFormat.FormatString = "N2"
        Me.nudFactor1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor1.Properties.EditFormat.FormatString = "N2"
        Me.nudFactor1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor1.Properties.ShowCloseButton = True
        Me.nudFactor1.Size = New System.Drawing.Size(45, 20)
        Me.nudFactor1.TabIndex = 14
        Me.nudFactor1.ToolTip = "Hệ số tính lương:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Ngày thường: 1.0" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Chủ nhậ" &
    "t/Lễ/Tết: 0.0 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "->Đi làm vào ngày được nghỉ gọi là TC"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(16, 84)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(131, 14)
        Me.LabelControl2.TabIndex = 13
        Me.LabelControl2.Text = "Hệ số tính lương giờ ca:"
        '
        'txtShiftName1
        '
        Me.txtShiftName1.EditValue = ""
        Me.txtShiftName1.EnterMoveNextControl = True
        Me.txtShiftName1.IsASCII = False
        Me.txtShiftName1.IsCanEdit = True
        Me.txtShiftName1.Location = New System.Drawing.Point(61, 58)
        Me.txtShiftName1.Name = "txtShiftName1"
        Me.txtShiftName1.Properties.MaxLength = 100
        Me.txtShiftName1.Size = New System.Drawing.Size(156, 20)
        Me.txtShiftName1.TabIndex = 10
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(16, 61)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(42, 14)
        Me.LabelControl1.TabIndex = 9
        Me.LabelControl1.Text = "Tên ca:"
        '
        'txtShiftID
        '
        Me.txtShiftID.EditValue = ""
        Me.txtShiftID.EnterMoveNextControl = True
        Me.txtShiftID.IsASCII = True
        Me.txtShiftID.IsCanEdit = True
        Me.txtShiftID.Location = New System.Drawing.Point(61, 12)
        Me.txtShiftID.Name = "txtShiftID"
        Me.txtShiftID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtShiftID.Properties.MaxLength = 5
        Me.txtShiftID.Size = New System.Drawing.Size(70, 20)
        Me.txtShiftID.TabIndex = 1
        '
        'JS_Label66
        '
        Me.JS_Label66.Location = New System.Drawing.Point(16, 15)
        Me.JS_Label66.Name = "JS_Label66"
        Me.JS_Label66.Size = New System.Drawing.Size(35, 14)
        Me.JS_Label66.TabIndex = 0
        Me.JS_Label66.Text = "Mã ca:"
        '
        'page2
        '
        Me.page2.Controls.Add(Me.chkIsBsc)
        Me.page2.Controls.Add(Me.txtShiftName2)
        Me.page2.Controls.Add(Me.JS_Label6)
        Me.page2.Controls.Add(Me.chkIsBonus)
        Me.page2.Controls.Add(Me.chkIsDayAvg)
        Me.page2.Controls.Add(Me.chkIsLocked)
        Me.page2.Controls.Add(Me.chkIsDayOff)
        Me.page2.Controls.Add(Me.chkIsDayInsur)
        Me.page2.Controls.Add(Me.chkIsDayStd)
        Me.page2.Name = "page2"
        Me.page2.Size = New System.Drawing.Size(887, 186)
        Me.page2.Text = "Thông tin khác"
        '
        'chkIsBsc
        '
        Me.chkIsBsc.EnterMoveNextControl = True
        Me.chkIsBsc.IsCanEdit = True
        Me.chkIsBsc.Location = New System.Drawing.Point(15, 124)
        Me.chkIsBsc.Name = "chkIsBsc"
        Me.chkIsBsc.Properties.AutoHeight = False
        Me.chkIsBsc.Properties.AutoWidth = True
        Me.chkIsBsc.Properties.Caption = "Ca được tính lương-thưởng HTCV"
        Me.chkIsBsc.Size = New System.Drawing.Size(208, 20)
        Me.chkIsBsc.TabIndex = 5
        Me.chkIsBsc.Value = 0
        '
        'txtShiftName2
        '
        Me.txtShiftName2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtShiftName2.EditValue = ""
        Me.txtShiftName2.EnterMoveNextControl = True
        Me.txtShiftName2.IsCanEdit = False
        Me.txtShiftName2.Location = New System.Drawing.Point(240, 28)
        Me.txtShiftName2.Name = "txtShiftName2"
        Me.txtShiftName2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtShiftName2.Properties.Appearance.Options.UseFont = True
        Me.txtShiftName2.Properties.MaxLength = 4000
        Me.txtShiftName2.Size = New System.Drawing.Size(254, 139)
        Me.txtShiftName2.TabIndex = 8
        Me.txtShiftName2.ToolTip = "Ghi lại để nhớ: " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Tại sao đặt mã ca này?" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Nó được sử dụng trong trườ" &
    "ng hợp nào?"
        '
        'JS_Label6
        '
        Me.JS_Label6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label6.Appearance.Options.UseFont = True
        Me.JS_Label6.Location = New System.Drawing.Point(240, 12)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(46, 14)
        Me.JS_Label6.TabIndex = 7
        Me.JS_Label6.Text = "Ghi nhớ:"
        '
        'chkIsBonus
        '
        Me.chkIsBonus.EnterMoveNextControl = True
        Me.chkIsBonus.IsCanEdit = True
        Me.chkIsBonus.Location = New System.Drawing.Point(15, 101)
        Me.chkIsBonus.Name = "chkIsBonus"
        Me.chkIsBonus.Properties.AutoHeight = False
        Me.chkIsBonus.Properties.AutoWidth = True
        Me.chkIsBonus.Properties.Caption = "Ca được tính vào thưởng cuối năm"
        Me.chkIsBonus.Size = New System.Drawing.Size(214, 20)
        Me.chkIsBonus.TabIndex = 4
        Me.chkIsBonus.Value = 0
        '
        'chkIsDayAvg
        '
        Me.chkIsDayAvg.EnterMoveNextControl = True
        Me.chkIsDayAvg.IsCanEdit = True
        Me.chkIsDayAvg.Location = New System.Drawing.Point(15, 78)
        Me.chkIsDayAvg.Name = "chkIsDayAvg"
        Me.chkIsDayAvg.Properties.AutoHeight = False
        Me.chkIsDayAvg.Properties.AutoWidth = True
        Me.chkIsDayAvg.Properties.Caption = "Ca được tính vào lương bình quân"
        Me.chkIsDayAvg.Size = New System.Drawing.Size(209, 20)
        Me.chkIsDayAvg.TabIndex = 3
        Me.chkIsDayAvg.Value = 0
        '
        'chkIsLocked
        '
        Me.chkIsLocked.EnterMoveNextControl = True
        Me.chkIsLocked.IsCanEdit = True
        Me.chkIsLocked.Location = New System.Drawing.Point(15, 147)
        Me.chkIsLocked.Name = "chkIsLocked"
        Me.chkIsLocked.Properties.AutoHeight = False
        Me.chkIsLocked.Properties.AutoWidth = True
        Me.chkIsLocked.Properties.Caption = "Khóa"
        Me.chkIsLocked.Size = New System.Drawing.Size(50, 20)
        Me.chkIsLocked.TabIndex = 6
        Me.chkIsLocked.TabStop = False
        Me.chkIsLocked.Value = 0
        '
        'chkIsDayOff
        '
        Me.chkIsDayOff.EnterMoveNextControl = True
        Me.chkIsDayOff.IsCanEdit = True
        Me.chkIsDayOff.Location = New System.Drawing.Point(15, 55)
        Me.chkIsDayOff.Name = "chkIsDayOff"
        Me.chkIsDayOff.Properties.AutoHeight = False
        Me.chkIsDayOff.Properties.AutoWidth = True
        Me.chkIsDayOff.Properties.Caption = "Ca được tính công tính phép năm"
        Me.chkIsDayOff.Size = New System.Drawing.Size(208, 20)
        Me.chkIsDayOff.TabIndex = 2
        Me.chkIsDayOff.Value = 0
        '
        'chkIsDayInsur
        '
        Me.chkIsDayInsur.EnterMoveNextControl = True
        Me.chkIsDayInsur.IsCanEdit = True
        Me.chkIsDayInsur.Location = New System.Drawing.Point(15, 32)
        Me.chkIsDayInsur.Name = "chkIsDayInsur"
        Me.chkIsDayInsur.Properties.AutoHeight = False
        Me.chkIsDayInsur.Properties.AutoWidth = True
        Me.chkIsDayInsur.Properties.Caption = "Ca được tính công tính BH"
        Me.chkIsDayInsur.Size = New System.Drawing.Size(168, 20)
        Me.chkIsDayInsur.TabIndex = 1
        Me.chkIsDayInsur.Value = 0
        '
        'chkIsDayStd
        '
        Me.chkIsDayStd.EnterMoveNextControl = True
        Me.chkIsDayStd.IsCanEdit = True
        Me.chkIsDayStd.Location = New System.Drawing.Point(15, 9)
        Me.chkIsDayStd.Name = "chkIsDayStd"
        Me.chkIsDayStd.Properties.AutoHeight = False
        Me.chkIsDayStd.Properties.AutoWidth = True
        Me.chkIsDayStd.Properties.Caption = "Ca được tính vào công chuẩn"
        Me.chkIsDayStd.Size = New System.Drawing.Size(184, 20)
        Me.chkIsDayStd.TabIndex = 0
        Me.chkIsDayStd.Value = 0
        '
        'HT_frmShiftList
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1184, 749)
        Me.Controls.Add(Me.grb)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "HT_frmShiftList"
        Me.Text = "Danh mục ca"
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel1.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.grb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grb.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.page1.ResumeLayout(False)
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        Me.JS_GroupControl1.PerformLayout()
        CType(Me.tmONTime2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tmONTime1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudONhour.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudShiftWork.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiSalary3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSymbol.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiSalary2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiOT.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiRelax.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCheckOut2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCheckIn2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPIT4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPIT3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPIT2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPIT1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiShift.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCheckOut1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCheckIn1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tmTime4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tmTime3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tmTime2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tmTime1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudShiftHour.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiSalary1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFactor4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFactor3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFactor2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFactor1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtShiftName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtShiftID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.page2.ResumeLayout(False)
        Me.page2.PerformLayout()
        CType(Me.chkIsBsc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtShiftName2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsBonus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsDayAvg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsDayOff.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsDayInsur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsDayStd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
