' Shows, for one code, a single read-only grid filled by a stored procedure. It follows the same
' order as the balance-sheet check: caption from CodeID and CodeName, then layout, then a
' procedure run with CodeID and JS_OutputName and bound to the grid.
Imports System.ComponentModel
Imports Welvotro.Libs.JS_Function
Imports Welvotro.Libs.JS_Common

Public Class GA_rptFReportPL_Chk

#Region "Property"
    Public Property FormID As String
    Public Property CodeID As String
    Public Property CodeName As String
#End Region

    Public Sub New()
        MyBase.New()
        ' Gives the grid's layout key "PL20.CA".
        Me.FormID = "PL20"

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

#Region "Private Sub"
    Private Sub Grid()
        Me.dgcCA.Dock = DockStyle.Fill

        Dim gL1 As New Libs.JS_GridLayout
        Dim gL2 As New Libs.JS_GridLayout
        With gL2
            .GridID = FormID & ".CA"
            .GridView = dgvCA
            .GridLayout()
        End With

        With dgvCA
            ' Columns come from the returned table only if the layout produced none.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

    End Sub

    Private Sub CALoad()
        Dim dt As New DataTable

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_rptFReportPLz"

            .SqlParaClear()

            .SqlParaAdd("@CodeID", CodeID)
            .SqlParaAdd("@OutputName", JS_OutputName)

            dt = .ReturnDataTable
        End With

        Me.dgcCA.DataSource = dt
    End Sub
#End Region

#Region "Form"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Text = CodeID & " - " & CodeName

        Call Grid()

        ' Grid runs first so the view options are in place before data is bound.
        Call CALoad()
    End Sub

#End Region

End Class
