' HA menu screens whose job the HT (time), HS (salary) and HI (income tax) screens already do: each
' opens that screen under its HA name, so it opens beside the other module's own copy.
' Master1 is the time update (HT), Master2 the salary calculation (HS), which checks that time first.
Public Class HA_rptTimeSheet2 : Inherits HT.HT_rptTimeSheet2
    Public Sub New()
        Name = "HA_rptTimeSheet2"
    End Sub
End Class
Public Class HA_rptSalaryTime : Inherits HS.HS_rptSalaryTime
    Public Sub New()
        Name = "HA_rptSalaryTime"
    End Sub
End Class
Public Class HA_rptSalaryItem : Inherits HS.HS_rptSalaryItem
    Public Sub New()
        Name = "HA_rptSalaryItem"
    End Sub
End Class
Public Class HA_rptSalaryBoth : Inherits HS.HS_rptSalaryBoth
    Public Sub New()
        Name = "HA_rptSalaryBoth"
    End Sub
End Class
Public Class HA_rptAllowanceA : Inherits HS.HS_rptAllowanceA
    Public Sub New()
        Name = "HA_rptAllowanceA"
    End Sub
End Class
Public Class HA_rptSalarySumM : Inherits HS.HS_rptSalarySumM
    Public Sub New()
        Name = "HA_rptSalarySumM"
    End Sub
End Class
Public Class HA_rptSalarySumY : Inherits HS.HS_rptSalarySumY
    Public Sub New()
        Name = "HA_rptSalarySumY"
    End Sub
End Class
Public Class HA_rptSalaryCard : Inherits HS.HS_rptSalaryCard
    Public Sub New()
        Name = "HA_rptSalaryCard"
    End Sub
End Class
Public Class HA_rptPaymentB : Inherits HS.HS_rptPaymentB
    Public Sub New()
        Name = "HA_rptPaymentB"
    End Sub
End Class
Public Class HA_rptPaymentC : Inherits HS.HS_rptPaymentC
    Public Sub New()
        Name = "HA_rptPaymentC"
    End Sub
End Class
Public Class HA_frmMaster1_Calc : Inherits HT.HT_frmMasterCalc
    Public Sub New()
        Name = "HA_frmMaster1_Calc"
    End Sub
End Class
Public Class HA_frmMaster2_Calc : Inherits HS.HS_frmMaster_Calc
    Public Sub New()
        Name = "HA_frmMaster2_Calc"
    End Sub
End Class
Public Class HA_frmAllowance_Calc : Inherits HS.HS_frmAllowance_Calc
    Public Sub New()
        Name = "HA_frmAllowance_Calc"
    End Sub
End Class
Public Class HA_frmPit_Calc : Inherits HI.HI_frmPITCalc_Calc
    Public Sub New()
        Name = "HA_frmPit_Calc"
    End Sub
End Class
