' Declares, for a form class that inherits Welvotro.Libs.JS_Form, one field per control: labels,
' text boxes, combos, check boxes, buttons, two grid controls, a tab control with three pages and
' two DevExpress flyout panels. The file holds no procedures. Every control field is declared
' WithEvents, so any handler written with a Handles clause on one of these names attaches to
' whatever instance that field currently holds.
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP.Class_Show
Imports Welvotro.SVR.JS_UsergrpBLL
Imports Welvotro.SVR.JS_UserBLL
Imports Welvotro.SVR.JS_UserOrgBLL
Imports Welvotro.SVR.JS_GroupBLL
Imports Welvotro.FR

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CL_frmItemList
    Inherits Welvotro.Libs.JS_Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because the fields are WithEvents, assigning a new control to one of them detaches its
    ''' Handles-bound handlers from the old control and attaches them to the new one. Friend access
    ''' also lets any code in the same assembly reach these controls directly.
    ''' </summary>
    Friend WithEvents LabelControl3 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl2 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbUMID1 As Welvotro.Libs.JS_Combo
    Friend WithEvents txtItemName2 As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtItemName1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents lbBankName As Welvotro.Libs.JS_Label
    Friend WithEvents txtItemID As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label66 As Welvotro.Libs.JS_Label
    ''' <summary>
    ''' The grid control and the grid view are separate fields, and nothing in these declarations
    ''' ties one to the other.
    ''' </summary>
    Friend WithEvents dgcPro As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvProp As Welvotro.Libs.JS_GridView
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents btnCreate As Welvotro.Libs.JS_Button
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents dgcList As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgbList As Welvotro.Libs.JS_GridBand
    ''' <summary>
    ''' flpTool and flpBarcode are plain DevExpress FlyoutPanel controls, not Welvotro.Libs
    ''' wrappers.
    ''' </summary>
    Friend WithEvents flpTool As DevExpress.Utils.FlyoutPanel
    Friend WithEvents btnLock As Welvotro.Libs.JS_Button
    Friend WithEvents btnReg As Welvotro.Libs.JS_Button
    Friend WithEvents btnFiles As Welvotro.Libs.JS_Button
    Friend WithEvents btnIvm As Welvotro.Libs.JS_Button
    ''' <summary>
    ''' tabList is a DevExpress XtraTabControl, and its pages pageItem, pageList and pageProp each
    ''' have their own field.
    ''' </summary>
    Friend WithEvents tabList As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageItem As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents pageList As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents cmbItemPlanID As Welvotro.Libs.JS_Combo
    Friend WithEvents cmbSeriesID As Welvotro.Libs.JS_Combo
    Friend WithEvents JS_Label7 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_Label10 As Welvotro.Libs.JS_Label
    Friend WithEvents txtOldcode As Welvotro.Libs.JS_TextBox
    Friend WithEvents btnAbc As Welvotro.Libs.JS_Button
    Friend WithEvents btnSize As Welvotro.Libs.JS_Button
    Friend WithEvents btnColor As Welvotro.Libs.JS_Button
    Friend WithEvents chkIsAbc As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsSize As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsColor As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsLotSeri As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsLocked As Welvotro.Libs.JS_CheckBox
    Friend WithEvents btnBarPrt As Welvotro.Libs.JS_Button
    Friend WithEvents btnBarcode As Welvotro.Libs.JS_Button
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents txtBarcode1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents flpBarcode As DevExpress.Utils.FlyoutPanel
    ''' <summary>
    ''' This is a plain DevExpress ButtonEdit, not one of the Welvotro.Libs wrappers, so any
    ''' behaviour those wrappers add is not present on it. Its buttons report clicks through
    ''' ButtonClick rather than Click.
    ''' </summary>
    Friend WithEvents txtBarcode2 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents btnBarSave As Welvotro.Libs.JS_Button
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents txtOrigin As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label9 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
    ''' <summary>
    ''' txtRemark is the only field typed as JS_MemoText, while the other free-text inputs are
    ''' JS_TextBox.
    ''' </summary>
    Friend WithEvents txtRemark As Welvotro.Libs.JS_MemoText
    Friend WithEvents pageProp As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents btnPrint As Welvotro.Libs.JS_Button

#Region " Unit Edit Handle "

#End Region

End Class
