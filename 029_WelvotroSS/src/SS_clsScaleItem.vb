' Holds one scale item's keys, weights and quantities and moves them to and from the database
' through stored procedures on JS_SVR. ItemGet loads the matching rows into ListData and binds
' them to ListBind. Save writes the current weighing values. Scan fetches the rows for the current
' SessionID into ScanData. Each method sets the command and parameters on JS_SVR again before it
' runs.
Imports System.Data
Imports System.Windows.Forms
Imports Welvotro.Libs.JS_Common

Public Class SS_clsScaleItem

#Region " Properties "

    Public Property TransIV As String
    Public Property ObjectID1 As String
    Public Property ObjectID2 As String
    Public Property EntryID As String
    Public Property Barcode As String
    Public Property TransID As String
    Public Property RdRowID As String
    Public Property IsPaused As Boolean
    Public Property SessionID As String
    Public Property StoreID As String
    Public Property LocalID As String
    Public Property ViewI3ID As String

    Public Property ItemID As String
    Public Property AbcID As String
    Public Property KgGross As Decimal
    Public Property KgPack1 As Decimal
    Public Property KgPack2 As Decimal
    Public Property KgNet As Decimal
    Public Property QtyUM1 As Decimal
    Public Property QtyUM2 As Decimal
    Public Property QtyUM3 As Decimal

    Public Property ScanData As DataTable
    Public Property ListData As DataTable
    Public Property ListBind As BindingSource
#End Region

#Region " Contructor "

    Public Sub New()
        ' Reset empties the session, store and item fields and zeroes the weights and quantities;
        ' TransIV, EntryID, Barcode, TransID and RdRowID are left as they are, and IsPaused starts
        ' as True.
        Call Reset()
        ' ListBind must exist before ItemGet assigns its DataSource.
        ListBind = New BindingSource
    End Sub

    Private Sub Reset()
        SessionID = ""
        ObjectID1 = ""
        ObjectID2 = ""

        StoreID = ""
        LocalID = ""
        ViewI3ID = ""

        ItemID = ""
        AbcID = ""
        KgGross = 0
        KgPack1 = 0
        KgPack2 = 0
        KgNet = 0
        QtyUM1 = 0
        QtyUM2 = 0
        QtyUM3 = 0

        IsPaused = True
    End Sub

#End Region

#Region " Methods "

    Public Sub ItemGet()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spItemScale_Get"
            ' Clearing first drops any parameters left on JS_SVR by an earlier call.
            .SqlParaClear()

            .SqlParaAdd("@TransIV", TransIV)

            .SqlParaAdd("@ObjectID1", ObjectID1)
            .SqlParaAdd("@ObjectID2", ObjectID2)
            .SqlParaAdd("@EntryID", EntryID)
            .SqlParaAdd("@Barcode", Barcode)

            ListData = .ReturnDataTable()
            ' Replacing ListData and rebinding it refreshes every control bound to ListBind.
            ListBind.DataSource = ListData

        End With
    End Sub

    Public Function Save() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spItemScale_Save"
            .SqlParaClear()

            .SqlParaAdd("@SessionID", SessionID)

            .SqlParaAdd("@TransID", TransID)
            ' Only ObjectID1 is sent, as @ObjectID; ObjectID2, ItemID and KgGross are not part of
            ' the save.
            .SqlParaAdd("@ObjectID", ObjectID1)
            .SqlParaAdd("@RdRowID", RdRowID)

            .SqlParaAdd("@StoreID", StoreID)
            .SqlParaAdd("@LocalID", LocalID)
            .SqlParaAdd("@ViewI3ID", ViewI3ID)

            .SqlParaAdd("@AbcID", AbcID)
            .SqlParaAdd("@KgPack1", KgPack1)
            .SqlParaAdd("@KgPack2", KgPack2)
            .SqlParaAdd("@KgNet", KgNet)
            .SqlParaAdd("@QtyUM1", QtyUM1)
            .SqlParaAdd("@QtyUM2", QtyUM2)
            .SqlParaAdd("@QtyUM3", QtyUM3)
            .SqlParaAdd("@IsPaused", IsPaused)

            ' JS_LoginID records the current login as the creator.
            .SqlParaAdd("@CreatorID", JS_LoginID)

            Return .ExecNonTrans()

        End With
    End Function

    Public Sub Scan()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spItemScale_Tmp"
            .SqlParaClear()

            .SqlParaAdd("@SessionID", SessionID)

            ' Each call replaces ScanData rather than adding to it.
            ScanData = .ReturnDataTable()

        End With
    End Sub

#End Region

End Class
