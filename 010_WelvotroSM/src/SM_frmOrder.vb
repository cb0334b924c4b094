' Declares the controls of a designer-generated partial form class deriving from JS_Form: text
' boxes, numeric editors, labels, search lookups paired with grid views, a combo, memo boxes and a
' progress bar.
#Region " Imports Area "
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.SS
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports System.ComponentModel
Imports System.Runtime.InteropServices.ComTypes

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class SM_frmOrder
    Inherits Welvotro.Libs.JS_Form

    'Windows Form Designer cần thiết cho trình thiết kế
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control field is Friend WithEvents, so code in the same assembly can reach it, and
    ''' handlers declared with Handles follow whatever instance the field is assigned to.
    ''' </summary>
    Friend WithEvents txtUMID3 As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
    Friend WithEvents nudFactor As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents nudFactor1 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label5 As Welvotro.Libs.JS_Label
    Friend WithEvents txtUMID2 As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl48 As Welvotro.Libs.JS_Label
    Friend WithEvents txtUMID1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl47 As Welvotro.Libs.JS_Label
    Friend WithEvents txtUMID As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl46 As Welvotro.Libs.JS_Label
    Friend WithEvents txtItemID As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl45 As Welvotro.Libs.JS_Label
    Friend WithEvents txtContractNo As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label6 As Welvotro.Libs.JS_Label
    ''' <summary>
    ''' The four JS_Search fields are each declared next to a JS_GridView of the same suffix with
    ''' dgv in place of slk: ObjectID, DebtObjID, DeliverID and StaffID.
    ''' </summary>
    Friend WithEvents slkObjectID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvObjectID As Welvotro.Libs.JS_GridView
    Friend WithEvents slkDebtObjID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvDebtObjID As Welvotro.Libs.JS_GridView
    Friend WithEvents slkDeliverID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvDeliverID As Welvotro.Libs.JS_GridView
    Friend WithEvents slkStaffID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvStaffID As Welvotro.Libs.JS_GridView
    Friend WithEvents cmbDevPortID As Welvotro.Libs.JS_Combo
    Friend WithEvents JS_Label7 As Welvotro.Libs.JS_Label
    Friend WithEvents txtMemo2 As Welvotro.Libs.JS_MemoText
    Friend WithEvents txtMemo1 As Welvotro.Libs.JS_MemoText
    ''' <summary>
    ''' prgMP is the only field typed directly from DevExpress rather than from Welvotro.Libs.
    ''' </summary>
    Friend WithEvents prgMP As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents JS_Label8 As Welvotro.Libs.JS_Label
    Friend WithEvents txtDevRemark As Welvotro.Libs.JS_MemoText

#Region " Variable Area "
#End Region


#Region " Decleare "

#End Region


End Class
