' Extends the DevExpress radio group item with an ItemTips string, which the three-argument
' constructor sets.
Imports System.ComponentModel

<ToolboxItem(False)>
Public Class JS_RadioGroupItem
    Inherits DevExpress.XtraEditors.Controls.RadioGroupItem

    ''' <summary>
    ''' Stays empty when the item is built with the parameterless constructor.
    ''' </summary>
    Public Property ItemTips As String = ""

    Public Sub New()
        MyBase.New()

    End Sub

    Public Sub New(ByVal value As Object, ByVal desc As String, tips As String)
        MyBase.New(value, desc)
        Me.ItemTips = tips
    End Sub

End Class
