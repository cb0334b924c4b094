Imports Welvotro.Libs
Imports Welvotro.AP

Partial Public Class SM_frmDelivery
    Inherits Libs.JS_Form

    Dim List As New SM_clsDelivery
    Dim Dev As New GA_clsEntryDev
    Dim CalcSM As New SM_Calc
    Dim Instant As New IM_clsItemInstant
    Dim Frw As New AP_clsFramework

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only on explicit disposal, never from a finalizer.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally so the base form is still disposed even if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

End Class
