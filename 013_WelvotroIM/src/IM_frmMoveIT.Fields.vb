' Creates its helper objects when the form is constructed, builds the designer controls in the
' constructor, and frees the designer component container before base disposal.
Partial Public Class IM_frmMoveIT

    Inherits Welvotro.Libs.JS_Form

    'Required by the Windows Form Designer

    Private Property List As IM_clsMove = New IM_clsMove()
    Private Property Dev As Welvotro.AP.GA_clsEntryDev = New Welvotro.AP.GA_clsEntryDev()
    Private Property IV As Welvotro.AP.IM_clsItemInstant = New Welvotro.AP.IM_clsItemInstant()
    Private Property Frw As Welvotro.AP.AP_clsFramework = New Welvotro.AP.AP_clsFramework()
    Private Property CalcIM As IM_Calc = New IM_Calc()

    ''' <summary>
    ''' Property initializers run before this body, so every helper already exists when
    ''' InitializeComponent builds the controls.
    ''' </summary>
    Sub New()

        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes base disposal run even if disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
