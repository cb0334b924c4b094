' Declares the fields and lifetime code for this part of the form: the helper objects are created
' with each instance, the constructor builds the designer controls, and Dispose releases the
' designer's component container before the base form cleans up.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Imports DevExpress.XtraGrid.Columns

Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraPivotGrid.Localization
Imports DevExpress.XtraPivotGrid.Selection

Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports Welvotro.Libs
Imports System.Windows.Forms

Partial Public Class IM_frmRequire
    Inherits JS_Form

    'Required by the Windows Form Designer

    Private Property List As New IM_clsRequire
    Private Property Frw As New AP.AP_clsFramework
    Private Property QtyCalc As New AP.AP_QtyCalc With {.QtyUM3 = "QtyUM3"}
    Private Property iColor As New AP.AP_iColor

    ''' <summary>
    ''' InitializeComponent must run here so designer controls exist before other code touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only on an explicit Dispose call, not from
            ' finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Running in Finally means the base form still disposes even if components.Dispose
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
