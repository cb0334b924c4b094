' Declares the order form's helper objects, created during construction and wired with WithEvents,
' plus disposal that frees designer components before the base form.
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraPivotGrid.Data
Imports Welvotro.AP
Imports Welvotro.EV


Partial Public Class SM_frmOrder
    Inherits Libs.JS_Form

    'Required by the Windows Form Designer

    Private WithEvents List As New SM_clsOrder

    Private WithEvents CalcSM As New SM_Calc
    Private WithEvents iColor As New AP_iColor

    Private WithEvents Instant As New IM_clsItemInstant
    Private WithEvents Frw As New AP_clsFramework

    Private WithEvents Worker As New BackgroundWorker

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal and may be Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form is disposed even if that fails.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
