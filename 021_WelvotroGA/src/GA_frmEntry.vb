' Declares the form's designer fields and, on construction, creates GA_clsEntry,
' AP.GA_clsEntryDev, AP.GJ_Calc, AP.AP_EntryBar and DevExpress FlyoutPanel instances, whose events
' the form can handle.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class GA_frmEntry
    Inherits Welvotro.Libs.JS_Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar

    ''' <summary>
    ''' These initializers run before InitializeComponent in New.
    ''' </summary>
    Private WithEvents List As New GA_clsEntry
    Private WithEvents Dev As New AP.GA_clsEntryDev

    Private WithEvents Calc As New AP.GJ_Calc
    Private WithEvents FlyoutPanel As New DevExpress.Utils.FlyoutPanel
    Private WithEvents EntryBar As New AP.AP_EntryBar

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form is disposed even if disposing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
