Partial Public Class OM_frmOrder
    Inherits Welvotro.Libs.JS_Form

    ''' <summary>
    ''' Unlike the form's Friend controls, these fields are Private, so other types in the assembly
    ''' cannot reach them. Because they are declared WithEvents, assigning a new object to one of
    ''' them moves its Handles-clause handlers from the old instance to the new one, and setting it
    ''' to Nothing detaches them. Swapping an instance therefore needs no AddHandler or
    ''' RemoveHandler call, and assigning the same field twice never leaves a handler attached to a
    ''' discarded object.
    ''' </summary>
    Private WithEvents List As New MM.MM_clsOrder
    Private WithEvents Frw As New AP.AP_clsFramework
    Private WithEvents CalcF As New OM_Calc(True)
    Private WithEvents CalcMS As New AP.AP_QtyCalc
    Private WithEvents iColor As New AP.AP_iColor

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Clean up any resources being used.
    ''' </summary>
    ''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are disposed only on explicit disposal, not finalization;
            ' components is Nothing when the designer added none.
            If disposing AndAlso (components IsNot Nothing) Then
                components.Dispose()
            End If
        Finally
            ' In Finally so the base form is still disposed even if disposing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
