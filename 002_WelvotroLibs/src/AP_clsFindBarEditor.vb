''' <summary>
''' Loads, saves, deletes, auto-fills and reorders the rows of one find-bar definition by running
''' stored procedures through the shared JS_SVR command object. Callers set the public properties
''' before each call, because the methods read them as parameters: ListLoad and ListAuto use FindID,
''' ListDel uses iRowID, ListIndex uses iRowID and iRow, and ListSave uses every field property.
''' ListLoad replaces ListData and rebinds ListBind to it. The other methods return the result of
''' ExecNonTrans and leave ListData as it was, so a later ListLoad is needed to show their effect.
''' </summary>
Public Class AP_clsFindBarEditor

    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource
    Public Property iRowID As Integer
    Public Property FindID As String
    Public Property DataFind As String
    Public Property DataField As String
    Public Property DataType As Byte
    Public Property DataCaption1 As String
    Public Property DataCaption2 As String
    Public Property DataFunc As String
    Public Property iRow As Integer

    Public Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spFindBar_Load"
            ' JS_SVR is shared, so clearing its parameters first keeps any left over from an
            ' earlier command from being sent with this one.
            .SqlParaClear()

            .SqlParaAdd("@FindID", FindID)
            ListData = .ReturnDataTable

            ' ListData now holds a new table rather than the old one filled in place, so ListBind
            ' must point at it again or bound controls would keep showing the old rows.
            ListBind.DataSource = ListData

        End With
    End Sub
    Public Function ListDel() As Boolean
        ListDel = False
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spFindBar_Del"
            .SqlParaClear()

            .SqlParaAdd("@iRowID", iRowID)

            ListDel = .ExecNonTrans
        End With
    End Function
    Public Function ListSave() As Boolean
        ListSave = False
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spFindBar_Save"
            .SqlParaClear()

            .SqlParaAdd("@iRowID", iRowID)
            .SqlParaAdd("@FindID", FindID)
            .SqlParaAdd("@DataFind", DataFind)
            .SqlParaAdd("@DataField", DataField)
            .SqlParaAdd("@DataType", DataType)
            .SqlParaAdd("@DataCaption1", DataCaption1)
            .SqlParaAdd("@DataCaption2", DataCaption2)
            .SqlParaAdd("@DataFunc", DataFunc)
            .SqlParaAdd("@iRow", iRow)

            ListSave = .ExecNonTrans
        End With
    End Function
    Public Function ListAuto() As Boolean
        ListAuto = False
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spFindBar_Auto"
            .SqlParaClear()

            .SqlParaAdd("@FindID", FindID)

            ListAuto = .ExecNonTrans
        End With
    End Function

    Public Function ListIndex() As Boolean
        ListIndex = False
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spFindBar_Order"
            .SqlParaClear()

            .SqlParaAdd("@iRowID", iRowID)
            .SqlParaAdd("@iRow", iRow)

            ListIndex = .ExecNonTrans
        End With
    End Function

    Public Function ListCount() As Integer
        ' ListData starts as an empty table but can be set to Nothing through its property, so a
        ' missing table counts as 0 rows.
        If ListData Is Nothing Then Return 0
        Return ListData.Rows.Count
    End Function

End Class
