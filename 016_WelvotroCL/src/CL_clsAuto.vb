''' <summary>
''' Wraps one record of the auto table. DataLoad fills DataList with a filtered list and repoints
''' DataBind. DataGet loads a single record by AutoID into the four properties, which DataSave and
''' DataDel then send back. Every database call goes through the shared
''' Welvotro.Libs.JS_Common.JS_SVR object, set up in the same order each time: command type,
''' procedure name, cleared parameters, new parameters, then execution. DataExists builds on
''' DataGet, so it overwrites the properties as a side effect.
''' </summary>
Public Class CL_clsAuto
    Property AutoID As String
    Property AutoName1 As String
    Property iGroup As Byte
    Property iChar As Byte

    Property DataList As New DataTable
    Property DataBind As New BindingSource

    ''' <summary>
    ''' _Where is handed to the procedure as a ready WHERE fragment, in the same form DataGet
    ''' builds.
    ''' </summary>
    Public Sub DataLoad(ByVal _Where As String)
        With Welvotro.Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spAuto_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)
            DataList = .ReturnDataTable()
        End With

        ' DataBind is repointed after DataList is replaced, so bound controls follow the new
        ' table.
        DataBind.DataSource = DataList
    End Sub

    Public Sub DataGet()
        ' Quotes are doubled, so a key such as A'1 becomes " WHERE (AutoID='A''1')".
        Dim _Where As String = " WHERE (AutoID='" + Replace(AutoID, "'", "''") + "')"
        Dim GetData = New DataTable

        With Welvotro.Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spAuto_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)
            GetData = .ReturnDataTable()
        End With

        If GetData.Rows.Count > 0 Then
            AutoID = CStr(GetData.Rows(0).Item("AutoID"))
            AutoName1 = CStr(GetData.Rows(0).Item("AutoName1"))
            iGroup = CByte(GetData.Rows(0).Item("iGroup"))
            iChar = CByte(GetData.Rows(0).Item("iChar"))
        Else
            ' When no row matches, the properties reset to defaults: empty strings, iGroup 3 and
            ' iChar 12.
            AutoID = ""
            AutoName1 = ""
            iGroup = 3
            iChar = 12
        End If
    End Sub

    Public Function DataDel() As Boolean
        With Welvotro.Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spAuto_Del"
            .SqlParaClear()
            ' Deletion is keyed only by AutoID.
            .SqlParaAdd("@AutoID", AutoID)
            DataDel = .ExecNonQuery()
        End With
    End Function
    Public Function DataSave() As Boolean
        With Welvotro.Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spAuto_Save"
            .SqlParaClear()
            ' The four properties are sent as they stand, so DataGet or direct assignment must
            ' fill them first.
            .SqlParaAdd("@AutoID", AutoID)
            .SqlParaAdd("@AutoName1", AutoName1)
            .SqlParaAdd("@iGroup", iGroup)
            .SqlParaAdd("@iChar", iChar)
            DataSave = .ExecNonQuery()
        End With
    End Function
    Public Function DataExists(ByVal _AutoID As String) As Boolean
        AutoID = _AutoID
        DataGet()
        ' DataGet sets AutoID to "" when no row matches, so an empty AutoID means not found; e.g.
        ' DataExists("X9") with no row leaves iGroup 3 and iChar 12 and returns False.
        If AutoID.Equals("") Then Return False
        Return True
    End Function
    Public Function DataCount() As Integer
        ' A Nothing table counts as 0, and rows marked Deleted are still counted.
        If DataList Is Nothing Then Return 0
        Return DataList.Rows.Count
    End Function
    Public Sub DataPrint()
        ' Only the report ID is set; no filter or property of this record is passed along.
        Dim _Para As New Libs.JS_ParaFR With {.ReportID = "CLW1"}
        FR.MenuFR.ReportShow(_Para)
    End Sub

End Class
