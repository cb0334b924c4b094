Partial Public Class IM_frmMoveIX
    Inherits Welvotro.Libs.JS_Form

#Region " A) Declaraciones "

    ' 1. Objetos Gestores de Datos y Logica
    Private WithEvents List As New IM_clsMove
    Private WithEvents Dev As New AP.GA_clsEntryDev
    Private WithEvents IV As New AP.IM_clsItemInstant
    Private WithEvents Frw As New AP.AP_clsFramework
    Private WithEvents CalcIM As New IM_Calc
    Private WithEvents iColor As New AP.AP_iColor

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only on an explicit Dispose, never from the
            ' finalizer path.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally so the base form is released even if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms

End Class
