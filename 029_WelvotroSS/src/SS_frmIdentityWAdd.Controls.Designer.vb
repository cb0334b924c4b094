Imports Welvotro.Libs

Partial Class SS_frmIdentityWAdd
    Inherits Welvotro.Libs.JS_Form

    Friend WithEvents grbOrder As Welvotro.Libs.JS_GroupControl
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
    Friend WithEvents txtItemName1 As Welvotro.Libs.JS_MemoText
    Friend WithEvents nudKgGross As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents slkLocalID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvLocalID As Welvotro.Libs.JS_GridView
    Friend WithEvents cmbStoreID As Welvotro.Libs.JS_Combo
    Friend WithEvents JS_Label4 As Welvotro.Libs.JS_Label
    Friend WithEvents slkMachineID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvMachineID As Welvotro.Libs.JS_GridView
    Friend WithEvents JS_Label5 As Welvotro.Libs.JS_Label
    Friend WithEvents nudQtyUM3 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents nudQtyUM2 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents nudQtyUM1 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents lblUMID3 As Welvotro.Libs.JS_Label
    Friend WithEvents lblUMID2 As Welvotro.Libs.JS_Label
    Friend WithEvents lblUMID1 As Welvotro.Libs.JS_Label
    Friend WithEvents btnCalc As Welvotro.Libs.JS_Button
    Friend WithEvents btnRun As Welvotro.Libs.JS_Button
    Friend WithEvents chkIsAbc As Welvotro.Libs.JS_CheckBox
    Friend WithEvents btnStop As Welvotro.Libs.JS_Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents slkItemID As Welvotro.Libs.JS_Search
    Friend WithEvents JS_GridView1 As Welvotro.Libs.JS_GridView
    Friend WithEvents slkDepartID As JS_Search
    Friend WithEvents dgvDepartID As JS_GridView
    Friend WithEvents JS_Label1 As JS_Label
    Friend WithEvents cldWorkDate As JS_DateEdit
    Friend WithEvents JS_Label2 As JS_Label
    Friend WithEvents slkAbcID As JS_Search
    Friend WithEvents dgvAbcID As JS_GridView
    Friend WithEvents JS_Label10 As JS_Label
    Friend WithEvents optShift As JS_RadioGroup
    Friend WithEvents JS_Label6 As JS_Label
    Friend WithEvents JS_Label7 As JS_Label
    Friend WithEvents nudKgPack1 As JS_CalcEdit
    Friend WithEvents nudKgPack2 As JS_CalcEdit
    Friend WithEvents JS_Label8 As JS_Label
    Friend WithEvents nudKgPack As JS_CalcEdit
    Friend WithEvents JS_Label11 As JS_Label
    Friend WithEvents nudQtyQC As JS_CalcEdit
    Friend WithEvents nudQuantitative As JS_CalcEdit
    Friend WithEvents JS_Label9 As JS_Label
    Friend WithEvents slkMachineID2 As JS_Search
    Friend WithEvents JS_GridView2 As JS_GridView
    Friend WithEvents slkEmp4ID As JS_Search
    Friend WithEvents JS_GridView4 As JS_GridView
    Friend WithEvents slkEmp3ID As JS_Search
    Friend WithEvents JS_GridView3 As JS_GridView
    Friend WithEvents slkEmp2ID As JS_Search
    Friend WithEvents JS_GridView5 As JS_GridView
    Friend WithEvents JS_Label13 As JS_Label
    Friend WithEvents slkEmp1ID As JS_Search
    Friend WithEvents JS_GridView6 As JS_GridView
    Friend WithEvents nudPalletKg As JS_CalcEdit
    Friend WithEvents JS_Label15 As JS_Label
End Class
