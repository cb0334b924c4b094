' Loads, reads and saves transaction setup rows through stored procedures run on the shared JS_SVR
' helper. DataLoad fills ListData and binds it to ListBind. DataGet reads one record's TransID and
' CodeID. DataSave sends the whole of ListData back.
Imports System.Windows.Forms

Public Class JS_Trans
    Public Property TransID As String
    Public Property CodeID As String
    Public Property ListData As DataTable = New DataTable
    Public Property ListBind As BindingSource = New BindingSource
    Public Sub New()
        TransID = ""
        CodeID = ""
    End Sub
    Public ReadOnly Property Clone As JS_Trans
        Get
            ' MemberwiseClone is shallow, so the copy shares ListData and ListBind with the
            ' original.
            Return CType(Me.MemberwiseClone, JS_Trans)
        End Get
    End Property
    Public Sub DataLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spTransSetup_Load"
            .SqlParaClear()
            ' ListData is replaced by a new table, so ListBind is pointed at it again on the next
            ' line.
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub
    Public Sub DataGet(_TransID As String)
        TransID = _TransID
        Dim rData As DataTable = New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spTransSetup_Get"
            .SqlParaClear()

            .SqlParaAdd("@TransID", TransID)

            rData = .ReturnDataTable
        End With
        ' With no matching row, TransID keeps the passed value and CodeID keeps its previous
        ' value.
        If rData.Rows.Count > 0 Then
            TransID = rData.Rows(0)("TransID")
            CodeID = rData.Rows(0)("CodeID")
        End If
    End Sub
    Public Function DataSave() As Boolean
        Dim r As Integer
        ' Unchanged rows are marked Added so every remaining row is included in the save. Deleted
        ' rows are skipped.
        For r = 0 To ListData.Rows.Count - 1
            If ListData.Rows(r).RowState = DataRowState.Deleted Then
                Continue For
            ElseIf ListData.Rows(r).RowState = DataRowState.Unchanged Then
                ListData.Rows(r).SetAdded()
            End If
            ListData.Rows(r).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spTransSetup_Save"
            .SqlParaClear()

            ' The last argument of each call names a ListData column, alongside size limits of 5,
            ' 5 and 3.
            .SqlParaAdd("@TransID", SqlDbType.VarChar, 5, "TransID")
            .SqlParaAdd("@AutoID", SqlDbType.VarChar, 5, "AutoID")
            .SqlParaAdd("@CodeID", SqlDbType.VarChar, 3, "CodeID")
            Return .TableSave(ListData)
        End With
    End Function
End Class
