' Declares the controls of the OM_frmMaterialOE form, built on Libs.JS_Form, as fields: combos for
' branch and cmbiApp, a document ID box, a pageDev tab page with shipper, address, driver,
' receiver, phone, truck, weigh and invoice serial and number inputs, an object search, two memo
' boxes, an entry-time editor and a set of tool buttons. Every control field uses a Libs type
' except pageDev, which is a DevExpress XtraTabPage.
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports System
Imports System.Data.SqlClient
Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class OM_frmMaterialOE
    Inherits Libs.JS_Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is held in a Friend WithEvents field, so any method of the class can attach to
    ''' its events with a Handles clause, and assigning another control to the field moves those
    ''' handlers to it.
    ''' </summary>
    Friend WithEvents LabelControl7 As Libs.JS_Label
    Friend WithEvents cmbiApp As Libs.JS_Combo
    Friend WithEvents LabelControl6 As Libs.JS_Label
    Friend WithEvents cmbBranchID As Libs.JS_Combo
    Friend WithEvents LabelControl4 As Libs.JS_Label
    Friend WithEvents LabelControl2 As Libs.JS_Label
    Friend WithEvents LabelControl1 As Libs.JS_Label
    Friend WithEvents txtDocumentID As Libs.JS_TextBox
    Friend WithEvents lbProjectID As Libs.JS_Label
    Friend WithEvents txtiAppName As Libs.JS_TextBox
    Friend WithEvents pageDev As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents JS_GroupControl2 As Libs.JS_GroupControl
    Friend WithEvents btnInv As Libs.JS_Button
    Friend WithEvents txtInvNo As Libs.JS_TextBox
    Friend WithEvents LabelControl19 As Libs.JS_Label
    Friend WithEvents txtInvSeri As Libs.JS_TextBox
    Friend WithEvents LabelControl20 As Libs.JS_Label
    Friend WithEvents txtDevTel As Libs.JS_TextBox
    Friend WithEvents LabelControl16 As Libs.JS_Label
    Friend WithEvents txtDevReceiver As Libs.JS_TextBox
    Friend WithEvents LabelControl15 As Libs.JS_Label
    Friend WithEvents txtDevDriver As Libs.JS_TextBox
    Friend WithEvents LabelControl14 As Libs.JS_Label
    Friend WithEvents txtDevAddr As Libs.JS_TextBox
    Friend WithEvents LabelControl13 As Libs.JS_Label
    Friend WithEvents LabelControl12 As Libs.JS_Label
    Friend WithEvents txtDevShipper As Libs.JS_TextBox
    Friend WithEvents LabelControl11 As Libs.JS_Label
    ''' <summary>
    ''' Both search controls here are declared beside a grid view field: slkObjectID with
    ''' dgvObjectID, and slkDevTruckID with dgvDevTruckID.
    ''' </summary>
    Friend WithEvents slkObjectID As Libs.JS_Search
    Friend WithEvents dgvObjectID As Libs.JS_GridView
    Friend WithEvents txtMemo2 As Libs.JS_MemoText
    Friend WithEvents txtMemo1 As Libs.JS_MemoText
    Friend WithEvents grbTool As Libs.JS_GroupControl
    Friend WithEvents btnClean As Libs.JS_Button
    Friend WithEvents btnSumM As Libs.JS_Button
    Friend WithEvents btnItemBal As Libs.JS_Button
    ''' <summary>
    ''' cldEntryTime is the only JS_TimeEdit among these fields.
    ''' </summary>
    Friend WithEvents cldEntryTime As Libs.JS_TimeEdit
    Friend WithEvents slkDevTruckID As Libs.JS_Search
    Friend WithEvents dgvDevTruckID As Libs.JS_GridView
    Friend WithEvents btnWeigh As Libs.JS_Button
    Friend WithEvents txtDevWeigh As Libs.JS_TextBox
    Friend WithEvents LabelControl17 As Libs.JS_Label

End Class
