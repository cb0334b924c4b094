' Helper objects are held as auto-properties created with each form instance, and the form's
' designer components are released before the base form cleans up.
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Base

Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.SS
Imports Welvotro.MM
Imports CalcType = Welvotro.SS.Types.CalcType
Imports ObjState = Welvotro.Libs.Types.DataObjectState


Partial Public Class OM_frmReturn
    Inherits JS_Form

#Region "Property"

    ''' <summary>
    ''' These initializers run during construction, before InitializeComponent, so each form gets
    ''' its own helper objects.
    ''' </summary>
    Private Property List As New MM_clsProduct
    Private Property Dev As New GA_clsEntryDev
    Private Property IV As New IM_clsItemInstant
    Private Property Frw As New AP_clsFramework
    Private Property CalcF As New OM_Calc(True)
    Private Property CalcMS As New AP_QtyCalc With {.QtyUM3 = "QtyUM3"}

#End Region '=================================== PROPERTY ===================================

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The components container is released only on explicit disposal, not during
            ' finalization.
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
        Finally
            ' The Finally block still disposes the base form if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
