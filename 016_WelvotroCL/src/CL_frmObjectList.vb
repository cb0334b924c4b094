' Designer-side part of a form that declares its check boxes, text boxes, labels, grid, flyout
' tool panel, buttons and combo box. It also holds one CL_clsObjectList instance, and it disposes
' the component container before handing disposal to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CL_frmObjectList
    Inherits Welvotro.Libs.JS_Form

    ''' <summary>
    ''' Creates and lays out every declared control, so the fields are ready before other code on
    ''' the form runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base form's Dispose run even if releasing the container throws.
        Try
            ' The container is released only on an explicit Dispose call, and skipped when it was
            ' never created.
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
    ''' WithEvents lets Handles clauses attach to these controls' events, and reattaches them
    ''' whenever a field is reassigned.
    ''' </summary>
    Friend WithEvents chkIsNoneVat As Libs.JS_CheckBox
    Friend WithEvents chkIsOversea As Libs.JS_CheckBox
    Friend WithEvents chkIsDenySelling As Libs.JS_CheckBox
    Friend WithEvents chkIsDenyPayment As Libs.JS_CheckBox
    Friend WithEvents LabelControl23 As Libs.JS_Label
    Friend WithEvents txtBuyMobile As Libs.JS_TextBox
    Friend WithEvents LabelControl24 As Libs.JS_Label
    Friend WithEvents LabelControl25 As Libs.JS_Label
    Friend WithEvents txtBuyEmail As Libs.JS_TextBox
    Friend WithEvents txtBuyer As Libs.JS_TextBox
    Friend WithEvents LabelControl22 As Libs.JS_Label
    Friend WithEvents txtInvSeri As Libs.JS_TextBox
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgvList As Libs.JS_GridView
    Friend WithEvents flpTool As DevExpress.Utils.FlyoutPanel
    Friend WithEvents btnLock As Libs.JS_Button
    Friend WithEvents btnExcelSign As Libs.JS_Button
    Friend WithEvents btnObjSigner As Libs.JS_Button
    Friend WithEvents cmbOrglID As Libs.JS_Combo
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents chkIsLocked As Libs.JS_CheckBox
    Friend WithEvents btnPartners As Libs.JS_Button
    Friend WithEvents chkIsBank As Libs.JS_CheckBox

    ''' <summary>
    ''' The New initializer runs during construction, after the base form's constructor and before
    ''' InitializeComponent.
    ''' </summary>
    Private Property List As New CL_clsObjectList

End Class
