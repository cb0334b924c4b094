' Declares the controls of a Windows Forms entry window as fields of a designer-generated partial
' class that inherits JS_Form from Welvotro.Libs. The declarations carry no logic. Because every
' control is declared WithEvents, any handler in the class written with a Handles clause on one of
' these fields is attached when the field is assigned and detached when it is reassigned. The
' controls include two tab controls with their pages, two grid control and view pairs, seven
' search editors that each have a matching grid view, and a background worker.
Imports Welvotro.Libs
Imports Welvotro.Tools

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class PM_frmReceive
    Inherits Welvotro.Libs.JS_Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend access lets any code in the same assembly reach these controls directly, not only
    ''' code inside this form, so renaming or removing a field can break callers outside this class.
    ''' </summary>
    Friend WithEvents txtiDataName As Welvotro.Libs.JS_TextBox
    Friend WithEvents lbliData As Welvotro.Libs.JS_Label
    ''' <summary>
    ''' The two check boxes are independent fields, and nothing in these declarations links their
    ''' states to each other or to the account combos below.
    ''' </summary>
    Friend WithEvents chkiHadPV As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsNoneVat As Welvotro.Libs.JS_CheckBox
    Friend WithEvents LabelControl40 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl39 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl38 As Welvotro.Libs.JS_Label
    ''' <summary>
    ''' Each combo and the label declared next to it are separate fields, so moving or removing one
    ''' does not affect the other at compile time.
    ''' </summary>
    Friend WithEvents cmbVatAcctID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl37 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbDebtAcctID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl36 As Welvotro.Libs.JS_Label
    Friend WithEvents cldDebtDate As Welvotro.Libs.JS_DateEdit
    Friend WithEvents LabelControl12 As Welvotro.Libs.JS_Label
    Friend WithEvents txtDebtObjName As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl21 As Welvotro.Libs.JS_Label
    ''' <summary>
    ''' btnRate sits among the fields for nudOrglRate and cmbOrglID, but no handler is declared
    ''' here, so what the button does to the rate is decided wherever its Handles clause appears.
    ''' </summary>
    Friend WithEvents btnRate As Welvotro.Libs.JS_Button
    Friend WithEvents txtStaffName As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtObjectName As Welvotro.Libs.JS_TextBox
    Friend WithEvents nudOrglRate As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents cmbOrglID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl6 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbPaymentID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl10 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl5 As Welvotro.Libs.JS_Label
    Friend WithEvents txtiAppName As Welvotro.Libs.JS_TextBox
    Friend WithEvents btnAutoID As Welvotro.Libs.JS_Button
    Friend WithEvents txtMRowID As Welvotro.Libs.JS_TextBox
    Friend WithEvents cldDocumentDate As Welvotro.Libs.JS_DateEdit
    Friend WithEvents LabelControl9 As Welvotro.Libs.JS_Label
    Friend WithEvents txtiClosedName As Welvotro.Libs.JS_TextBox
    Friend WithEvents cmbiClosed As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl8 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl7 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbiApp As Welvotro.Libs.JS_Combo
    Friend WithEvents cmbBranchID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl4 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl2 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
    Friend WithEvents txtDocumentID As Welvotro.Libs.JS_TextBox
    Friend WithEvents lbProjectID As Welvotro.Libs.JS_Label
    ''' <summary>
    ''' dgcList and dgvList are declared as a grid control and view pair, in the same way as dgcTax
    ''' and dgvTax further down, so a rename must keep both names consistent.
    ''' </summary>
    Friend WithEvents dgcList As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvList As Welvotro.Libs.JS_GridView
    ''' <summary>
    ''' XtraTabPage and XtraTabControl come straight from DevExpress.XtraTab rather than from the
    ''' Welvotro.Libs wrappers used by the other controls.
    ''' </summary>
    Friend WithEvents pageDoc As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabDetail As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageTax As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcTax As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvTax As Welvotro.Libs.JS_GridView
    Friend WithEvents tabEntry As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageInv As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents txtInvForm As Welvotro.Libs.JS_TextBox
    Friend WithEvents cmbEcsAcctID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl45 As Welvotro.Libs.JS_Label
    Friend WithEvents chkIsImport As Welvotro.Libs.JS_CheckBox
    Friend WithEvents cmbVatImpAcctID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl44 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbTaxImpAcctID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl42 As Welvotro.Libs.JS_Label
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
    Friend WithEvents txtInvBuyer As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl27 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl28 As Welvotro.Libs.JS_Label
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
    ''' <summary>
    ''' The delivery-related fields that follow (address memo, weight, telephone, receiver, driver,
    ''' shipper) are plain text fields, and none of them is typed as numeric, including txtDevWeigh.
    ''' </summary>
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
    Friend WithEvents txtDevShipper As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl11 As Welvotro.Libs.JS_Label
    Friend WithEvents btnSum As Welvotro.Libs.JS_Button
    Friend WithEvents btnAddr As Welvotro.Libs.JS_Button
    ''' <summary>
    ''' Each JS_Search field is followed by a JS_GridView whose name ends with the same suffix, for
    ''' DebtObjID, ObjectID, StaffID, CostID, JobID, ProjID and DevTruckID. Keep these pairs
    ''' together when renaming, because code that pairs them by name would otherwise fall out of
    ''' step.
    ''' </summary>
    Friend WithEvents slkDebtObjID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvDebtObjID As Welvotro.Libs.JS_GridView
    Friend WithEvents slkObjectID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvObjectID As Welvotro.Libs.JS_GridView
    Friend WithEvents slkStaffID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvStaffID As Welvotro.Libs.JS_GridView
    ''' <summary>
    ''' Both memo fields use JS_MemoText, the same type as txtDevAddr, rather than the single-line
    ''' JS_TextBox.
    ''' </summary>
    Friend WithEvents txtMemo2 As Welvotro.Libs.JS_MemoText
    Friend WithEvents txtMemo1 As Welvotro.Libs.JS_MemoText
    Friend WithEvents slkCostID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvCostID As Welvotro.Libs.JS_GridView
    Friend WithEvents slkJobID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvJobID As Welvotro.Libs.JS_GridView
    Friend WithEvents slkProjID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvProjID As Welvotro.Libs.JS_GridView
    ''' <summary>
    ''' cldEntryTime is a JS_TimeEdit, a separate type from the JS_DateEdit fields for the document,
    ''' debt, customs and invoice dates.
    ''' </summary>
    Friend WithEvents cldEntryTime As Welvotro.Libs.JS_TimeEdit
    ''' <summary>
    ''' A BackgroundWorker raises DoWork on a thread-pool thread, so a DoWork handler must not touch
    ''' the controls above directly. ProgressChanged and RunWorkerCompleted are raised on the thread
    ''' that called RunWorkerAsync, which is the UI thread when the call comes from this form.
    ''' </summary>
    Friend WithEvents bgrWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents slkDevTruckID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvDevTruckID As Welvotro.Libs.JS_GridView
    ''' <summary>
    ''' btnWeigh is the last control field, and it has no declared link to txtDevWeigh beyond both
    ''' being members of this form.
    ''' </summary>
    Friend WithEvents btnWeigh As Welvotro.Libs.JS_Button

#Region "Khai bao bien"
#End Region

End Class
