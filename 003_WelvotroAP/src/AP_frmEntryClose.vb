' Closes or reopens the vouchers of one transaction through a single stored procedure call and
' reports the outcome through the dialog result. On load, the group box is titled with the
' transaction name and only Add and Close are enabled. Add shows a wait form and runs RunSP. When
' a GridView is set, RunSP first rebuilds ParaFR.SessionID from its rows. It then sends that
' session, the transaction ID, the chosen option and the login user.
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs.JS_Common

Public Class AP_frmEntryClose
    Public Property ParaFR As JS_ParaFR = New JS_ParaFR
    ''' <summary>
    ''' Key column passed to ListPrt when the session is built from the grid; it defaults to
    ''' "MRowID".
    ''' </summary>
    Public Property UniqueCol As String = "MRowID"
    Private Property iClosed As Byte
    ''' <summary>The names other screens give ParaFR's MenuID and OptionText; GridView's checked rows are the vouchers.</summary>
    Public Property TransID As String
        Get
            Return ParaFR.MenuID
        End Get
        Set(value As String)
            ParaFR.MenuID = value
        End Set
    End Property
    Public Property TransName As String
        Get
            Return ParaFR.OptionText
        End Get
        Set(value As String)
            ParaFR.OptionText = value
        End Set
    End Property
    Public Property GridView As JS_GridView

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        grbCL.Text = "Nghiệp vụ: " & ParaFR.OptionText
        JS_ActionBar1.AddEnable = True
        JS_ActionBar1.CloseEnable = True
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        JS_WaitFormShow()
        ' DialogResult becomes OK only when the call succeeds; on failure the form stays open, but
        ' the wait form still closes.
        If RunSP() Then
            DialogResult = Windows.Forms.DialogResult.OK
        End If
        JS_WaitFormClose()
    End Sub
    Private Function RunSP() As Boolean
        ' Without a GridView, whatever SessionID ParaFR already holds is sent unchanged.
        If GridView IsNot Nothing Then ParaFR.SessionID = ListPrt(ParaFR.MenuID, GridView, "", UniqueCol)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spEntryBar_Close"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", ParaFR.SessionID)
            .SqlParaAdd("@TransID", ParaFR.MenuID)
            ' The selected option value is sent as a byte; CByte throws if the value is not
            ' numeric or lies outside 0–255.
            .SqlParaAdd("@iClosed", CByte(opt.EditValue))
            .SqlParaAdd("@UserID", JS_LoginID)
            Return .ExecNonTrans()
        End With
    End Function
End Class
