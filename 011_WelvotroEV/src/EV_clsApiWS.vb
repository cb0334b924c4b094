Imports Welvotro.Libs
Imports Welvotro.SVR

''' <summary>
''' The e-invoice web service account of a branch (ApiID names the provider: BKAV, HILO ...).
''' A branch without its own row uses the common row (BranchID "").
''' </summary>
Public Class EV_clsApiWS
    Public Property BranchID As String = ""
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource

    Public Sub ApiLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EV_spApiWS_Load"
            .SqlParaClear()
            .SqlParaAdd("@BranchID", BranchID)
            ListData = .ReturnDataTable
        End With
        If ListData Is Nothing Then ListData = New DataTable
        ' No saved account yet: one empty row for this branch, so the screen can enter it.
        If ListData.Rows.Count = 0 Then
            For Each c In {"BranchID", "ApiID", "UrlWS", "Userid", "Userpass", "Taxcode"}
                If Not ListData.Columns.Contains(c) Then ListData.Columns.Add(c, GetType(String))
            Next
            Dim vRow = ListData.NewRow
            JS_FixNull(vRow)
            vRow("BranchID") = BranchID
            ListData.Rows.Add(vRow)
            ListData.AcceptChanges()
        End If
        ListBind.DataSource = ListData
    End Sub

    ''' <summary>
    ''' The account row; read a setting as ApiGet("UrlWS").
    ''' </summary>
    Public Function ApiGet() As DataRow
        If ListData.Rows.Count = 0 Then ApiLoad()
        Return ListData.Rows(0)
    End Function

    Public Function ApiSave() As Boolean
        ListBind.EndEdit()
        Dim vRow = ApiGet()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EV_spApiWS_Save"
            .SqlParaClear()
            .SqlParaAdd("@BranchID", vRow("BranchID"))
            .SqlParaAdd("@ApiID", vRow("ApiID"))
            .SqlParaAdd("@UrlWS", vRow("UrlWS"))
            .SqlParaAdd("@Userid", vRow("Userid"))
            .SqlParaAdd("@Userpass", vRow("Userpass"))
            .SqlParaAdd("@Taxcode", vRow("Taxcode"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            If Not .ExecNonTrans Then Return False
        End With
        ListData.AcceptChanges()
        Return True
    End Function
End Class
