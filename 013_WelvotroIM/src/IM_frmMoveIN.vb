' Windows Forms designer half of a form whose controls cover a branch choice, a document number,
' search lookups backed by grid views, two memo fields, an entry time and a delivery tab with
' shipper, address, driver, receiver, phone, truck and weight inputs. The constructor builds the
' controls, and Dispose later releases them. Five helper objects are created with each form and
' kept private to it.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class IM_frmMoveIN
    Inherits Libs.JS_Form

    ''' <summary>
    ''' InitializeComponent must run first so that every WithEvents control field below is assigned
    ''' before any handler or caller touches it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is released only on the explicit disposing path; when called with
            ' disposing False, managed components are left to their own finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placing the base call in Finally means the inherited form is still disposed even if
            ' releasing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmbBranchID As Libs.JS_Combo
    Friend WithEvents LabelControl4 As Libs.JS_Label
    Friend WithEvents LabelControl2 As Libs.JS_Label
    Friend WithEvents LabelControl1 As Libs.JS_Label
    Friend WithEvents txtDocumentID As Libs.JS_TextBox
    Friend WithEvents lbProjectID As Libs.JS_Label
    Friend WithEvents txtiAppName As Libs.JS_TextBox
    Friend WithEvents pageDev As DevExpress.XtraTab.XtraTabPage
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
    Friend WithEvents slkIEmodeID As Libs.JS_Search
    Friend WithEvents dgvIEmodeID As Libs.JS_GridView
    Friend WithEvents slkObjectID2 As Libs.JS_Search
    Friend WithEvents JS_GridView1 As Libs.JS_GridView
    Friend WithEvents slkObjectID As Libs.JS_Search
    Friend WithEvents dgvObjectID As Libs.JS_GridView
    Friend WithEvents JS_Label3 As Libs.JS_Label
    Friend WithEvents txtMemo2 As Libs.JS_MemoText
    Friend WithEvents txtMemo1 As Libs.JS_MemoText
    Friend WithEvents cldEntryTime As Libs.JS_TimeEdit
    Friend WithEvents slkDevTruckID As Libs.JS_Search
    Friend WithEvents dgvDevTruckID As Libs.JS_GridView
    Friend WithEvents btnWeigh As Libs.JS_Button
    Friend WithEvents txtDevWeigh As Libs.JS_TextBox
    Friend WithEvents LabelControl17 As Libs.JS_Label

    ''' <summary>
    ''' These initializers run once per form instance, after the base constructor and before
    ''' InitializeComponent, so each open form holds its own separate helper objects.
    ''' </summary>
    Private Property List As New IM_clsMove
    Private Property Dev As New AP.GA_clsEntryDev
    Private Property IV As New AP.IM_clsItemInstant
    Private Property CalcIM As New IM_Calc
    Private Property Frw As New AP.AP_clsFramework
End Class
