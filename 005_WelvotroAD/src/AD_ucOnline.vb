''' <summary>
''' Hosts the online-user grid. DataLoad refreshes the AD_clsOnline list and binds it. On load,
''' outside design mode, the ADUO layout is applied; the licence and duplicate-login dialogs use the
''' same grid ID.
''' </summary>
Public Class AD_ucOnline
#Region " MY Variables "
    Private Property UserOnline As New AD_clsOnline
#End Region

#Region " Public"
    Public Sub DataLoad()
        With UserOnline
            .ListLoad()
            dgcList.DataSource = .ListData
        End With
    End Sub
#End Region

#Region " Private"
    Private Sub GridView()
        Dim gl As New Libs.JS_GridLayout
        With gl
            .GridID = "ADUO"
            .GridView = dgvList
            .Layout()
        End With

    End Sub


    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Me.DesignMode Then Return

        If Libs.JS_Common.JS_DesignMode Then Return

        GridView()
    End Sub

#End Region

End Class
