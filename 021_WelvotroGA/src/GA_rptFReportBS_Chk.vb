' Shows, for one code, two read-only grids filled from stored procedures, and opens on the tab
' that has rows. On load the caption is built from CodeID and CodeName, Grid applies a layout to
' each view, then DMLoad and CALoad each run a procedure with CodeID and JS_OutputName through the
' shared JS_SVR object and bind the returned table. CodeID and CodeName must be set before the
' form is shown, because Load reads them.
Imports System.ComponentModel
Imports Welvotro.Libs.JS_Function
Imports Welvotro.Libs.JS_Common

Public Class GA_rptFReportBS_Chk

#Region "Property"
    Public Property FormID As String
    Public Property CodeID As String
    Public Property CodeName As String
#End Region

    Public Sub New()
        MyBase.New()
        ' FormID is the prefix for the layout keys, so Grid uses "BS20.DM" and "BS20.CA".
        Me.FormID = "BS20"

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

#Region "Private Sub"
    Private Sub Grid()
        Me.dgcDM.Dock = DockStyle.Fill
        Me.dgcCA.Dock = DockStyle.Fill

        Dim gL1 As New Libs.JS_GridLayout
        Dim gL2 As New Libs.JS_GridLayout
        With gL1
            .GridID = FormID & ".DM"
            .GridView = dgvDM
            .GridLayout()
        End With

        With gL2
            .GridID = FormID & ".CA"
            .GridView = dgvCA
            .GridLayout()
        End With


        With dgvDM
            ' Columns are generated from the bound table only when the layout step left the view
            ' with no columns; otherwise the existing columns are kept.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

        With dgvCA
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    Private Sub DMLoad()
        Dim dt As New DataTable

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_rptFReportBSz2"

            ' JS_SVR is shared with CALoad, so its parameters are cleared before this call's two
            ' are added.
            .SqlParaClear()
            .SqlParaAdd("@CodeID", CodeID)
            .SqlParaAdd("@OutputName", JS_OutputName)

            dt = .ReturnDataTable
        End With

        Me.dgcDM.DataSource = dt
    End Sub

    Private Sub CALoad()
        Dim dt As New DataTable

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_rptFReportBSz1"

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

        ' Grid must run before the loads so each view's column and read-only options are set
        ' before its DataSource is assigned.
        Call Grid()

        Call DMLoad()
        Call CALoad()

        ' DM takes priority when both grids have rows; when neither has rows, the selected tab is
        ' left unchanged.
        If Me.dgvDM.RowCount > 0 Then
            Me.XtraTabControl1.SelectedTabPage = pageDM
        ElseIf Me.dgvCA.RowCount > 0 Then
            Me.XtraTabControl1.SelectedTabPage = pageCA
        End If

    End Sub

#End Region

End Class
