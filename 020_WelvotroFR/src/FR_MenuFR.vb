' Opens the report and Word-print forms as non-modal MDI children of the main form, each given the
' caller's parameters, and sends a pivot either to a modal list form or straight to its own
' PivotAdd.
Imports Welvotro.Libs

Public Module FR_MenuFR
#Region "调用FR"
    Public Sub ReportShow(ByVal _ParaFR As JS_ParaFR)
        With New FR_frmMaster
            .ParaFR = _ParaFR
            .MdiParent = JS_Common.JS_MainForm
            .Show()
            .Activate()
            .Focus()
        End With
    End Sub
    Public Sub WordShow(ByVal _ParaFR As JS_ParaFR)
        With New FR_frmWordPrint
            .ParaFR = _ParaFR
            .MdiParent = JS_Common.JS_MainForm
            .Show()
            .Activate()
            .Focus()
        End With
    End Sub
    Public Sub PivotShow(ByVal _Pivot As FR_clsPivot)
        If _Pivot.IsUseFtp Then
            With New FR_frmPivotList
                .Pivot = _Pivot
                .ShowDialog()
                ' ShowDialog blocks until the list form closes, so disposing here happens only
                ' after the user is done with it.
                .Dispose()
            End With
        Else
            _Pivot.PivotAdd()
        End If
    End Sub
#End Region
End Module
