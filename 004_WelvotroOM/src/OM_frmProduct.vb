' Declares, as one Partial part of a form deriving from Libs.JS_Form, the form's controls and
' components, each as a Friend WithEvents field. Because the class is Partial, these fields join
' every other Partial declaration of OM_frmProduct to make one form type. WithEvents lets any
' method of the class bind to these objects' events through a Handles clause. Friend makes them
' reachable from other code in the same assembly. Each field is Nothing until an instance is
' assigned, and assigning a new instance moves any Handles-bound handlers to it.
Partial Public Class OM_frmProduct
    Inherits Libs.JS_Form

    'Required by the Windows Form Designer

    Friend WithEvents cmbiApp As Libs.JS_Combo
    Friend WithEvents cmbBranchID As Libs.JS_Combo
    Friend WithEvents LabelControl4 As Libs.JS_Label
    Friend WithEvents LabelControl2 As Libs.JS_Label
    Friend WithEvents txtDocumentID As Libs.JS_TextBox
    Friend WithEvents lbProjectID As Libs.JS_Label
    ''' <summary>
    ''' Declaring a tab page here only makes it reachable by name; it appears on the form only once
    ''' it is added to a tab control's pages.
    ''' </summary>
    Friend WithEvents pageInv As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents txtInvForm As Libs.JS_TextBox
    Friend WithEvents LabelControl18 As Libs.JS_Label
    Friend WithEvents chkIsNoneCost As Libs.JS_CheckBox
    Friend WithEvents LabelControl40 As Libs.JS_Label
    Friend WithEvents LabelControl39 As Libs.JS_Label
    Friend WithEvents LabelControl38 As Libs.JS_Label
    Friend WithEvents cmbVatAcctID As Libs.JS_Combo
    Friend WithEvents LabelControl37 As Libs.JS_Label
    Friend WithEvents chkIsImport As Libs.JS_CheckBox
    Friend WithEvents txtInvRemark As Libs.JS_TextBox
    Friend WithEvents LabelControl29 As Libs.JS_Label
    Friend WithEvents txtInvMode As Libs.JS_TextBox
    Friend WithEvents LabelControl28 As Libs.JS_Label
    Friend WithEvents txtInvBuyer As Libs.JS_TextBox
    Friend WithEvents LabelControl27 As Libs.JS_Label
    Friend WithEvents txtInvCode As Libs.JS_TextBox
    Friend WithEvents LabelControl26 As Libs.JS_Label
    Friend WithEvents txtInvAddr As Libs.JS_TextBox
    Friend WithEvents LabelControl25 As Libs.JS_Label
    Friend WithEvents txtInvName As Libs.JS_TextBox
    Friend WithEvents LabelControl24 As Libs.JS_Label
    Friend WithEvents cldInvDate As Libs.JS_DateEdit
    Friend WithEvents LabelControl20 As Libs.JS_Label
    Friend WithEvents txtInvNo As Libs.JS_TextBox
    Friend WithEvents LabelControl19 As Libs.JS_Label
    Friend WithEvents txtInvSeri As Libs.JS_TextBox
    Friend WithEvents pageDev As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents JS_Label13 As Libs.JS_Label
    Friend WithEvents txtDevAddr As Libs.JS_MemoText
    Friend WithEvents txtDevReceiver As Libs.JS_TextBox
    Friend WithEvents LabelControl15 As Libs.JS_Label
    Friend WithEvents txtDevDriver As Libs.JS_TextBox
    Friend WithEvents LabelControl14 As Libs.JS_Label
    Friend WithEvents LabelControl13 As Libs.JS_Label
    Friend WithEvents txtDevShipper As Libs.JS_TextBox
    Friend WithEvents LabelControl11 As Libs.JS_Label
    ''' <summary>
    ''' Each JS_Search field is declared next to a JS_GridView with the same suffix, here ObjectID,
    ''' so the two can be matched by name.
    ''' </summary>
    Friend WithEvents slkObjectID As Libs.JS_Search
    Friend WithEvents dgvObjectID As Libs.JS_GridView
    Friend WithEvents txtMemo2 As Libs.JS_MemoText
    Friend WithEvents txtMemo1 As Libs.JS_MemoText
    Friend WithEvents slkProjID As Libs.JS_Search
    Friend WithEvents dgvProjID As Libs.JS_GridView
    Friend WithEvents slkCostID As Libs.JS_Search
    Friend WithEvents dgvCostID As Libs.JS_GridView
    Friend WithEvents slkJobID As Libs.JS_Search
    Friend WithEvents dgvJobID As Libs.JS_GridView
    Friend WithEvents cldEntryTime As Libs.JS_TimeEdit
    Friend WithEvents flpBarcode As DevExpress.Utils.FlyoutPanel
    Friend WithEvents BarScan1 As AP.AP_ucBarcode
    ''' <summary>
    ''' DoWork runs on a thread-pool thread, so code there must not touch these controls directly.
    ''' ProgressChanged and RunWorkerCompleted are raised through the synchronization context
    ''' captured by RunWorkerAsync, which is the UI thread when it is called from the form.
    ''' </summary>
    Friend WithEvents bgrWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents slkDevTruckID As Libs.JS_Search
    Friend WithEvents dgvDevTruckID As Libs.JS_GridView
    Friend WithEvents btnWeigh As Libs.JS_Button
    Friend WithEvents txtDevWeigh As Libs.JS_TextBox
    Friend WithEvents LabelControl17 As Libs.JS_Label

End Class
