' Declares the controls of a form built on JS_Form: text, memo, date and time boxes with their
' labels, a tab page, buttons, search boxes each paired with a grid view, and a background worker.
' Each control field is declared WithEvents, so handlers bound to it through Handles follow the
' control whenever the field is reassigned. Friend access lets code in the same assembly reach
' these controls directly.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class PM_frmReturn
    Inherits Welvotro.Libs.JS_Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The box fields hold no copies of their values, so each value must be read through its
    ''' control.
    ''' </summary>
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
    ''' <summary>
    ''' pageDev is a tab page from the DevExpress XtraTab library, and controls placed on a tab page
    ''' show only while that page is the selected tab.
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
    Friend WithEvents LabelControl13 As Welvotro.Libs.JS_Label
    Friend WithEvents txtDevShipper As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl11 As Welvotro.Libs.JS_Label
    Friend WithEvents btnSum As Welvotro.Libs.JS_Button
    ''' <summary>
    ''' Each JS_Search is declared next to a JS_GridView with the same suffix, such as slkDebtObjID
    ''' and dgvDebtObjID, so keep both names in step when renaming either one.
    ''' </summary>
    Friend WithEvents slkDebtObjID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvDebtObjID As Welvotro.Libs.JS_GridView
    Friend WithEvents slkObjectID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvObjectID As Welvotro.Libs.JS_GridView
    Friend WithEvents slkStaffID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvStaffID As Welvotro.Libs.JS_GridView
    Friend WithEvents txtMemo2 As Welvotro.Libs.JS_MemoText
    Friend WithEvents txtMemo1 As Welvotro.Libs.JS_MemoText
    Friend WithEvents slkProjID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvProjID As Welvotro.Libs.JS_GridView
    Friend WithEvents slkCostID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvCostID As Welvotro.Libs.JS_GridView
    Friend WithEvents slkJobID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvJobID As Welvotro.Libs.JS_GridView
    Friend WithEvents cldEntryTime As Welvotro.Libs.JS_TimeEdit
    ''' <summary>
    ''' BackgroundWorker runs its DoWork handler on a thread-pool thread, so code there must not
    ''' touch these controls. UI updates belong in ProgressChanged or RunWorkerCompleted, which are
    ''' raised on the UI thread when the worker is started from it.
    ''' </summary>
    Friend WithEvents bgrWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents slkDevTruckID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvDevTruckID As Welvotro.Libs.JS_GridView
    Friend WithEvents btnWeigh As Welvotro.Libs.JS_Button

End Class
