Partial Class MM_frmMaster
    Inherits Welvotro.Libs.JS_Form

End Class
