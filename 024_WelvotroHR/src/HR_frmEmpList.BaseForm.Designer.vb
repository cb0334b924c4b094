Partial Class HR_frmEmpList
    Inherits Welvotro.Libs.JS_Form

End Class
