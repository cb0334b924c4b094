' Loads quality-control source documents and their check items through stored procedures chosen by
' the transaction code in TransID1, which must be set before either call. ListLoad fills ListData
' and binds it to ListBind. Item_Get fills ItemData for the session held in SessionID.
Imports Welvotro.Libs

Public Class QC_clsCheckGet
    ''' <summary>
    ''' Generated once per instance, so every Item_Get call from the same object uses the same
    ''' session.
    ''' </summary>
    Property SessionID As String = Welvotro.Libs.JS_Funs.JS_NewID
    Property TransID1 As String
    Property ListBind As New BindingSource
    Property ListData As New DataTable
    Property ItemData As New DataTable


    Public Sub ListLoad(ByVal _Where As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            ' MO/OO and MF/OF share a procedure. There is no Else branch, so TransID1 should be
            ' one of the listed codes.
            Select Case TransID1
                Case "IA" : .SqlText = "IM_spAlter_Find"
                Case "MO", "OO" : .SqlText = "MM_spOrder_Find"
                Case "MF", "OF" : .SqlText = "MM_spProduct_Find"
                Case "PO" : .SqlText = "PM_spOrder_Find"
                Case "PI" : .SqlText = "PM_spReceive_Find"
                Case "SO" : .SqlText = "SM_spOrder_Find"
                Case "SI" : .SqlText = "SM_spDelivery_Find"
            End Select
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", "QC")
            .SqlParaAdd("@Where", _Where)
            ' ListData is replaced rather than merged. Rebinding ListBind makes bound controls
            ' show the new rows.
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub

    Public Sub Item_Get()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()
            Select Case TransID1
                Case "IA" : .SqlText = "QC_spCheckItem_GIA"
                Case "MO", "OO" : .SqlText = "QC_spCheckItem_GMO"
                Case "MF", "OF" : .SqlText = "QC_spCheckItem_GMF"
                Case "PO" : .SqlText = "QC_spCheckItem_GPO"
                Case "PI" : .SqlText = "QC_spCheckItem_GPI"
                Case "SO" : .SqlText = "QC_spCheckItem_GSO"
                Case "SI" : .SqlText = "QC_spCheckItem_GSI"
            End Select
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@IsLoad", 0)
            ItemData = .ReturnDataTable
        End With
    End Sub
End Class
