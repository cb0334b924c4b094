Imports Welvotro.AP
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class SM_frmQuote
    Inherits Welvotro.Libs.JS_Form

    ''' <summary>
    ''' These auto-implemented properties start as Nothing. Each must be assigned before any member
    ''' dereferences it, or that member throws a NullReferenceException.
    ''' </summary>
    Private Property List As SM_clsQuote
    Private Property CalcSM As SM_Calc

    ''' <summary>
    ''' These are also Nothing until assigned. Being Private, they can only be set from within this
    ''' class.
    ''' </summary>
    Private Property iColor As AP_iColor
    Private Property Frw As AP_clsFramework
End Class
