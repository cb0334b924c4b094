' Maintains the gift list of one allowance: ListLoad reads it into ListData, ListAdd adds blank
' rows locally, and ListSave1 sends the rows through a stored procedure. ListDel and ListSave2 act
' on the whole allowance by AllowanceID alone. ListRead and ListWrite move values between ListData
' and the controls bound to ListBind. AllowanceID must be set before any server call.
Imports Welvotro.SYS
Imports Welvotro.Libs

Public Class HR_clsAllowanceGift
    Property AllowanceID As String

    Property ListData As New DataTable
    Property ListBind As New BindingSource

    Sub New()
        ListData = New DataTable
        ListBind = New BindingSource
    End Sub

    ''' <summary>
    ''' Replaces ListData with the table returned by the procedure and rebinds ListBind to it.
    ''' </summary>
    Sub ListLoad() 'ListData可接收写入的
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spAllowanceGift_Get" '存储过程
            .SqlParaClear()
            .SqlParaAdd("@AllowanceID", AllowanceID)

            ListData = .ReturnDataTable()
        End With

        ListBind.DataSource = ListData
    End Sub


    Function ListAdd() As DataRow
        Dim oRow As DataRow

        oRow = ListData.NewRow
        JS_FixNull(oRow)

        ListData.Rows.Add(oRow)
        ' Commits all pending changes in ListData, so rows deleted earlier are removed from the
        ' table and are not sent by ListSave1 as deletions.
        ListData.AcceptChanges()

        ListBind.MoveLast()

        Return oRow
    End Function


    ''' <summary>
    ''' Sends only AllowanceID, so it is not tied to the current row.
    ''' </summary>
    Function ListDel() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spAllowanceGift_Del"

            .SqlParaClear()
            .SqlParaAdd("@AllowanceID", AllowanceID)

            Return .ExecNonTrans()
        End With

    End Function

    Function ListSave1() As Boolean
        For i As Integer = 0 To ListData.Rows.Count - 1
            If ListData.Rows(i).RowState = DataRowState.Deleted Then
                Continue For
            ElseIf ListData.Rows(i).RowState = DataRowState.Unchanged Then
                ListData.Rows(i).SetAdded()
            End If
            ListData.Rows(i).EndEdit()
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spAllowanceGift_Save1"

            .SqlParaClear()
            .SqlParaAdd("@AllowanceID", AllowanceID)

            ' Each of these takes a column name rather than a value, so it is filled per row from
            ' ListData during TableSave.
            .SqlParaAdd("@GiftName", SqlDbType.NVarChar, 100, "GiftName")
            .SqlParaAdd("@GiftUM", SqlDbType.NVarChar, 100, "GiftUM")
            .SqlParaAdd("@GiftPrice", SqlDbType.Decimal, 18, "GiftPrice")
            .SqlParaAdd("@IsDefault", SqlDbType.Bit, 2, "IsDefault")

            Return .TableSave(ListData)
        End With

    End Function
    Function ListSave2() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spAllowanceGift_Save2"
            .SqlParaClear()
            .SqlParaAdd("@AllowanceID", AllowanceID)

            Return .ExecNonTrans()
        End With
    End Function



    ''' <summary>
    ''' Gives the current row of ListBind, or a fresh detached row from ListData's schema when
    ''' nothing is current. A deleted or detached current row triggers AcceptChanges and a retry.
    ''' </summary>
    Function ListPosition() As DataRow
        Dim oRow As DataRow
        If ListBind.Position < 0 Then
            oRow = ListData.NewRow
            JS_FixNull(oRow)
        Else
            oRow = CType(ListBind.Current, DataRowView).Row
            If oRow.RowState = DataRowState.Deleted OrElse oRow.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                oRow = ListPosition()
            End If
        End If

        Return oRow
    End Function

    Sub ListRead()
        ' EndEdit commits any edit in progress on the current item first. ReadValue then pushes
        ' the data source's values into each bound control property.
        ListBind.EndEdit()
        For Each oBind As Windows.Forms.Binding In ListBind.CurrencyManager.Bindings
            oBind.ReadValue()
        Next
    End Sub

    Sub ListWrite()
        ' WriteValue goes the other way, copying each bound control's value into the current item
        ' of ListBind.
        ListBind.EndEdit()
        For Each oBind As Windows.Forms.Binding In ListBind.CurrencyManager.Bindings
            oBind.WriteValue()
        Next
    End Sub

    Function ListCount() As Integer
        ' Returns 0 instead of failing if ListLoad left ListData as Nothing.
        If ListData Is Nothing Then Return 0
        Return ListData.Rows.Count
    End Function


End Class
