' On load, the form titles itself from CodeID and CodeName, applies a saved read-only grid layout
' keyed by FormID, then fills the grid from a stored procedure filtered by CodeID.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports Welvotro.Libs
Imports System.ComponentModel
Public Class GA_rptFReportCF_Chk
    Sub New()
        FormID = "CF1"
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

#Region " Field "
    Public Property FormID As String
    Public Property CodeID As String
    Public Property CodeName As String
#End Region

#Region " Method "
    Private Sub Grid()
        dgcCA.Dock = DockStyle.Fill

        'Load
        Dim oG As New JS_GridLayout
        Dim oL As New JS_GridLayout

        With oL
            ' The layout key is FormID plus ".CA", so with the constructor's default it is
            ' "CF1.CA".
            .GridID = FormID & ".CA"
            .GridView = dgvCA
            .GridLayout()
        End With

        With dgvCA
            ' Columns come from the DataTable only when the restored layout supplied none.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

    End Sub

    Private Sub CALoad()
        Dim oT As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_rptFReportCFz"
            .SqlParaClear()
            .SqlParaAdd("@CodeID", CodeID)
            .SqlParaAdd("@OutputName", JS_OutputName)

            oT = .ReturnDataTable
        End With

        dgcCA.DataSource = oT
        dgvCA.BestFitColumns()
    End Sub
#End Region

#Region " Control "
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Callers must set CodeID and CodeName before the form loads.
        Me.Text = CodeID & " - " & CodeName

        Call Grid()
        ' Runs after Grid so the layout settles the columns before data binds.
        Call CALoad()
    End Sub
#End Region

End Class
