' Records one cash payment tied to a PIMRowID, checks whether its document number is already in
' use, saves it through a stored procedure and then prints its voucher. Every method works through
' the shared JS_Common.JS_SVR object in the same way: set the command type and text, clear old
' parameters, add new ones, then execute. CPSave copies the saved row ID and document number back
' onto the instance, so later calls use the values the server returned.
Imports Welvotro.AP
Imports Welvotro.Libs

Public Class PM_clsReceiveCP
    Public Property PIMRowID As String
    Public Property CashAcctID As String
    Public Property CPmRowID As String
    Public Property CPID As String
    Public Property CPDate As Date
    Public Property BaseAmt As Decimal
    Public Property PRTypeID As String
    Public Property PayerID As String
    Public Property Payer As String
    Public Property Memo1 As String
    Public Property Memo2 As String

    Public Property Code As New AD_clsTransCode
    Public Property Trans As New JS_clsTrans

    ''' <summary>
    ''' Looks up CPID in GA_tblEntry and returns True only when at least one row comes back; a
    ''' missing table or zero rows gives False.
    ''' </summary>
    Public Function ListExists() As Boolean
        Dim _tb As New DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT DocumentID FROM GA_tblEntry WHERE (DocumentID=@DocumentID)"
            .SqlParaClear()
            .SqlParaAdd("@DocumentID", Me.CPID)
            _tb = .ReturnDataTable
        End With
        If _tb IsNot Nothing Then
            If _tb.Rows.Count > 0 Then Return True Else Return False
        End If
        Return False
    End Function

    Public Function CPSave() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spReceive_CP"
            .SqlParaClear()
            .SqlParaAdd("@TransCB", Me.Trans.TransID)
            .SqlParaAdd("@PIMRowID", Me.PIMRowID)
            .SqlParaAdd("@CashAcctID", Me.CashAcctID)
            .SqlParaAdd("@CPID", Me.CPID)
            .SqlParaAdd("@CPDate", Me.CPDate)
            .SqlParaAdd("@BaseAmt", Me.BaseAmt)
            .SqlParaAdd("@PRTypeID", Me.PRTypeID)
            .SqlParaAdd("@PayerID", Me.PayerID)
            .SqlParaAdd("@Payer", Me.Payer)
            .SqlParaAdd("@Memo1", Me.Memo1)
            .SqlParaAdd("@Memo2", Me.Memo2)
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@FixedID", Me.Code.FixedID)
            .SqlParaAdd("@LenNo", Me.Code.LenNo)
            .SqlParaAdd("@IsFront", Me.Code.IsFront)
            .SqlParaAdd("@IsAutoID", Me.Trans.IsAuto)

            ' The first row returned carries MRowID, DocumentID and IsReturn. MRowID and
            ' DocumentID overwrite CPmRowID and CPID, so the document number sent in @CPID can be
            ' replaced. IsReturn becomes the result. With no table or no rows, nothing is copied
            ' and the method returns False.
            Dim _tb = .ReturnDataTable
            If _tb IsNot Nothing Then
                If _tb.Rows.Count > 0 Then
                    Me.CPmRowID = CStr(_tb.Rows(0)("MRowID"))
                    Me.CPID = CStr(_tb.Rows(0)("DocumentID"))
                    Return CBool(_tb.Rows(0)("IsReturn"))
                End If
            End If
            Return False
        End With
    End Function

    ''' <summary>
    ''' The caller supplies the session and entry IDs in paraFR; the method returns whatever
    ''' ExecNonTrans reports.
    ''' </summary>
    Public Function RunCP(paraFR As JS_ParaFR) As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CB_prtVoucher"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", paraFR.SessionID)
            .SqlParaAdd("@EntryID", paraFR.EntryID)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            Return .ExecNonTrans()
        End With
    End Function

End Class
