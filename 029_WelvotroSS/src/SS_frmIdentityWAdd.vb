Option Explicit On
Option Strict On
Imports Welvotro.Libs

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class SS_frmIdentityWAdd
    Inherits Welvotro.Libs.JS_Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents JS_Label14 As JS_Label
    Friend WithEvents JS_Label12 As JS_Label
    Friend WithEvents nudMistakes As JS_CalcEdit
    Friend WithEvents slkContNo As JS_Search
    Friend WithEvents dgvContNo As JS_GridView

#Region "Name: Constructors"
    ''' <summary>
    ''' List and Setup are created before InitializeComponent, so they already exist if a WithEvents
    ''' handler fires while the controls are being built.
    ''' </summary>
    Sub New()
        List = New SS_clsIdentityList
        Setup = New SS_clsSetup
        ' The result starts as No and stays No unless other code changes it before the form
        ' closes.
        DlgResult = System.Windows.Forms.DialogResult.No

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub
#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form is disposed even if disposing the components throws.
        Try
            ' When disposing is False the call comes from the finalizer, and managed objects such
            ' as components must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
