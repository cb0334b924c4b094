' Holds the designer-side fields of an order form: text boxes, labels, a tab page with a grid, a
' button, and search lookups that each pair with their own grid view, plus an order list object
' and a color helper. All are declared WithEvents so handlers can attach to them. The constructor
' builds the controls, and Dispose releases the component container before the base form.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking

Imports DevExpress.XtraEditors

Imports Welvotro.Libs

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class EM_frmOrder
    Inherits Libs.JS_Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtMemo2 As JS_TextBox
    Friend WithEvents LabelControl2 As JS_Label
    Friend WithEvents txtOrderID As JS_TextBox
    Friend WithEvents lbProjectID As JS_Label
    Friend WithEvents pageMac As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcMac As JS_GridControl
    Friend WithEvents dgvMac As JS_GridView
    Friend WithEvents btnMac As JS_Button
    ''' <summary>
    ''' Each JS_Search here is followed by the JS_GridView it pairs with.
    ''' </summary>
    Friend WithEvents slkObjectID As JS_Search
    Friend WithEvents dgvObjectID As JS_GridView
    Friend WithEvents slkStaffID As JS_Search
    Friend WithEvents dgvStaffID As JS_GridView
    Friend WithEvents slkModelID As JS_Search
    Friend WithEvents JS_GridView1 As JS_GridView
    Friend WithEvents txtObjectName As JS_TextBox
    ''' <summary>
    ''' Both objects are created as field initializers, so they exist before the constructor calls
    ''' InitializeComponent.
    ''' </summary>
    Private WithEvents List As New EM_clsOrder
    Private WithEvents iColor As New AP.AP_iColor

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the container
        ' throws. The container is skipped when it is Nothing.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
