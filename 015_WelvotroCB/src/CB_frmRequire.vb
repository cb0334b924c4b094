' Designer half of a form that declares its controls as WithEvents fields so handler methods can
' bind to them with Handles clauses. The constructor builds the controls through
' InitializeComponent, and Dispose releases the components container before handing off to the
' base form's disposal.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CB_frmRequire
    Inherits Libs.JS_Form

    ''' <summary>
    ''' The WithEvents fields below start as Nothing and must not be read before InitializeComponent
    ''' has run.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally keeps base disposal running even if releasing the components container
        ' throws.
        Try
            ' The components container can be Nothing, and a call with disposing False must not
            ' touch managed objects, so both are checked.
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
    ''' Assigning a new control to a WithEvents field moves any Handles-bound handlers from the old
    ''' control to the new one.
    ''' </summary>
    Friend WithEvents cmbiClosed As Libs.JS_Combo
    Friend WithEvents LabelControl8 As Libs.JS_Label
    Friend WithEvents LabelControl7 As Libs.JS_Label
    Friend WithEvents cmbiApp As Libs.JS_Combo
    Friend WithEvents LabelControl6 As Libs.JS_Label
    Friend WithEvents txtPayer As Libs.JS_TextBox
    Friend WithEvents LabelControl2 As Libs.JS_Label
    Friend WithEvents txtPRTypeName As Libs.JS_TextBox
    Friend WithEvents txtDocumentID As Libs.JS_TextBox
    Friend WithEvents lbProjectID As Libs.JS_Label
    Friend WithEvents txtiAppName As Libs.JS_TextBox
    Friend WithEvents XtraTabPage1 As Libs.JS_XtraTabPage
    Friend WithEvents grbObjBank As Libs.JS_GroupControl
    Friend WithEvents btnObjBank As Libs.JS_Button
    Friend WithEvents txtBankName As Libs.JS_TextBox
    Friend WithEvents LabelControl14 As Libs.JS_Label
    Friend WithEvents txtBankNo As Libs.JS_TextBox
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents txtDocAttach As Libs.JS_TextBox
    Friend WithEvents LabelControl10 As Libs.JS_Label
    Friend WithEvents pageList As Libs.JS_XtraTabPage
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgvList As Libs.JS_GridView
    Friend WithEvents btnBase As Libs.JS_Button
    Friend WithEvents btnSum As Libs.JS_Button
End Class
