' Lets the user send a Zalo Brand message to a receiver number. Load fills Brand's messages, puts
' the amount and entry ID into them, and links Brand.Para to MenuAllow.ParaFR. ClickAdd then
' checks both text boxes and calls SendZalo. On success it logs the send and closes with OK.
Option Compare Text

Imports Welvotro.Libs

Public Class AP_frmSmsBrand2

#Region "Process"

    Private Property Brand As New AP_clsSmsBrand
    ''' <summary>The receiver's number (the name other screens give ParaFR.CustomText); set it after MenuAllow.</summary>
    Public Property Receiver As String
        Get
            Return MenuAllow.ParaFR.CustomText
        End Get
        Set(value As String)
            MenuAllow.ParaFR.CustomText = value
        End Set
    End Property

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Commas in the amount become dots before it goes into the message, so "1,5" appears as
        ' "1.5".
        Me.MenuAllow.ParaFR.OptionText = Replace(Me.MenuAllow.ParaFR.OptionText, ",", ".")

        ' The placeholders are replaced only after ListLoad, so they act on the text it leaves in
        ' Messages.
        Me.Brand.ListLoad()
        Me.Brand.Messages = Replace(Me.Brand.Messages, "[Amount]", Me.MenuAllow.ParaFR.OptionText)
        Me.Brand.Messages = Replace(Me.Brand.Messages, "[EntryID]", Me.MenuAllow.ParaFR.EntryID)
        Brand.Para = Me.MenuAllow.ParaFR

        Me.txtReceiver.Text = Brand.Para.CustomText
        Me.txtBrandName.Text = Brand.BrandName


        ' Outside Welvotro, a receiver number that arrives prefilled is locked; an empty one stays
        ' editable.
        If Not JS_Common.JS_IsWelvotro Then
            Me.txtReceiver.ReadOnly = Not Me.txtReceiver.Text.Equals("")
        End If

    End Sub


    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Activate()
        Me.txtReceiver.Focus()
    End Sub

#End Region
#Region "Action"
    Private Sub ClickAdd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Jx_ActionBar1.ClickAdd
        Dim bRes As Boolean

        If JS_ErrorValidate(Me.txtReceiver, "") Then Exit Sub
        If JS_ErrorValidate(Me.txtBrandName, "") Then Exit Sub


        ' Copies the text box, which may have been edited, back into Para so SendZalo uses it.
        Me.Brand.Para.CustomText = Me.txtReceiver.Text


        bRes = Me.Brand.SendZalo
        ' On failure the form stays open, with no alert and no log entry.
        If Not bRes Then
            Me.iStatus = JS_ActionProcess.Allow
            Exit Sub
        End If

        JS_ShowAlert(Me, "Đã gửi tin nhắn Zalo Brand", "Thông báo . . .")
        ' The log is built on a clone, not on MenuAllow.ParaFR, whose CustomText holds the
        ' receiver.
        Dim mParaFR As JS_ParaFR = MenuAllow.ParaFR.Clone
        With mParaFR
            .CustomText = "Zalo"
            .OptionText = String.Format("Đã gửi tin nhắn Zalo Brand: {0}", Me.txtReceiver.Text)
        End With
        Call YY_ActionLogs(mParaFR)

        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub


#End Region
End Class
