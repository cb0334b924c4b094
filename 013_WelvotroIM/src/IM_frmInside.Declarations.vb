Imports Welvotro.AP
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Class
Imports Welvotro.Libs.JS_Convert

Imports Welvotro.SS
Imports Welvotro.CL

Partial Public Class IM_frmInside
    Inherits Welvotro.Libs.JS_Form

#Region "<Khai báo>"
#End Region

End Class
