''' <summary>
''' Trial of the material norms (menu MNT): the norms of the search, recalculated by
''' MM_spNormEdit_Trial, shown in MM_frmNormEdit's grid; Save keeps the trial figures.
''' </summary>
Public Class MM_frmNormTrial
    Inherits MM_frmNormEdit

    Public Sub New()
        Text = "Tính thử định mức nguyên liệu"
        grbList.Text = "TÍNH THỬ ĐỊNH MỨC NGUYÊN LIỆU"
    End Sub

    Protected Overrides Sub DataLoad()
        List.ListTrial()
    End Sub
End Class
