Partial Class PM_frmReceive
    Inherits Welvotro.Libs.JS_Form

End Class
