Option Compare Text
''' <summary>
''' Weighted-average costing of the stock (menu IMZ1; steps 03 and 08 of AP_frmEndingFlow): the
''' screen of IM_frmViewAvg2 (IMZ2, by lot), run with lots off.
''' </summary>
Public Class IM_frmViewAvg1 : Inherits IM_frmViewAvg2
    Public Sub New()
        IsLot = False
        Name = "IM_frmViewAvg1" : Text = "Tính giá BQGQ"
    End Sub
End Class
