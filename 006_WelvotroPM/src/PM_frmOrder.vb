' Declares the controls of the order form as Friend WithEvents fields, in the designer-maintained
' half of a partial class derived from JS_Form, so that handler methods elsewhere in the class can
' attach to their events through Handles clauses.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PM_frmOrder
    Inherits Welvotro.Libs.JS_Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each field stays Nothing until the designer's initialization code assigns it, and assigning
    ''' a WithEvents field is what hooks up the handlers that name it.
    ''' </summary>
    Friend WithEvents btnPCID As Welvotro.Libs.JS_Button
    Friend WithEvents nudFactor3 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label4 As Welvotro.Libs.JS_Label
    Friend WithEvents txtUMID3 As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
    Friend WithEvents btnAddr As Welvotro.Libs.JS_Button
    ''' <summary>
    ''' Each JS_Search here sits next to a JS_GridView with the same ID suffix, but only the names
    ''' pair them.
    ''' </summary>
    Friend WithEvents slkDebtObjID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvDebtObjID As Welvotro.Libs.JS_GridView
    Friend WithEvents slkObjectID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvObjectID As Welvotro.Libs.JS_GridView
    Friend WithEvents slkStaffID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvStaffID As Welvotro.Libs.JS_GridView
    Friend WithEvents txtContractNo As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label5 As Welvotro.Libs.JS_Label
    Friend WithEvents chkIsOSS As Welvotro.Libs.JS_CheckBox
    Friend WithEvents btnTool As Welvotro.Libs.JS_Button
    Friend WithEvents txtMemo2 As Welvotro.Libs.JS_MemoText
    Friend WithEvents txtMemo1 As Welvotro.Libs.JS_MemoText

    ''' <summary>
    ''' Renaming any of these fields breaks every Handles clause that refers to it by name.
    ''' </summary>
    Friend WithEvents btnDefault As Welvotro.Libs.JS_Button
    Friend WithEvents btnBank As Welvotro.Libs.JS_Button
End Class
