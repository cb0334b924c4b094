Partial Public Class CL_frmItemList
    Inherits Libs.JS_Form

    'Форма Переопределяет метод Dispose, чтобы очистить список компонентов.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally so the base form is disposed even if disposing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms

    Private Property List As New CL_clsItemList

    Private Property ItemCalcEdit() As New Libs.JS_CalcEditX
    Private Property ItemButtonEdit() As New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit

    ''' <summary>
    ''' Property initializers run before InitializeComponent, so the list and editors exist when the
    ''' layout is built.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
