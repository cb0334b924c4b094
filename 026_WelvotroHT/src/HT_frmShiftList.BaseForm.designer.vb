Partial Class HT_frmShiftList
    Inherits Welvotro.Libs.JS_Form

End Class
