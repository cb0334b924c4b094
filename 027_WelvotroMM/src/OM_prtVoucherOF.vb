' Prints a voucher chosen by a radio group. The print button first runs a stored procedure keyed
' on that choice and the session. Only if it succeeds does it close the dialog as OK and show the
' report through MenuFR with the shared ParaFR settings, so ParaFR must hold the SessionID before
' printing.
Option Compare Text

#Region " Imports "
Imports Welvotro.Libs
Imports Welvotro.FR
#End Region

Public Class OM_prtVoucherOF
    Inherits JS_Form

#Region " Properties "
    Private _ParaFR As New JS_ParaFR

    Public Property ParaFR() As JS_ParaFR
        Get
            Return _ParaFR
        End Get
        Set(ByVal Value As JS_ParaFR)
            _ParaFR = Value
        End Set
    End Property
#End Region

#Region " Form Event "
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        JS_PrintBar1.GridVisible = False
        JS_PrintBar1.PivotVisible = False
    End Sub
#End Region

#Region " cls_PrintBar Event "
    Private Sub JS_PrintBar1_ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPrint
        If Not RunSP() Then
            Return
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK

        With ParaFR
            ' Both GJ choices use the GJ1 report layout; they differ only in the @OffsetID that
            ' RunSP passes to the same procedure.
            If {"GJ1", "GJ2"}.Contains(CStr(JS_RadioGroup1.EditValue)) Then
                .ReportID = "GJ1"
            Else
                .ReportID = CStr(JS_RadioGroup1.EditValue)
            End If
            .IsFooterPrt = SetupAP.IsFooterPrt
            .IsCustomSign = True
        End With

        MenuFR.ReportShow(ParaFR)
    End Sub
#End Region

#Region " Local Sub & Function "
    ''' <summary>
    ''' Returns the result of ExecNonQuery; False makes the click handler stop before setting
    ''' DialogResult or showing the report.
    ''' </summary>
    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()

            Select Case JS_RadioGroup1.EditValue
                Case "GJ1"
                    .SqlText = "GA_prtEntry1"
                    .SqlParaAdd("@OffsetID", "")
                Case "GJ2"
                    .SqlText = "GA_prtEntry1"
                    .SqlParaAdd("@OffsetID", "GC")
                Case Else
                    .SqlText = "MM_prtProduct"
            End Select

            ' Added after the branch so every choice sends the session and output name.
            .SqlParaAdd("@SessionID", ParaFR.SessionID)
            .SqlParaAdd("@OutputName", JS_OutputName)

            Return .ExecNonQuery
        End With
    End Function
#End Region

End Class
