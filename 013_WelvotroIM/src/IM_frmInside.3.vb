Imports Welvotro.AP
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Class
Imports Welvotro.Libs.JS_Convert

Imports Welvotro.SS
Imports Welvotro.CL

Partial Public Class IM_frmInside
    Inherits Welvotro.Libs.JS_Form

#Region "<Khai báo>"
    ''' <summary>
    ''' These auto-properties are Private, so every file of this partial class can reach them but
    ''' other forms cannot. Each one is Nothing until it is assigned, so any code that dereferences
    ''' it has to run after that assignment.
    ''' </summary>
    Private Property List As IM_clsInside
    Private Property Dev As GA_clsEntryDev
    Private Property IV As IM_clsItemInstant
    Private Property Frw As AP_clsFramework
    Private Property CalcIM As IM_Calc
#End Region

End Class
