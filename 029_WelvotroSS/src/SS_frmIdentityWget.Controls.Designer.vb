Imports Welvotro.Libs

Partial Class SS_frmIdentityWget
    Inherits JS_Form
    Friend WithEvents grbPack As JS_GroupControl
    Friend WithEvents grbOrder As JS_GroupControl
    Friend WithEvents JS_ActionBar1 As JS_ActionBar
    Friend WithEvents dgcPack As JS_GridControl
    Friend WithEvents dgvPack As JS_GridView
    Friend WithEvents dgcItem As JS_GridControl
    Friend WithEvents dgvItem As JS_GridView
    Friend WithEvents JS_Label1 As JS_Label
    Friend WithEvents txtEntryID As JS_TextButton
    Friend WithEvents txtItemID As JS_TextBox
    Friend WithEvents JS_Label3 As JS_Label
    Friend WithEvents txtItemName1 As JS_MemoText
    Friend WithEvents nudKgGross As JS_CalcEdit
    Friend WithEvents slkLocalID As JS_Search
    Friend WithEvents dgvLocalID As JS_GridView
    Friend WithEvents cmbStoreID As JS_Combo
    Friend WithEvents JS_Label4 As JS_Label
    Friend WithEvents slkMachineID As JS_Search
    Friend WithEvents dgvMachineID As JS_GridView
    Friend WithEvents JS_Label5 As JS_Label
    Friend WithEvents nudQtyUM3 As JS_CalcEdit
    Friend WithEvents nudQtyUM2 As JS_CalcEdit
    Friend WithEvents nudQtyUM1 As JS_CalcEdit
    Friend WithEvents lblUMID3 As JS_Label
    Friend WithEvents lblUMID2 As JS_Label
    Friend WithEvents lblUMID1 As JS_Label
    Friend WithEvents JS_Label7 As JS_Label
    Friend WithEvents nudKgPack As JS_CalcEdit
    Friend WithEvents txtRdRowID As JS_TextBox
    Friend WithEvents btnCalc As JS_Button
    Friend WithEvents btnLocal As JS_Button
    Friend WithEvents flpKey As FlowLayoutPanel
    Friend WithEvents SplitterControl1 As DevExpress.XtraEditors.SplitterControl
    Friend WithEvents btnRun As JS_Button
    Friend WithEvents chkIsAbc As JS_CheckBox
    Friend WithEvents btnStop As JS_Button
    Friend WithEvents Timer1 As Timer
    Friend WithEvents SerialPort1 As IO.Ports.SerialPort
    Friend WithEvents JS_Label8 As JS_Label
    Friend WithEvents txtOrderID As JS_TextButton
    Friend WithEvents dgcScan As JS_GridControl
    Friend WithEvents dgvScan As JS_GridView
    Friend WithEvents SplitterControl2 As DevExpress.XtraEditors.SplitterControl
    Friend WithEvents btnDaily As JS_Button
    Friend WithEvents nudQuantitative As JS_CalcEdit
    Friend WithEvents JS_Label2 As JS_Label
    Friend WithEvents slkAbcID As JS_Search
    Friend WithEvents dgvAbcID As JS_GridView
    Friend WithEvents JS_Label9 As JS_Label
    Friend WithEvents cldWorkDate As JS_DateEdit
    Friend WithEvents optShift As JS_RadioGroup
    Friend WithEvents ToolTipController1 As DevExpress.Utils.ToolTipController
    Friend WithEvents nudKgPack1 As JS_CalcEdit
End Class
