Partial Class HR_ucSetup
    Inherits DevExpress.XtraEditors.XtraUserControl

End Class
