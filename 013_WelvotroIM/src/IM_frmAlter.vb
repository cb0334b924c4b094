' Declares the designer half of a form derived from JS_Form. The constructor builds the controls,
' and Dispose releases the component container. WithEvents fields expose the text boxes, labels,
' search boxes, buttons, tab pages and grids, so handlers can bind to them with Handles clauses.
' Five helper objects are created as field initializers and are shared by every handler of one
' form instance.
Imports System.ComponentModel
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraEditors
Imports Welvotro.Libs
Imports Welvotro.AP
Imports DevExpress.XtraTab
Imports DevExpress.Utils

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class IM_frmAlter
    Inherits JS_Form

    ''' <summary>
    ''' InitializeComponent has to run first, so code added after it can count on every control
    ''' field being set.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if releasing the container
        ' throws.
        Try
            ' The container is released only on an explicit Dispose, not during finalization, and
            ' it stays Nothing when no component needed it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtDocumentID As Libs.JS_TextBox
    Friend WithEvents lbProjectID As Libs.JS_Label
    Friend WithEvents txtiAppName As Libs.JS_TextBox
    ''' <summary>
    ''' Each grid control is paired with a grid view that holds its columns and row events.
    ''' </summary>
    Friend WithEvents dgcExp As JS_GridControl
    Friend WithEvents dgvExp As JS_GridView
    Friend WithEvents dgcImp As JS_GridControl
    Friend WithEvents dgvImp As JS_GridView
    Friend WithEvents dgcList As JS_GridControl
    Friend WithEvents dgvList As JS_GridView
    Friend WithEvents pageDoc As XtraTabPage
    Friend WithEvents tabDetail As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tabEntry As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageDev As XtraTabPage
    Friend WithEvents txtDevWeigh As Libs.JS_TextBox
    Friend WithEvents LabelControl17 As Libs.JS_Label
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
    Friend WithEvents btnSet2 As Libs.JS_Button
    Friend WithEvents btnSet1 As Libs.JS_Button
    Friend WithEvents slkIEmodeID2 As Libs.JS_Search
    Friend WithEvents JS_GridView1 As Libs.JS_GridView
    Friend WithEvents slkIEmodeID1 As Libs.JS_Search
    Friend WithEvents dgvIEmodeID As Libs.JS_GridView
    Friend WithEvents slkObjectID As Libs.JS_Search
    Friend WithEvents dgvObjectID As Libs.JS_GridView
    Friend WithEvents txtMemo2 As Libs.JS_MemoText
    Friend WithEvents txtMemo1 As Libs.JS_MemoText
    Friend WithEvents cldEntryTime As Libs.JS_TimeEdit
    ''' <summary>
    ''' The worker's DoWork code runs off the UI thread, so it should reach controls only through
    ''' its progress or completion events.
    ''' </summary>
    Friend WithEvents bgrWorker As BackgroundWorker
    Friend WithEvents slkDevTruckID As Libs.JS_Search
    Friend WithEvents dgvDevTruckID As Libs.JS_GridView

#Region "protected properties"
    ''' <summary>
    ''' VB runs these initializers before the constructor body, so they exist before
    ''' InitializeComponent.
    ''' </summary>
    Private WithEvents List As New IM_clsAlter
    Private WithEvents Dev As New GA_clsEntryDev
    Private WithEvents IV As New IM_clsItemInstant

    Private WithEvents Frw As New AP_clsFramework
    Private WithEvents CalcIM As New IM_Calc
#End Region

End Class
