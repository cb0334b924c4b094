' Adds one private, auto-initialized AP_iColor property to SM_frmQuote.
Imports Welvotro.AP
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class SM_frmQuote
    Inherits Welvotro.Libs.JS_Form

    ''' <summary>
    ''' Created with each form instance, so no two forms share it.
    ''' </summary>
    Private Property iColor As New AP_iColor
End Class
