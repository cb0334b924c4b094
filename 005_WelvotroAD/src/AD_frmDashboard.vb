' Hosts a dashboard that shows one of four docked user controls in a panel, chosen by the Tag of
' the clicked navigation bar item. It also has a settings flyout whose buttons open tool windows
' as MDI children of the main form. Each switch clears the panel first, then tells UC1 whether it
' is being shown or left. Three of the flyout buttons are visible and act only when
' JS_Common.JS_IsWelvotro is true.
Option Compare Text
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.Libs
Public Class AD_frmDashboard
#Region "1-ZONE: Declare Variable"
    Private Property UC1 As New AD_ucSch
    Private Property UC2 As New AD_ucSales
    Private Property UC5 As New AD_ucHRM
    Private Property UC6 As New AD_ucSupports
#End Region

#Region "2-ZONE: User Define"
    ''' <summary>
    ''' Clearing first keeps at most one control in the panel. An unmatched ID such as "Reports"
    ''' leaves the panel empty, yet RemoveUC still calls UC1.Removed.
    ''' </summary>
    Private Sub LoadUC(ByVal _ID As String)
        pnlDashboard.Controls.Clear()
        RemoveUC(_ID)
        Select Case _ID
            Case "View" : pnlDashboard.Controls.Add(UC1)
            Case "Sale" : pnlDashboard.Controls.Add(UC2)
            Case "HRM" : pnlDashboard.Controls.Add(UC5)
            Case "Help" : pnlDashboard.Controls.Add(UC6)
        End Select
    End Sub

    ''' <summary>
    ''' UC1 is the only control notified. Any ID other than "View" counts as leaving it, so
    ''' switching to "Sale" calls Removed.
    ''' </summary>
    Private Sub RemoveUC(ByVal _ID As String)
        If _ID.Equals("View") Then
            UC1.Added()
        Else
            UC1.Removed()
        End If
    End Sub

    Private Sub ItemClick(sender As Object, e As DevExpress.XtraBars.Navigation.NavigationBarItemEventArgs) Handles OfficeNavigationBar1.ItemClick
        ' Each item's Tag must hold one of the IDs LoadUC matches ("View", "Sale", "HRM", "Help").
        LoadUC(CStr(e.Item.Tag))
    End Sub
#End Region

#Region "3-ZONE: Action"

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Their click handlers check the same flag again, so hiding the buttons is not the only
        ' gate.
        btnEditor.Visible = JS_Common.JS_IsWelvotro
        btnHide.Visible = JS_Common.JS_IsWelvotro
        btnFR.Visible = JS_Common.JS_IsWelvotro

        btnEFlow.Visible = True

        ' Docking all four controls once lets LoadUC re-add them without resizing.
        UC1.Dock = DockStyle.Fill
        UC2.Dock = DockStyle.Fill
        UC5.Dock = DockStyle.Fill
        UC6.Dock = DockStyle.Fill

        ' The dashboard opens on the "View" control, so UC1 gets Added at load.
        LoadUC("View")


        Me.CanClose = False
    End Sub

    Private Sub btnSettings_Click(sender As Object, e As EventArgs) Handles btnSettings.Click
        FlyoutPanel1.ShowPopup()
    End Sub

    Private Sub btnEditor_Click(sender As Object, e As EventArgs) Handles btnEditor.Click
        If Not JS_Common.JS_IsWelvotro Then Exit Sub
        ' Outer clicks stay blocked while the child form opens; they are re-enabled before the
        ' popup is hidden explicitly.
        FlyoutPanel1.Options.CloseOnOuterClick = False
        '---------------------------------------       
        With New AD_frmMenuEditor
            .MenuAllow = Nothing
            .MdiParent = JS_Common.JS_MainForm
            .Show()
            .Activate()
        End With
        '---------------------------------------
        FlyoutPanel1.Options.CloseOnOuterClick = True
        FlyoutPanel1.HidePopup()
    End Sub

    Private Sub btnFR_Click(sender As Object, e As EventArgs) Handles btnFR.Click
        If Not JS_Common.JS_IsWelvotro Then Exit Sub
        FlyoutPanel1.Options.CloseOnOuterClick = False
        '---------------------------------------       
        Dim menu As New JS_MenuAllow
        With menu
            .MenuID = "FRL" : .UserID = JS_Common.JS_LoginID : .BranchID = "%"
            .AllowGet()
            ' These flags are set after AllowGet, so add, delete and edit are granted whatever
            ' AllowGet loaded.
            .IsAdd = True : .IsDel = True : .IsEdit = True
        End With
        With New FR_frmManager
            .MenuAllow = menu
            .MdiParent = JS_Common.JS_MainForm
            .Show()
            .Activate()
            .Focus()
        End With
        '---------------------------------------
        FlyoutPanel1.Options.CloseOnOuterClick = True
        FlyoutPanel1.HidePopup()
    End Sub

    Private Sub btnHide_Click(sender As Object, e As EventArgs) Handles btnHide.Click
        If Not JS_Common.JS_IsWelvotro Then Exit Sub
        FlyoutPanel1.Options.CloseOnOuterClick = False
        '---------------------------------------       
        With New AD_frmMenuHide
            .MenuAllow = Nothing
            .MdiParent = JS_Common.JS_MainForm
            .Show()
            .Activate()
        End With
        '---------------------------------------
        FlyoutPanel1.Options.CloseOnOuterClick = True
        FlyoutPanel1.HidePopup()
    End Sub

    Private Sub btnEFlow_Click(sender As Object, e As EventArgs) Handles btnEFlow.Click
        FlyoutPanel1.Options.CloseOnOuterClick = False
        ' At most one ending-flow window is opened. Unlike the other buttons, this handler has no
        ' flag check and leaves the flyout shown.
        If Not JS_Funs.JS_IsOpenedForm("AP_frmEndingFlow", Nothing) Then
            With New AP_frmEndingFlow
                .MenuAllow = Nothing
                .MdiParent = JS_Common.JS_MainForm
                .Show()
                .Activate()
            End With
        End If
        '--------------------------------------------
        FlyoutPanel1.Options.CloseOnOuterClick = True
    End Sub
#End Region
End Class
