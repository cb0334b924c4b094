Partial Public Class FA_frmReturn
    Inherits Libs.JS_Form

    'Является обязательной для конструктора форм Windows Forms

    Private Property List As New FA_clsPurchase
    Private Property Dev As New AP.GA_clsEntryDev
    Private Property Calc As New FN_Calc
    Private Property FlyoutPanel As New DevExpress.Utils.FlyoutPanel
    Private Property EntryBar As New AP.AP_EntryBar

    Public Sub New()
        InitializeComponent()
    End Sub

    'Делает форму переопределяет метод: dispose, чтобы очистить список компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Skipped on the finalizer path and when the designer created no components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form is still released even if disposing the designer
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
