' Holds district rows in ListData, shown through ListBind, and copies changes to the database
' through stored procedures run on the shared JS_SVR object. ListLoad and ListImp replace the
' table and rebind it. ListAdd and ListCopy make a row current at the end and refresh the bound
' controls. ListSave, ListDel and ListExists each act on the row that ListPosition returns, so the
' binding position decides which row reaches the server. Every server call first sets the command
' type and text and clears the parameters, because JS_SVR is shared by every method here.
Imports Welvotro.Libs
Public Class CL_clsDistrictList
    '-
    Public Property iSave As Byte
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource
    ''' <summary>
    ''' ListData is replaced, not refilled: controls bound to ListBind keep working, but any
    ''' reference held to the old table goes stale.
    ''' </summary>
    Public Sub ListLoad(_Where As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spDistrictList_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)
            '-
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub

    ''' <summary>
    ''' MoveLast makes the added row current, and ListRead then shows its defaults in the controls.
    ''' </summary>
    Public Function ListAdd() As DataRow
        '-
        Dim rwAdd As DataRow = ListData.NewRow
        With rwAdd
            .Item("DistrictID") = ""
            .Item("DistrictName") = ""
            .Item("ProvinceID") = "ZZZ"
            .Item("IsLocked") = 0
        End With
        ListData.Rows.Add(rwAdd)
        ListBind.MoveLast()
        ListRead()
        '-
        Return rwAdd
    End Function

    Public Function ListCopy() As DataRow
        ' Only IsLocked is reset on the copy; every other value is kept as JS_CopyRow returns it.
        Dim rwCopy As DataRow = JS_CopyRow(ListData, ListBind.Position)
        With rwCopy
            .Item("IsLocked") = 0
        End With
        ListBind.MoveLast()
        ListRead()
        '-
        Return rwCopy
    End Function

    Public Function ListDel() As Boolean
        Dim rwPosition As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spDistrictList_Del"
            .SqlParaClear()
            ' Only the server delete runs here; the row stays in ListData.
            .SqlParaAdd("@DistrictID", rwPosition.Item("DistrictID"))
            '-
            Return .ExecNonQuery
        End With
    End Function

    Public Function ListSave() As Boolean
        Dim rwPosition As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spDistrictList_Save"
            .SqlParaClear()
            .SqlParaAdd("@DistrictID", rwPosition.Item("DistrictID"))
            .SqlParaAdd("@DistrictName", rwPosition.Item("DistrictName"))
            .SqlParaAdd("@ProvinceID", rwPosition.Item("ProvinceID"))
            .SqlParaAdd("@IsLocked", rwPosition.Item("IsLocked"))
            ' The creator is the logged-in user, not a column of the row.
            .SqlParaAdd("@CreatorID", JS_LoginID)
            '-
            Return .ExecNonQuery
        End With
    End Function

    Public Sub ListImp()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spDistrictList_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)

            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub

    Public Function ListExists() As Boolean
        ' When iSave is anything other than 2, the ID lookup is skipped and False is returned.
        If iSave <> 2 Then Return False
        Dim rwPosition As DataRow = ListPosition()
        Dim dtExists As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT DistrictID FROM CL_tblDistrictList WHERE (DistrictID=@DistrictID)"
            .SqlParaClear()
            .SqlParaAdd("@DistrictID", rwPosition.Item("DistrictID"))
            '-
            dtExists = .ReturnDataTable
        End With

        If dtExists.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Sub ListRead()
        ' EndEdit commits any pending edit before each binding re-reads its value into its
        ' control.
        ListBind.EndEdit()
        For Each Bind As Binding In ListBind.CurrencyManager.Bindings
            Bind.ReadValue()
        Next
    End Sub

    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each Bind As Binding In ListBind.CurrencyManager.Bindings
            Bind.WriteValue()
        Next
    End Sub

    ''' <summary>
    ''' The row is taken from the current item of the bound view;
    ''' an empty table or view yields a new detached row.
    ''' </summary>
    Public Function ListPosition() As DataRow
        If ListData.Rows.Count <= 0 OrElse ListBind.Position < 0 Then Return ListData.NewRow
        Dim rPosition As DataRow = CType(ListBind.Current, DataRowView).Row
        With rPosition
            ' AcceptChanges drops deleted rows but also commits every other pending change in the
            ' table, and then the lookup repeats on the new current item.
            If .RowState = DataRowState.Deleted OrElse .RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                rPosition = ListPosition()
            End If
        End With
        '-
        Return rPosition
    End Function

    Public Function ListCount() As Integer
        ' Counts the rows seen through the binding, which can differ from ListData.Rows.Count when
        ' a filter is set.
        Return ListBind.Count
    End Function

    Public Sub ListPrint()
        ' The report is chosen by ID alone; no rows or filter from ListData are passed.
        Dim ParaFR As New JS_ParaFR
        ParaFR.ReportID = "CLQ"
        Welvotro.FR.MenuFR.ReportShow(ParaFR)
    End Sub

End Class
