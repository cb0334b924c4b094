' Declares the control fields of a designer-managed form built on JS_Form: a JS_Search with a
' JS_GridView, memo and single-line text boxes, a button and labels. Each field is Friend
' WithEvents, so handlers can bind through Handles clauses, and each is Nothing until assigned.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports Welvotro.Libs
Imports DevExpress.XtraBars.ToolbarForm
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class IM_frmRequire
    Inherits Welvotro.Libs.JS_Form

    'Windows Form 設計工具需要使用到
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because this field is WithEvents, assigning it a new control moves its Handles-bound
    ''' handlers onto that control.
    ''' </summary>
    Friend WithEvents slkDevTruckID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvDevTruckID As Welvotro.Libs.JS_GridView
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
    ''' <summary>
    ''' The receiver and address fields are JS_MemoText, while the driver, owner and address ID
    ''' fields are JS_TextBox.
    ''' </summary>
    Friend WithEvents txtDevReceiver As Welvotro.Libs.JS_MemoText
    Friend WithEvents btnAddr As Welvotro.Libs.JS_Button
    Friend WithEvents txtDevAddr As Welvotro.Libs.JS_MemoText
    Friend WithEvents txtDevDriver As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl14 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_Label6 As Welvotro.Libs.JS_Label
    Friend WithEvents txtTruckOwner As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label5 As Welvotro.Libs.JS_Label
    Friend WithEvents txtDevAddrID As Welvotro.Libs.JS_TextBox

End Class
