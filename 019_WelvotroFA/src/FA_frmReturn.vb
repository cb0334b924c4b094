' Declares, as fields of a partial form class derived from Libs.JS_Form, the controls the form
' works with: Libs wrapper controls (combos, text boxes, labels, date edits, a button, a check
' box, a group control and a tab page) plus one DevExpress memo editor. Each control is a Friend
' WithEvents field. Because the class carries the DesignerGenerated attribute, Visual Basic has a
' synthesized default constructor call the class's component-initializing method.
Imports DevExpress.XtraBars
Imports Welvotro.AP

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FA_frmReturn
    Inherits Libs.JS_Form


#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend lets any code in the same assembly reach these controls. WithEvents lets methods
    ''' attach to their events through Handles clauses, and those bindings follow whatever control
    ''' is later assigned to the field.
    ''' </summary>
    Friend WithEvents cmbOrglID As Libs.JS_Combo
    Friend WithEvents LabelControl6 As Libs.JS_Label
    Friend WithEvents txtStaffName As Libs.JS_TextBox
    Friend WithEvents txtObjectName As Libs.JS_TextBox
    ''' <summary>
    ''' txtDevAddr is the only field typed directly as a DevExpress MemoEdit rather than a Libs
    ''' wrapper, so code that uses it works against the DevExpress editor API directly.
    ''' </summary>
    Friend WithEvents txtDevAddr As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents btnRate As Libs.JS_Button
    Friend WithEvents txtDebtObjName As Libs.JS_TextBox
    Friend WithEvents cmbDebtObjID As Libs.JS_Combo
    Friend WithEvents LabelControl21 As Libs.JS_Label
    Friend WithEvents cldDebtDate As Libs.JS_DateEdit
    Friend WithEvents LabelControl12 As Libs.JS_Label
    Friend WithEvents pageInv As Libs.JS_XtraTabPage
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
    Friend WithEvents LabelControl18 As Libs.JS_Label
    Friend WithEvents txtInvMode As Libs.JS_TextBox
    Friend WithEvents LabelControl28 As Libs.JS_Label
    Friend WithEvents txtInvBuyer As Libs.JS_TextBox
    Friend WithEvents LabelControl27 As Libs.JS_Label
    Friend WithEvents txtInvRemark As Libs.JS_TextBox
    Friend WithEvents LabelControl29 As Libs.JS_Label
    ''' <summary>
    ''' Declaration order sets nothing about layout or nesting. Which controls sit inside
    ''' JS_GroupControl2 or pageInv depends only on which container's Controls collection they are
    ''' added to.
    ''' </summary>
    Friend WithEvents JS_GroupControl2 As Libs.JS_GroupControl
    Friend WithEvents cmbCusNationID As Libs.JS_Combo
    Friend WithEvents LabelControl33 As Libs.JS_Label
    Friend WithEvents txtCusTruck As Libs.JS_TextBox
    Friend WithEvents LabelControl32 As Libs.JS_Label
    Friend WithEvents cldCusDate As Libs.JS_DateEdit
    Friend WithEvents LabelControl31 As Libs.JS_Label
    Friend WithEvents txtCusNo As Libs.JS_TextBox
    Friend WithEvents LabelControl30 As Libs.JS_Label
    Friend WithEvents txtCusItem As Libs.JS_TextBox
    Friend WithEvents LabelControl35 As Libs.JS_Label
    Friend WithEvents txtCusText As Libs.JS_TextBox
    Friend WithEvents LabelControl34 As Libs.JS_Label
    Friend WithEvents cmbDevTruckID As Libs.JS_Combo
    Friend WithEvents LabelControl22 As Libs.JS_Label
    Friend WithEvents cmbProjID As Libs.JS_Combo
    Friend WithEvents LabelControl40 As Libs.JS_Label
    Friend WithEvents cmbCostID As Libs.JS_Combo
    Friend WithEvents LabelControl39 As Libs.JS_Label
    Friend WithEvents cmbJobID As Libs.JS_Combo
    Friend WithEvents LabelControl38 As Libs.JS_Label
    Friend WithEvents cmbVatAcctID As Libs.JS_Combo
    Friend WithEvents LabelControl37 As Libs.JS_Label
    Friend WithEvents cmbDebtAcctID As Libs.JS_Combo
    Friend WithEvents LabelControl36 As Libs.JS_Label
    ''' <summary>
    ''' cmbiData is declared next to txtiDataName, as cmbDebtObjID is next to txtDebtObjName. These
    ''' declarations alone create no link between the two controls of either pair.
    ''' </summary>
    Friend WithEvents cmbiData As Libs.JS_Combo
    Friend WithEvents txtiDataName As Libs.JS_TextBox
    Friend WithEvents LabelControl41 As Libs.JS_Label
    Friend WithEvents cmbTaxImpAcctID As Libs.JS_Combo
    Friend WithEvents LabelControl42 As Libs.JS_Label
    Friend WithEvents cmbVatImpAcctID As Libs.JS_Combo
    Friend WithEvents LabelControl44 As Libs.JS_Label
    Friend WithEvents cmbEcsAcctID As Libs.JS_Combo
    Friend WithEvents LabelControl45 As Libs.JS_Label
    Friend WithEvents chkIsImport As Libs.JS_CheckBox
    Friend WithEvents txtInvForm As Libs.JS_TextBox

#End Region

#Region " Custom variables for Class "

    '[Prop.Class]


#End Region

End Class
