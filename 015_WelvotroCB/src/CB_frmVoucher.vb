' Declares the controls and helper objects of a voucher entry form built on the shared JS_Form
' base, and handles its construction and disposal. Before the constructor body runs, the property
' initializers create the helper objects. The constructor then builds the controls through
' InitializeComponent. Dispose releases the component container before the base form tears itself
' down.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraBars.ViewInfo
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.AD
Imports DevExpress.XtraGrid.Columns

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CB_frmVoucher
    Inherits Libs.JS_Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents, so any handler with a Handles clause on it is attached
    ''' whenever the field is assigned a control.
    ''' </summary>
    Friend WithEvents LabelControl12 As Libs.JS_Label
    Friend WithEvents nudBaseAmt As Libs.JS_CalcEdit
    Friend WithEvents LabelControl9 As Libs.JS_Label
    Friend WithEvents nudOrglAmt As Libs.JS_CalcEdit
    Friend WithEvents LabelControl4 As Libs.JS_Label
    Friend WithEvents cmbPRTypeID As Libs.JS_Combo
    Friend WithEvents lblPRType As Libs.JS_Label
    Friend WithEvents btnAutoID As Libs.JS_Button
    Friend WithEvents txtiClosedName As Libs.JS_TextBox
    Friend WithEvents cmbiData As Libs.JS_Combo
    Friend WithEvents cmbiClosed As Libs.JS_Combo
    Friend WithEvents txtiDataName As Libs.JS_TextBox
    Friend WithEvents LabelControl8 As Libs.JS_Label
    Friend WithEvents LabelControl7 As Libs.JS_Label
    Friend WithEvents cmbiApp As Libs.JS_Combo
    Friend WithEvents LabelControl6 As Libs.JS_Label
    Friend WithEvents txtPayer As Libs.JS_TextBox
    Friend WithEvents lblPayee As Libs.JS_Label
    Friend WithEvents cmbCashAcctID As Libs.JS_Combo
    Friend WithEvents txtPRTypeName As Libs.JS_TextBox
    Friend WithEvents LabelControl1 As Libs.JS_Label
    Friend WithEvents txtDocumentID As Libs.JS_TextBox
    Friend WithEvents lbProjectID As Libs.JS_Label
    Friend WithEvents txtiAppName As Libs.JS_TextBox
    Friend WithEvents XtraTabPage1 As Libs.JS_XtraTabPage
    Friend WithEvents LabelControl21 As Libs.JS_Label
    Friend WithEvents txtInvNo As Libs.JS_TextBox
    Friend WithEvents LabelControl20 As Libs.JS_Label
    Friend WithEvents txtDebtList As Libs.JS_TextBox
    Friend WithEvents grbObjBank As Libs.JS_GroupControl
    Friend WithEvents btnObjBank As Libs.JS_Button
    Friend WithEvents txtBankName As Libs.JS_TextBox
    Friend WithEvents LabelControl14 As Libs.JS_Label
    Friend WithEvents txtBankNo As Libs.JS_TextBox
    Friend WithEvents LabelControl3 As Libs.JS_Label
    Friend WithEvents LabelControl11 As Libs.JS_Label
    Friend WithEvents txtDocBank As Libs.JS_TextBox
    Friend WithEvents txtDocAttach As Libs.JS_TextBox
    Friend WithEvents LabelControl10 As Libs.JS_Label
    Friend WithEvents pageList As Libs.JS_XtraTabPage
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgvList As Libs.JS_GridView

    ''' <summary>
    ''' These auto-properties are initialized when the form is constructed, before the constructor
    ''' body runs, so each form instance owns its own objects and they already exist when
    ''' InitializeComponent is called.
    ''' </summary>
    Private Property List As New CB_clsVoucher
    Private Property Dev As New GA_clsEntryDev
    Private Property Calc As New GJ_Calc

    ''' <summary>
    ''' FormID has no initializer and stays Nothing until something assigns it.
    ''' </summary>
    Private Property FormID As String
    Private Property FlyoutPanel As New DevExpress.Utils.FlyoutPanel
    Private Property EntryBar As New AP_EntryBar

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form dispose even if releasing the component container
        ' throws.
        Try
            ' Components are released only on an explicit Dispose with disposing True and only
            ' when the container is not Nothing; a finalizer call with disposing False skips them.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
