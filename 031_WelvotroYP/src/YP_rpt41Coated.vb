' A report form that runs the YP_rpt41Coated stored procedure and shows its result as a printed
' report, a grid or a pivot, depending on which print-bar button was pressed. Load sets up the
' grid and wires the three buttons, and each button calls Print with its mode code. Print fills
' ParaFR, fetches the data through RunSP into DataRpt, and then routes by mode.
Imports Welvotro.FR.FR_MenuFR
Imports Welvotro.Libs.JS_Common
Imports Welvotro.SVR.SqlSvr
Imports Welvotro.Libs.JS_Lang
Imports Welvotro.FR.FR_clsPivot
Imports System.Data.SqlClient

Public Class YP_rpt41Coated
#Region "Variablen"

    Private Property DataRpt As New DataTable
    Public Property ParaFR As New Libs.JS_ParaFR

#End Region

#Region "Declare Grid"

    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill

        ' The saved band layout is applied first, so the column count checked next reflects what
        ' that layout created.
        With New Libs.JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are generated from the data source only when no saved layout supplied any.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

#End Region

#Region "Functions"

    Private Sub Print(ByVal iReturn As Byte)
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            ' Only grid mode (2) sends True; print (1) and pivot (3) send False to the procedure.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .OptionText = ""
        End With

        DataRpt = New DataTable

        ' RunSP yields False when the call throws or returns no table, and the screen then stays
        ' as it was; a throw shows its message.
        If Not RunSP() = True Then Exit Sub

        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataRpt
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                If dgbGrid.RowCount > 0 Then
                    ' The parameter panel auto-hides only when rows came back, so an empty result
                    ' leaves it open for new input.
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                End If
            Case 3
                'Pivot
                Dim objPivot As New FR.FR_clsPivot
                With objPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' A form name such as "X_frmY" becomes "X_rptY"; a name without "_frm" passes
                    ' unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2

                    ' The pivot ignores DataRpt and queries a table named from the same
                    ' JS_OutputName that RunSP passes as @OutputName, so the two must stay in
                    ' step.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_YP_tmp41Coated]"
                End With
                PivotShow(objPivot)
            Case Else
                Call ReportShow(ParaFR)
        End Select

    End Sub

    Function RunSP() As Boolean

        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt41Coated"
                .SqlParaClear()
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)

                DataRpt = .ReturnDataTable()
            End With
            ' A Nothing result leaves RunSP False.
            If DataRpt IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

#End Region

#Region "Form Event"

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        IniGrid()
        AddHandler JS_PrintBar1.ClickPrint, AddressOf Me.ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf Me.ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf Me.ClickPivot
    End Sub

#End Region

    Private Sub ClickPrint(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Me.Print(1)
    End Sub

    Private Sub ClickGrid(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Print(2)
    End Sub

    Private Sub ClickPivot(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Print(3)
    End Sub

End Class
