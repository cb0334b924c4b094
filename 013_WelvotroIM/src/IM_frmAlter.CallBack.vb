' Adds to the partial form class IM_frmAlter a public nested delegate type for procedures that
' take no arguments and return nothing.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.CL
Imports Welvotro.Libs
Imports Welvotro.SS
Imports Welvotro.AP
Imports Welvotro.SVR
Imports Welvotro.FR
Imports DevExpress.Utils
Imports DevExpress.XtraCharts
Imports Welvotro.Libs.GoogleTranslator
Imports Welvotro.Libs.CLDS
Imports DevExpress.XtraPivotGrid
Imports Welvotro.Libs.DB.DevexpressData

Imports DevExpress.Data.PivotGrid
Partial Public Class IM_frmAlter
    Inherits Welvotro.Libs.JS_Form

    ''' <summary>
    ''' Any parameterless Sub, whether named with AddressOf or written as a lambda, can be bound to
    ''' this type and called later through Invoke.
    ''' </summary>
    Public Delegate Sub CallBack()

End Class
