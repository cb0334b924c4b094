''' <summary>
''' The main window: the MDI parent of every screen (JS_MainForm), with the user's menu on the left
''' and a side panel on the right for the task, entry-status and message panels that screens ask
''' for through AP.Func.
''' </summary>
Public Class frmMain

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles Me.Load
        JS_MainForm = Me
        Text = "Welvotro ERP - " & JS_LoginName & " - " & JS_BranchID & " - " & JS_PeriodID
        AD_ucMenu1.MenuLoad()
        With New AD.AD_frmDashboard
            .MdiParent = Me
            .Show()
        End With
    End Sub

    ''' <summary>AD_ucMenu calls this, late bound, with the link of the menu entry it opened.</summary>
    Public Sub GotoUrl(url As String)
        lblStatus.Text = url
    End Sub

    Public WriteOnly Property SetMsg As String
        Set(value As String)
            lblStatus.Text = value
        End Set
    End Property

    ''' <summary>JS_GridView sets this, late bound, to the sum of the cells selected in a grid.</summary>
    Public WriteOnly Property SetSum As Decimal
        Set(value As Decimal)
            lblSum.Text = value.ToString("#,##0.##")
        End Set
    End Property

    Public Sub ShowTask(task As AP_clsTasks)
        Dim uc As New AP_ucTask With {.Task = task}
        SideShow(uc)
        uc.DataLoad()
    End Sub

    Public Function ShowEntry(para As JS_ParaFR, dockObj As Object) As AP_EntryBar
        Dim bar As New AP_EntryBar With {.ParaFR = para}
        SideShow(bar)
        bar.DataLoad()
        Return bar
    End Function

    Public Sub ShowMsg(para As JS_ParaFR, dockObj As Object)
        ShowEntry(para, dockObj).OnMsgClicked()
    End Sub

    Private Sub SideShow(uc As Control)
        pnlSide.Controls.Clear()
        uc.Dock = DockStyle.Fill
        pnlSide.Controls.Add(uc)
        pnlSide.Visible = True
    End Sub

End Class
