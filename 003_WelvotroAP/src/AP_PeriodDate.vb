''' <summary>The name other screens' designers give AP_ucPeriodDate.</summary>
Public Class AP_PeriodDate
    Inherits AP_ucPeriodDate
End Class
