''' <summary>
''' Reads, saves and deletes one combo definition's column settings through stored procedures on the
''' shared JS_Common.JS_SVR object, always passing ComboID and adding ColField to pick one column.
''' Set the properties before calling a method. DataLoad puts the result in DataList and binds it to
''' DataBind.
''' </summary>
Public Class AP_clsComboEditor
    Property DataList As DataTable
    Property DataBind As BindingSource

    Property ComboID As String
    Property ColField As String
    Property ColCaption As String
    Property ColWidth As Integer
    Property ColIndex As Integer
    Property ColFormat As String
    Property ColType As Integer

    Sub New()
        DataList = New DataTable
        DataBind = New BindingSource
    End Sub

    Sub DataLoad()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spCombo_Get"
            ' JS_SVR is shared, so its parameter list is cleared before each command is built.
            .SqlParaClear()
            .SqlParaAdd("@ComboID", ComboID)
            ' DataList is replaced rather than refilled, so DataBind must be pointed at the new
            ' table on the next line.
            DataList = .ReturnDataTable
            DataBind.DataSource = DataList
        End With
    End Sub

    Function DataDel() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spCombo_Del"
            .SqlParaClear()
            .SqlParaAdd("@ComboID", ComboID)
            .SqlParaAdd("@ColField", ColField)
            Return .ExecNonTrans
        End With
    End Function

    Function DataSave() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spCombo_Save"
            .SqlParaClear()
            .SqlParaAdd("@ComboID", ComboID)
            .SqlParaAdd("@ColField", ColField)
            .SqlParaAdd("@ColCaption", ColCaption)
            .SqlParaAdd("@ColWidth", ColWidth)
            .SqlParaAdd("@ColIndex", ColIndex)
            .SqlParaAdd("@ColType", ColType)
            .SqlParaAdd("@ColFormat", ColFormat)
            Return .ExecNonTrans
        End With
    End Function

    Function DataCount() As Integer
        ' DataList can be Nothing if a caller or the load set it so, and the count is then 0.
        If DataList Is Nothing Then Return 0
        Return DataList.Rows.Count
    End Function

End Class
