''' <summary>
''' Opens report and print forms as non-modal child windows of the shared main form, passing each
''' the given parameters. Pivot requests open a modal list form when FTP is in use, otherwise they
''' go straight to the pivot's own add step.
''' </summary>
Public Class MenuFR

#Region "100-100-前台显示并打印托单"
    ''' <summary>
    ''' 积算云：前台显示并打印托单  
    ''' </summary>
    Public Shared Sub ReportShow(_ParaFR As Welvotro.Libs.JS_ParaFR)
        With New FR_frmMaster
            .ParaFR = _ParaFR
            .MdiParent = Welvotro.Libs.JS_Common.JS_MainForm
            .Show()
            .Activate()
            .Focus()
        End With
    End Sub
    Public Shared Sub WordShow(_ParaFR As Welvotro.Libs.JS_ParaFR)
        With New FR_frmWordPrint
            .ParaFR = _ParaFR
            .MdiParent = Welvotro.Libs.JS_Common.JS_MainForm
            .Show()
            .Activate()
            .Focus()
        End With
    End Sub
    ''' <summary>
    ''' 交易聚类功能
    ''' </summary>
    Public Shared Sub PivotShow(_Pivot As FR_clsPivot)
        If _Pivot.IsUseFtp Then
            With New FR_frmPivotList
                .Pivot = _Pivot
                .ShowDialog()
                ' A form shown with ShowDialog is not disposed when it closes, so it is released
                ' here.
                .Dispose()
            End With
        Else
            _Pivot.PivotAdd()
        End If
    End Sub
#End Region
End Class
