' Hosts a tabbed setup screen and routes the action bar's edit, save and undo clicks to the setup
' control on the selected tab, matching tabs by name. Edit sets iStatus to 3. A successful save,
' or any undo, sets it back to 1. An action-bar status change then locks or unlocks the other
' tabs. Option Compare Text makes the Select Case name matches case-insensitive.
Option Compare Text
Public Class AP_frmSetup
    Private Sub Me_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Selects every page once in turn, then always ends on the AP page.
        For Each PG As DevExpress.XtraTab.XtraTabPage In tabSetup.TabPages
            tabSetup.SelectedTabPage = PG
        Next
        tabSetup.SelectedTabPage = pageAP

    End Sub
#Region "Properties"
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The form starts in status 1, the same value that save and undo return to.
        iStatus = 1
    End Sub
#End Region

#Region "Subroutines"

    ''' <summary>
    ''' Passes the current iStatus to the selected tab's control, then sets which pages are enabled.
    ''' When locked, only the selected page stays enabled; when unlocked, every page is enabled.
    ''' </summary>
    Private Sub LockedTab(ByVal _IsLocked As Boolean)
        Dim tabSelected As DevExpress.XtraTab.XtraTabPage
        tabSelected = tabSetup.SelectedTabPage
        Select Case tabSetup.SelectedTabPage.Name

            Case pageAP.Name
                AP_ucSetup1.StatusChanged(iStatus)
            Case pageCL.Name
                CL_ucSetup1.StatusChanged(iStatus)
            Case pageCB.Name
                CB_ucSetup1.StatusChanged(iStatus)
            Case pagePM.Name
                PM_ucSetup1.StatusChanged(iStatus)

            Case pageSM.Name
                SM_ucSetup1.StatusChanged(iStatus)
            Case pageIM.Name
                IM_ucSetup1.StatusChanged(iStatus)
            Case pageMM.Name
                MM_ucSetup1.StatusChanged(iStatus)
            Case pageOM.Name
                OM_ucSetup1.StatusChanged(iStatus)
            ' The Other page matches here but its control gets no status call.
            Case pageOther.Name
            Case pageHR.Name
                HR_ucSetup1.StatusChanged(iStatus)
        End Select
        For Each tmpPage As DevExpress.XtraTab.XtraTabPage In tabSetup.TabPages
            ' String.Equals compares ordinally, so Option Compare Text does not apply here.
            If tabSelected.Name.Equals(tmpPage.Name) Then
                tmpPage.PageEnabled = True
            Else
                tmpPage.PageEnabled = Not (_IsLocked)

            End If
        Next
    End Sub
#End Region

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickSave
        Select Case tabSetup.SelectedTabPage.Name

            Case pageAP.Name
                ' Status returns to 1 only if the control's save returns True; otherwise the
                ' current status is kept.
                If AP_ucSetup1.ADP_Save() = True Then iStatus = 1
            Case pageCL.Name
                If CL_ucSetup1.CL_Save() = True Then iStatus = 1
            Case pageCB.Name
                If CB_ucSetup1.DataSave() = True Then iStatus = 1
            Case pageIM.Name
                If IM_ucSetup1.IM_Save() = True Then iStatus = 1
            Case pagePM.Name
                If PM_ucSetup1.PM_Save Then iStatus = 1
            Case pageSM.Name
                If SM_ucSetup1.SM_Save Then iStatus = 1
            Case pageMM.Name
                If MM_ucSetup1.MM_Save Then iStatus = 1
            Case pageOM.Name
                If OM_ucSetup1.OM_Save Then iStatus = 1
            Case pageOther.Name
                If OT_ucSetup1.OT_Save Then iStatus = 1
            Case pageHR.Name
                If HR_ucSetup1.HR_Save Then iStatus = 1

        End Select
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undo resets the status whatever happens, then calls the selected control's load method.
        iStatus = 1
        Select Case tabSetup.SelectedTabPage.Name
            Case pageAP.Name
                AP_ucSetup1.ADP_Load()

            Case pageCL.Name
                CL_ucSetup1.CL_Load()
            Case pageCB.Name
                CB_ucSetup1.DataLoad()
            Case pageIM.Name
                IM_ucSetup1.IM_Load()
            Case pagePM.Name
                PM_ucSetup1.PM_Load()
            Case pageSM.Name
                SM_ucSetup1.SM_Load()
            Case pageMM.Name
                MM_ucSetup1.MM_Load()
            Case pageOM.Name
                OM_ucSetup1.OM_Load()
            Case pageOther.Name
                OT_ucSetup1.OT_Load()
            Case pageHR.Name
                HR_ucSetup1.HR_Load()
        End Select
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' Any status above 1 locks the other tabs, and status 1 unlocks them. For example, after
        ' Edit iStatus is 3, so LockedTab(True) leaves only the selected page enabled.
        LockedTab((iStatus > 1))
    End Sub
End Class
