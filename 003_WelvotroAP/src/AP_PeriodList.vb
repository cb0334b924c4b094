''' <summary>The name other screens' designers give AP_ucPeriodList.</summary>
Public Class AP_PeriodList
    Inherits AP_ucPeriodList
End Class
