Partial Class FA_frmLiquidation
    Inherits Welvotro.Libs.JS_Form

End Class
