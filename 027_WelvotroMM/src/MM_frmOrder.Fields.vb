Imports Welvotro.Libs

Imports Welvotro.AP

Partial Public Class MM_frmOrder
    Inherits JS_Form

#Region "Properties"

    ''' <summary>
    ''' These initializers run before the body of New, so the helpers already exist when
    ''' InitializeComponent runs.
    ''' </summary>
    Private Property iColor As New AP_iColor
    Private Property FlyoutPanel As New DevExpress.Utils.FlyoutPanel
    Private Property EntryBar As New AP_EntryBar

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally so the base form is still disposed if disposing the designer components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

End Class
