' Declares a Windows form that builds several helper objects as it is constructed and holds a set
' of labels, text boxes, calculators, buttons, memos and a search lookup with its grid view as
' control fields. Every field is declared WithEvents, so Handles clauses can bind to events of
' these helper objects and controls. Dispose releases the component container before handing off
' to the base form.
Imports Welvotro.AP
Imports Welvotro.MM

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class OM_frmRequire
    Inherits Libs.JS_Form

    ''' <summary>
    ''' These inline field initializers run before the constructor body, so the helper objects
    ''' already exist when InitializeComponent is called.
    ''' </summary>
    Private WithEvents List As New MM_clsRequire
    Private WithEvents Frw As New Welvotro.AP.AP_clsFramework
    ''' <summary>
    ''' The object initializer sets QtyUM3 immediately after construction, before the form can use
    ''' this calculator.
    ''' </summary>
    Private WithEvents QtyCalc As New AP_QtyCalc With {.QtyUM3 = "QtyUM3"}
    Private WithEvents UnitCalc As New MM.IM_Calc
    Private WithEvents iColor As New AP_iColor

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure base disposal still runs even if disposing the container
        ' throws.
        Try
            ' Only an explicit Dispose call (disposing = True) releases the container. A Nothing
            ' container is skipped.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend exposes these controls to the whole assembly.
    ''' </summary>
    Friend WithEvents LabelControl2 As Welvotro.Libs.JS_Label
    Friend WithEvents txtRequireID As Welvotro.Libs.JS_TextBox
    Friend WithEvents lbProjectID As Libs.JS_Label
    Friend WithEvents pageDev As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents btnAddr As Welvotro.Libs.JS_Button
    Friend WithEvents txtDevAddr As Libs.JS_MemoText
    Friend WithEvents txtDevMobile As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl17 As Welvotro.Libs.JS_Label
    Friend WithEvents txtDevTel As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl16 As Welvotro.Libs.JS_Label
    Friend WithEvents txtDevReceiver As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl15 As Welvotro.Libs.JS_Label
    Friend WithEvents txtDevDriver As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl14 As Welvotro.Libs.JS_Label
    Friend WithEvents txtDevShipper As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl11 As Welvotro.Libs.JS_Label
    Friend WithEvents nudFactor3 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label3 As Libs.JS_Label
    Friend WithEvents txtUMID3 As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents btnCalc As Welvotro.Libs.JS_Button
    Friend WithEvents nudFactor1 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents txtUMID2 As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl48 As Libs.JS_Label
    Friend WithEvents txtUMID1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl47 As Libs.JS_Label
    Friend WithEvents txtItemID As Libs.JS_TextBox
    Friend WithEvents LabelControl45 As Libs.JS_Label
    Friend WithEvents slkObjectID As Libs.JS_Search
    Friend WithEvents dgvObjectID As Libs.JS_GridView
    Friend WithEvents txtMemo2 As Libs.JS_MemoText
    Friend WithEvents txtMemo1 As Libs.JS_MemoText
End Class
