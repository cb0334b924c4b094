Imports System.Windows.Forms
Imports Welvotro.Libs

Partial Class IM_frmRequire
    Inherits JS_Form

    Friend WithEvents LabelControl2 As JS_Label
    Friend WithEvents LabelControl1 As JS_Label
    Friend WithEvents txtDocumentID As JS_TextBox
    Friend WithEvents lbProjectID As JS_Label
    Friend WithEvents dgcItem As JS_GridControl
    Friend WithEvents dgvItem As JS_GridView
    Friend WithEvents JS_PanelControl1 As JS_PanelControl
    Friend WithEvents btnCalc As JS_Button
    Friend WithEvents nudFactor1 As JS_CalcEdit
    Friend WithEvents JS_Label2 As JS_Label
    Friend WithEvents txtUMID3 As JS_TextBox
    Friend WithEvents JS_Label1 As JS_Label
    Friend WithEvents txtUMID2 As JS_TextBox
    Friend WithEvents LabelControl48 As JS_Label
    Friend WithEvents txtUMID1 As JS_TextBox
    Friend WithEvents LabelControl47 As JS_Label
    Friend WithEvents txtItemID As JS_TextBox
    Friend WithEvents LabelControl45 As JS_Label
    Friend WithEvents dgcList As JS_GridControl
    Friend WithEvents dgvList As JS_GridView
    Friend WithEvents pageDoc As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabDetail As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tabEntry As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageDev As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents cldDeclDate As JS_DateEdit
    Friend WithEvents JS_Label9 As JS_Label
    Friend WithEvents cldContDate As JS_DateEdit
    Friend WithEvents JS_Label8 As JS_Label
    Friend WithEvents txtDevRemark As JS_MemoText
    Friend WithEvents txtDevChecker As JS_TextBox
    Friend WithEvents JS_Label4 As JS_Label
    Friend WithEvents txtDevShipper As JS_TextBox
    Friend WithEvents LabelControl11 As JS_Label
    Friend WithEvents nudFactor3 As JS_CalcEdit
    Friend WithEvents JS_Label11 As JS_Label
    Friend WithEvents JS_Label12 As JS_Label
    Friend WithEvents JS_Label13 As JS_Label
    Friend WithEvents slkIEmodeID As JS_Search
    Friend WithEvents dgvIEmodeID As JS_GridView
    Friend WithEvents slkTransIV As JS_Search
    Friend WithEvents dgvTransIV As JS_GridView
    Friend WithEvents slkAssignTo As JS_Search
    Friend WithEvents dgvAssignTo As JS_GridView
    Friend WithEvents slkObjectID As JS_Search
    Friend WithEvents dgvObjectID As JS_GridView
    Friend WithEvents btnGet As JS_Button
    Friend WithEvents btnOSS As JS_Button
    Friend WithEvents slkDevRequirer As JS_Search
    Friend WithEvents dgvDevRequirer As JS_GridView
    Friend WithEvents JS_Label14 As JS_Label
    Friend WithEvents txtMemo2 As JS_MemoText
    Friend WithEvents txtMemo1 As JS_MemoText
    Friend WithEvents JS_Label15 As JS_Label
    Friend WithEvents cldDevDate As JS_DateEdit
    Friend WithEvents JS_Label16 As JS_Label
    Friend WithEvents nudDevShipNo As JS_CalcEdit
    Friend WithEvents JS_Label17 As JS_Label
    Friend WithEvents cldDevDate2 As JS_TimeEdit
    Friend WithEvents cldDevDate1 As JS_TimeEdit
End Class
