' Form holding five helper objects declared WithEvents, each created when the form is constructed,
' with designer components released on disposal.
Partial Public Class FA_frmLiquidation
    Inherits Libs.JS_Form

    ''' <summary>
    ''' WithEvents lets this form's Handles clauses receive these objects' events without manual
    ''' AddHandler wiring.
    ''' </summary>
    Private WithEvents List As New FA_clsLiquidation
    Private WithEvents Dev As New AP.GA_clsEntryDev
    Private WithEvents Calc As New FS_Calc
    Private WithEvents FlyoutPanel As New DevExpress.Utils.FlyoutPanel
    Private WithEvents EntryBar As New Welvotro.AP.AP_EntryBar

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally ensures base disposal still runs if releasing components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

End Class
