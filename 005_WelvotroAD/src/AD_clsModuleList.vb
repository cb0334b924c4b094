Imports Welvotro.Libs.JS_Common
Imports Welvotro.SVR

''' <summary>
''' Danh mục Module
''' </summary>
Public Class AD_clsModuleList

    Public Property AppID As String = ""
    Public Property DataList As New DataTable
    Public Property DataBind As New BindingSource

    ''' <summary>
    ''' Reloads the modules for AppID in the current language. The result also depends on
    ''' JS_IsWelvotro. DataBind is pointed at the new table on every call.
    ''' </summary>
    Sub DataLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spModuleList_Get"
            .SqlParaClear()
            .SqlParaAdd("@AppID", AppID)
            .SqlParaAdd("@LangID", JS_LangID)
            .SqlParaAdd("@IsWelvotro", JS_IsWelvotro)
            DataList = .ReturnDataTable
            DataBind.DataSource = DataList
        End With
    End Sub

End Class
