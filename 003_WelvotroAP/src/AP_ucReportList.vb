' A control that pairs a report list combo with a unit combo, cmbUMID, filtered by "ScrapID".
' DataLoad fills both combos and must run after ReportID is set. RptMRowID and UMID read columns
' of the current selection and return an empty string when the combo text is empty.
Imports Welvotro.CL
Imports Welvotro.Libs
Public Class AP_ucReportList
    Public Property ReportID As String

    Public Property IsVisibleUM As Boolean
        Get
            Return cmbUMID.Visible
        End Get
        Set(value As Boolean)
            cmbUMID.Visible = value
        End Set
    End Property

    Public ReadOnly Property RptMRowID As String
        Get
            ' Returning "" on empty text avoids reading a column when nothing is selected.
            If cmbReportID.Text.Equals("") Then Return ""
            Return CStr(cmbReportID.GetColumnValue("MRowID"))
        End Get
    End Property

    Public ReadOnly Property UMID As String
        Get
            If cmbUMID.Text.Equals("") Then Return ""
            Return CStr(cmbUMID.GetColumnValue("CodeID"))
        End Get
    End Property

    Private Sub IniUC()
        With New FR_cmbReportList
            .Combo = cmbReportID
            ' ReportID is read only here, so changing it later has no effect until DataLoad runs
            ' again.
            .ReportID = ReportID
            .DataLoad()
        End With

        With New AP_cmbSystemList
            .Combo = cmbUMID
            .FilterID = "ScrapID"
            .DataLoad()
        End With

        ' Clearing the text leaves no report chosen, so RptMRowID returns "" until the user picks
        ' one.
        cmbReportID.Text = ""
    End Sub

    Public Sub DataLoad()
        IniUC()
    End Sub

    Public Function IsErrorValidated() As Boolean
        ' With an empty report list there is nothing to validate, and False is returned directly.
        If cmbReportID.ItemCount <= 0 Then Return False
        Return JS_ErrorValidate(cmbReportID, "")
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Height = 40
        pnl.Height = 36
    End Sub
End Class
