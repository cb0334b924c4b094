' Holds one entry's delivery, invoice and customs details and writes them to the database through
' stored procedures run on the shared JS_SVR object. The constructor blanks the text fields and
' sets InvDate and CusDate to JS_CurrentDate, so a caller fills in only what it has before calling
' DevSave or DataSave. EntryDev_Set and the two EntryPost overloads send smaller parameter sets
' that include TransID. Each method sets JS_SVR's command type and procedure name and calls
' SqlParaClear before adding its own parameters, then returns the Boolean from ExecNonTrans.
Imports Welvotro.Libs

Public Class GA_clsEntryDev

    Public Property iSave As Byte
    ''' <summary>
    ''' The constructor does not set this, so it stays Nothing until assigned; EntryDev_Set and both
    ''' EntryPost overloads send it.
    ''' </summary>
    Public Property TransID As String

    ''' <summary>
    ''' The constructor also leaves this as Nothing; DevSave and both EntryPost overloads send it.
    ''' </summary>
    Public Property SessionID As String
    Public Property MRowID As String
    Public Property IsCleared As Boolean

    Public Property DevTruckID As String
    Public Property DevAddrID As String
    Public Property DevShipper As String
    Public Property DevReceiver As String
    Public Property DevDriver As String
    Public Property DevTruck As String
    Public Property DevAddr As String
    Public Property DevTel As String
    ''' <summary>
    ''' The constructor body never assigns DevMobile, so this initializer alone gives it its empty
    ''' default.
    ''' </summary>
    Public Property DevMobile As String = ""
    Public Property DevWeigh As String
    Public Property DevRemark As String

    Public Property Invoice As String
    Public Property InvForm As String
    Public Property InvSeri As String
    Public Property InvNo As String
    ''' <summary>
    ''' The constructor assigns JS_CurrentDate again, so this date holds JS_CurrentDate as read when
    ''' the object is built.
    ''' </summary>
    Public Property InvDate As Date = JS_CurrentDate
    Public Property InvName As String
    Public Property InvAddr As String
    Public Property InvCode As String
    Public Property InvIDNo As String
    Public Property InvBuyer As String
    Public Property InvMode As String
    Public Property InvRemark As String

    Public Property CusNo As String
    Public Property CusDate As Date = JS_CurrentDate
    Public Property CusNationID As String
    Public Property CusText As String
    Public Property CusItem As String
    Public Property CusTruck As String

    Sub New()

        ' Strings start empty rather than Nothing, so a caller that fills only the delivery fields
        ' still sends empty text for the invoice and customs parameters.
        IsCleared = False
        MRowID = ""

        DevTruckID = ""
        DevAddrID = ""
        DevShipper = ""
        DevReceiver = ""
        DevDriver = ""
        DevTruck = ""
        DevAddr = ""
        DevTel = ""
        DevWeigh = ""
        DevRemark = ""

        Invoice = ""
        InvForm = ""
        InvSeri = ""
        InvNo = ""
        InvDate = JS_CurrentDate
        InvName = ""
        InvAddr = ""
        InvCode = ""
        InvIDNo = ""
        InvBuyer = ""
        InvMode = ""
        InvRemark = ""

        CusNo = ""
        CusDate = JS_CurrentDate
        CusNationID = ""
        CusText = ""
        CusItem = ""
        CusTruck = ""

    End Sub

    ''' <summary>
    ''' Saves the delivery, invoice and customs fields under SessionID and MRowID. TransID is not
    ''' sent here.
    ''' </summary>
    Public Function DevSave() As Boolean

        ' JS_SVR is shared, so this method sets the command type, the procedure and a cleared
        ' parameter list before it executes.
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_spEntryDev_Save1"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@IsCleared", IsCleared)

            .SqlParaAdd("@DevTruckID", DevTruckID)
            .SqlParaAdd("@DevAddrID", DevAddrID)
            .SqlParaAdd("@DevShipper", DevShipper)
            .SqlParaAdd("@DevReceiver", DevReceiver)
            .SqlParaAdd("@DevDriver", DevDriver)
            .SqlParaAdd("@DevTruck", DevTruck)
            .SqlParaAdd("@DevAddr", DevAddr)
            .SqlParaAdd("@DevTel", DevTel)
            .SqlParaAdd("@DevWeigh", DevWeigh)
            .SqlParaAdd("@DevMobile", DevMobile)
            .SqlParaAdd("@DevRemark", DevRemark)

            .SqlParaAdd("@Invoice", Invoice)
            .SqlParaAdd("@InvForm", InvForm)
            .SqlParaAdd("@InvSeri", InvSeri)
            .SqlParaAdd("@InvNo", InvNo)
            .SqlParaAdd("@InvDate", InvDate)
            .SqlParaAdd("@InvName", InvName)
            .SqlParaAdd("@InvAddr", InvAddr)
            .SqlParaAdd("@InvCode", InvCode)
            .SqlParaAdd("@InvIDNo", InvIDNo)
            .SqlParaAdd("@InvBuyer", InvBuyer)
            .SqlParaAdd("@InvMode", InvMode)
            .SqlParaAdd("@InvRemark", InvRemark)

            .SqlParaAdd("@CusNo", CusNo)
            .SqlParaAdd("@CusDate", CusDate)
            .SqlParaAdd("@CusNationID", CusNationID)
            .SqlParaAdd("@CusText", CusText)
            .SqlParaAdd("@CusItem", CusItem)
            .SqlParaAdd("@CusTruck", CusTruck)
            .SqlParaAdd("@iSave", iSave)
            Return .ExecNonTrans()
        End With

    End Function

    ''' <summary>DevSave under the name the FA, GA and MM screens call.</summary>
    Public Function DataSave() As Boolean
        Return DevSave()
    End Function

    ''' <summary>
    ''' Links DevAddrID and DevWeigh to the entry for TransID and MRowID, recording the bank row and
    ''' the current login; an empty one keeps what is stored.
    ''' </summary>
    Public Function EntryDev_Set(bankRowID As String) As Boolean

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_spEntryDev_Set"

            .SqlParaClear()
            .SqlParaAdd("@TransID", TransID)
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@DevAddrID", DevAddrID)
            .SqlParaAdd("@DevWeigh", DevWeigh)
            .SqlParaAdd("@BankRowID", bankRowID)
            ' The login comes from the global JS_LoginID rather than from a property, so it
            ' reflects whoever is signed in when the call runs.
            .SqlParaAdd("@LoginID", JS_LoginID)

            Return .ExecNonTrans()
        End With

    End Function

    ''' <summary>
    ''' BranchID, MRowID and DocumentDate are read from the row, so the row must have those columns;
    ''' the object's own MRowID property is not used by this overload.
    ''' </summary>
    Public Function EntryPost(row As DataRow) As Boolean

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_spEntry_Post"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", TransID)
            .SqlParaAdd("@BranchID", row.Item("BranchID"))
            .SqlParaAdd("@MRowID", row.Item("MRowID"))
            ' The one DocumentDate value fills both @Date1 and @Date2, so both date parameters
            ' always receive the same value.
            .SqlParaAdd("@Date1", row.Item("DocumentDate"))
            .SqlParaAdd("@Date2", row.Item("DocumentDate"))
            ' This method turns it off for this post and then restores the earlier setting, so
            ' later calls on JS_SVR are not affected.
            Dim showEx As Boolean = .Svr.IsShowEx
            .Svr.IsShowEx = False
            ' A Return inside Try still runs Finally, so IsShowEx is restored whether ExecNonTrans
            ' returns or throws.
            Try
                Return .ExecNonTrans()
            Finally
                .Svr.IsShowEx = showEx
            End Try
        End With

    End Function

    ''' <summary>
    ''' The MRowID argument shadows the property of the same name, so the argument is sent and not
    ''' the object's MRowID. Otherwise this overload matches the DataRow one, including switching
    ''' IsShowEx off around the call.
    ''' </summary>
    Public Function EntryPost(BranchID As String, MRowID As String, DocumentDate As Date) As Boolean

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_spEntry_Post"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", TransID)
            .SqlParaAdd("@BranchID", BranchID)
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@Date1", DocumentDate)
            .SqlParaAdd("@Date2", DocumentDate)
            Dim showEx As Boolean = .Svr.IsShowEx
            .Svr.IsShowEx = False
            Try
                Return .ExecNonTrans()
            Finally
                .Svr.IsShowEx = showEx
            End Try
        End With

    End Function

End Class
