' Holds the form's helper objects, constructor and disposal; the WithEvents helpers are built by
' field initializers before InitializeComponent runs, so other parts of the class can handle their
' events.
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.FR

Partial Public Class PM_frmReturn

    Inherits Welvotro.Libs.JS_Form

    Private WithEvents List As New PM_clsReceive
    Private WithEvents Dev As New GA_clsEntryDev
    Private WithEvents Calc As New PM_Calc(True)
    Private WithEvents IV As New IM_clsItemInstant
    Private WithEvents Frw As New AP_clsFramework

    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base class dispose even if disposing components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。

End Class
