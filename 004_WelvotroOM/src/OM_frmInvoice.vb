' Designer-generated half of a form derived from JS_Form: it declares the form's controls, its
' component container and their disposal. Three helper objects are created with each form instance
' and declared WithEvents, so methods with Handles clauses can respond to their events.
Imports Welvotro.Libs

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class OM_frmInvoice
    Inherits Welvotro.Libs.JS_Form

    Private WithEvents List As New OM_clsInvoice
    Private WithEvents Dev As New AP.GA_clsEntryDev
    Private WithEvents Calc As New OM_Calc(False)

    ''' <summary>
    ''' Field initializers such as List, Dev and Calc run before this body, so the helpers exist
    ''' before InitializeComponent builds and wires the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base class dispose even if disposing the components throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone; components stays Nothing if the designer created none.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtInvRemark As JS_TextBox
    Friend WithEvents LabelControl29 As JS_Label
    Friend WithEvents txtInvMode As JS_TextBox
    Friend WithEvents LabelControl28 As JS_Label
    Friend WithEvents txtInvBuyer As JS_TextBox
    Friend WithEvents LabelControl27 As JS_Label
    Friend WithEvents txtInvCode As JS_TextBox
    Friend WithEvents LabelControl26 As JS_Label
    Friend WithEvents txtInvAddr As JS_TextBox
    Friend WithEvents LabelControl25 As JS_Label
    Friend WithEvents txtInvName As JS_TextBox
    Friend WithEvents LabelControl24 As JS_Label
    Friend WithEvents cldInvDate As JS_DateEdit
    Friend WithEvents LabelControl20 As JS_Label
    Friend WithEvents txtInvNo As JS_TextBox
    Friend WithEvents LabelControl19 As JS_Label
    Friend WithEvents txtInvSeri As JS_TextBox
    Friend WithEvents slkObjectID As JS_Search
    Friend WithEvents dgvObjectID As JS_GridView
    Friend WithEvents txtMemo2 As JS_MemoText
    Friend WithEvents txtMemo1 As JS_MemoText
    Friend WithEvents slkStaffID As JS_Search
    Friend WithEvents JS_GridView1 As JS_GridView
    Friend WithEvents bgrWorker As System.ComponentModel.BackgroundWorker
End Class
