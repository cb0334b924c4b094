' Loads and saves one user's settings for a serial port (name, baud rate, data bits, stop bits,
' parity), a set of on/off options, a tag name, a split ID and a label report with its count. On
' load, the form fills the report combo and the list of unlocked users, then starts on the
' logged-in user. Choosing a user calls DataLoad, which reads that user's settings into the shared
' Setup object and copies them to the controls. ClickSave copies the controls back into the same
' object and saves them. Admins stay on the form after a save or undo, while other users close it.
Imports Welvotro.Libs
Imports DevExpress.XtraEditors.Repository

Public Class SS_frmSetup1
    Inherits Libs.JS_Form

    ''' <summary>
    ''' Setup keeps the UserID from the last DataLoad, so ClickSave writes to whichever user was
    ''' loaded last.
    ''' </summary>
    Private Property Setup As New SS_clsSetup

#Region " Khai bao bien "

#End Region

#Region " Khai bao ham rieng "

    Private Sub DataLoad()
        ' If the user lookup fails validation, nothing is loaded and iStatus stays unchanged.
        If JS_ErrorValidate(Me.slkUserID) Then Exit Sub
        With Setup
            .UserID = Me.slkUserID.Text

            .DataGet()

            Me.txtPortName.Text = .PortName
            Me.nudBaudrate.Value = .Baudrate
            Me.nudDataBits.Value = .Databit
            Me.nudStopBits.Value = .Stopbit
            Me.nudParity.Value = .Pari

            Me.chkIsRightToLeft.Checked = .IsRightToLeft
            Me.chkIsScrap.Checked = .IsScrap

            Me.chkIsEmp.Checked = .IsEmp
            Me.chkIsMac.Checked = .IsMac
            Me.chkIsPack.Checked = .IsPack
            Me.chkIsPause1.Checked = .IsPause1
            Me.chkIsPause2.Checked = .IsPause2
            Me.chkIsQuant.Checked = .IsQuant

            Me.txtTagsName.Text = .TagsName
            Me.txtSplitID.Text = .SplitID
            Me.cmbReportID.EditValue = .LabelPrtID
            Me.nudiLabelPrt.Value = .iLabelPrt
        End With
        ' Status 1 is the loaded, read-only state, and Status_Changed lets admins switch users
        ' only at status 1 or below.
        Me.iStatus = 1
    End Sub

#End Region

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim _clsReportList As New CL.FR_cmbReportList
        With _clsReportList
            .Combo = Me.cmbReportID
            .ReportID = "SSB"
            .DataLoad()
        End With

        Dim _clsUserList As New CL.AD_slkUserList
        With _clsUserList
            .Search = Me.slkUserID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        ' The form starts on the logged-in user, and only admins can choose another user.
        Me.slkUserID.Text = JS_LoginID
        Me.slkUserID.Enabled = JS_IsAdmin
    End Sub

#Region " Xu ly su kien cho cac nut chuc nang "

    Private Sub ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        ' Status 3 is above 1, so Status_Changed keeps the user lookup disabled while editing.
        Me.iStatus = 3
    End Sub

    Private Sub ClickUndo(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Admins undo by reloading the stored values, and other users close the dialog with
        ' Cancel.
        If JS_IsAdmin Then
            DataLoad()
        Else
            Me.DialogResult = DialogResult.Cancel
        End If
    End Sub

    Private Sub ClickSave(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If JS_ErrorValidate(Me.cmbReportID) Then Exit Sub
        With Setup
            .PortName = Me.txtPortName.Text
            .Baudrate = Me.nudBaudrate.Value
            .Databit = Me.nudDataBits.Value
            .Stopbit = Me.nudStopBits.Value
            .Pari = Me.nudParity.Value

            .IsRightToLeft = Me.chkIsRightToLeft.Checked
            .IsScrap = Me.chkIsScrap.Checked

            .IsEmp = Me.chkIsEmp.Checked
            .IsMac = Me.chkIsMac.Checked
            .IsPack = Me.chkIsPack.Checked
            .IsPause1 = Me.chkIsPause1.Checked
            .IsPause2 = Me.chkIsPause2.Checked
            .IsQuant = Me.chkIsQuant.Checked

            .TagsName = Me.txtTagsName.Text
            .SplitID = Me.txtSplitID.Text
            ' The report row's MRowID column is stored here, and DataLoad writes LabelPrtID back
            ' as the combo's EditValue.
            .LabelPrtID = Me.cmbReportID.GetColumnValue("MRowID")
            .iLabelPrt = Me.nudiLabelPrt.Value

            ' Nothing further happens unless the save succeeds: admins then reload the stored
            ' values, and other users close with OK.
            If .DataSave Then
                If JS_IsAdmin Then
                    DataLoad()
                Else
                    Me.DialogResult = DialogResult.OK
                End If
            End If
        End With
    End Sub

#End Region

#Region " Trang thai form "

    Private Sub Status_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' For example, an admin at status 1 can use the lookup, an admin at status 3 cannot, and a
        ' non-admin never can.
        Me.slkUserID.Enabled = Me.iStatus <= 1 AndAlso JS_IsAdmin
    End Sub

#End Region

#Region " Xu ly su kien thay doi phim chuc nang "

    Private Sub slkUserID_EditValueChanged(sender As Object, e As EventArgs) Handles slkUserID.EditValueChanged
        DataLoad()
        ' After the settings are reloaded, the chosen user's UserName column is shown next to the
        ' lookup.
        Me.txtUserName.Text = Me.slkUserID.GetColumnValue("UserName", "")
    End Sub

#End Region

End Class
