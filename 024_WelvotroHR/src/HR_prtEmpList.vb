' Prints employee reports: on Print, a stored procedure chosen by the radio group's value prepares
' the data, then the report opens with that value as ReportID and EmpRowID as EntryID. HRE1 and
' HRE3 pass EmpRowID, HRE2 passes SessionID, and each passes JS_Common.JS_OutputName, so the
' caller sets these properties before Print.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.FR

Public Class HR_prtEmpList
    Public Property SessionID As String
    Public Property EmpRowID As String

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        JS_PrintBar1.GridVisible = False
        JS_PrintBar1.PivotVisible = False
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPrint
        ' A False result, including a selection matching no case, stops here with no report shown
        ' and DialogResult unchanged.
        If RunSP() = False Then Return

        ' OK is set only once the procedure has succeeded, before the report opens.
        Me.DialogResult = DialogResult.OK
        Dim myPara As New JS_ParaFR
        With myPara
            .ReportID = JS_RadioGroup1.EditValue
            .EntryID = EmpRowID
        End With

        'Show report word
        Select Case JS_RadioGroup1.EditValue
            ' Only HRE3 opens through WordShow; every other value uses ReportShow.
            Case "HRE3"
                FR_MenuFR.WordShow(myPara)
            Case Else
                FR_MenuFR.ReportShow(myPara)
        End Select
    End Sub

    Private Function RunSP() As Boolean
        With JS_Common.JS_SVR
            Select Case JS_RadioGroup1.EditValue
                Case "HRE1"
                    .SqlCmdType = CommandType.StoredProcedure
                    .SqlText = "HR_prtEmpList"
                    .SqlParaClear()
                    .SqlParaAdd("@EmpRowID", EmpRowID)
                    .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                    Return .ExecNonTrans

                Case "HRE2"
                    .SqlCmdType = CommandType.StoredProcedure
                    .SqlText = "HR_prtEmpCard"
                    .SqlParaClear()
                    ' Unlike the other two cases, the card report is keyed by SessionID, not
                    ' EmpRowID.
                    .SqlParaAdd("@SessionID", SessionID)
                    .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                    Return .ExecNonTrans

                Case "HRE3"
                    .SqlCmdType = CommandType.StoredProcedure
                    .SqlText = "HR_prtEmpContract"
                    .SqlParaClear()
                    .SqlParaAdd("@EmpRowID", EmpRowID)
                    .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                    Return .ExecNonTrans

                Case Else
                    Return False
            End Select
        End With
    End Function

End Class
