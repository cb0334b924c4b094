<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PM_frmInvoice
    Inherits Welvotro.Libs.JS_Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmbiApp As Welvotro.Libs.JS_Combo
    Friend WithEvents cmbBranchID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl4 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl2 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
    Friend WithEvents txtDocumentID As Welvotro.Libs.JS_TextBox
    Friend WithEvents lbProjectID As Welvotro.Libs.JS_Label
    Friend WithEvents pageInv As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents txtInvForm As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_GroupControl2 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents txtCusItem As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl35 As Welvotro.Libs.JS_Label
    Friend WithEvents txtCusText As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl34 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbCusNationID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl33 As Welvotro.Libs.JS_Label
    Friend WithEvents txtCusTruck As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl32 As Welvotro.Libs.JS_Label
    Friend WithEvents cldCusDate As Welvotro.Libs.JS_DateEdit
    Friend WithEvents LabelControl31 As Welvotro.Libs.JS_Label
    Friend WithEvents txtCusNo As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl30 As Welvotro.Libs.JS_Label
    Friend WithEvents txtInvRemark As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl29 As Welvotro.Libs.JS_Label
    Friend WithEvents txtInvMode As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl28 As Welvotro.Libs.JS_Label
    Friend WithEvents txtInvBuyer As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl27 As Welvotro.Libs.JS_Label
    Friend WithEvents txtInvCode As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl26 As Welvotro.Libs.JS_Label
    Friend WithEvents txtInvAddr As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl25 As Welvotro.Libs.JS_Label
    Friend WithEvents txtInvName As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl24 As Welvotro.Libs.JS_Label
    Friend WithEvents cldInvDate As Welvotro.Libs.JS_DateEdit
    Friend WithEvents LabelControl20 As Welvotro.Libs.JS_Label
    Friend WithEvents txtInvNo As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl19 As Welvotro.Libs.JS_Label
    Friend WithEvents txtInvSeri As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl18 As Welvotro.Libs.JS_Label
    Friend WithEvents pageDev As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents LabelControl22 As Welvotro.Libs.JS_Label
    Friend WithEvents txtDevAddr As Welvotro.Libs.JS_MemoText
    Friend WithEvents txtDevWeigh As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl17 As Welvotro.Libs.JS_Label
    Friend WithEvents txtDevTel As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl16 As Welvotro.Libs.JS_Label
    Friend WithEvents txtDevReceiver As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl15 As Welvotro.Libs.JS_Label
    Friend WithEvents txtDevDriver As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl14 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl13 As Welvotro.Libs.JS_Label
    Friend WithEvents txtDevShipper As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl11 As Welvotro.Libs.JS_Label
    Friend WithEvents slkDebtObjID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvDebtObjID As Welvotro.Libs.JS_GridView
    Friend WithEvents slkObjectID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvObjectID As Welvotro.Libs.JS_GridView
    Friend WithEvents txtMemo2 As Welvotro.Libs.JS_MemoText
    Friend WithEvents txtMemo1 As Welvotro.Libs.JS_MemoText
    Friend WithEvents slkProjID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvProjID As Welvotro.Libs.JS_GridView
    Friend WithEvents slkStaffID As Welvotro.Libs.JS_Search
    Friend WithEvents JS_GridView1 As Welvotro.Libs.JS_GridView
    Friend WithEvents bgrWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents slkDevTruckID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvDevTruckID As Welvotro.Libs.JS_GridView

End Class
