' Wraps a set of stored procedures for identity records, all run through the shared JS_SVR command
' object: each method sets the command type and procedure name, clears the parameters, adds its
' own, then executes. The public properties carry state both ways. GetInfo fills them from one
' returned row, Add sends them to create a record, and Save writes them to a temporary store keyed
' by SessionID that Scan reads back. Wget, Rget and ListLoad replace ListData and rebind ListBind,
' while Del and ListEdit act on the row at ListBind's current position through ListPosition.
' ListData must therefore be set before either of those is called. Print runs a print procedure
' and then shows or prints a report.
Imports System.Data.SqlClient
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Data
Imports Welvotro.FR
Public Class SS_clsIdentityList
    Public Property BranchID As String
    Public Property TransIV As String
    Public Property OrderID As String
    Public Property ObjectID1 As String
    Public Property ObjectID2 As String
    Public Property EntryID As String
    Public Property StageID As String
    Public Property IsScrap As Boolean
    Public Property TransID As String
    Public Property SORowID As String
    Public Property RdRowID As String
    Public Property IdentityID As String
    Public Property SessionID As String
    Public Property MachineID As String
    Public Property MachineID2 As String
    Public Property Emp1RowID As String
    Public Property Emp2RowID As String
    Public Property Emp3RowID As String
    Public Property Emp4RowID As String
    Public Property ShiftSub As String
    Public Property StoreID As String
    Public Property LocalID As String
    Public Property ViewI3ID As String
    Public Property ItemID As String
    Public Property AbcID As String
    Public Property Quantitative As Decimal
    Public Property KgGross As Decimal
    Public Property KgPack1 As Decimal
    Public Property KgPack2 As Decimal
    Public Property KgNet As Decimal
    Public Property QtyUM1 As Decimal
    Public Property QtyUM2 As Decimal
    Public Property QtyUM3 As Decimal
    Public Property ContNo As String
    Public Property PalletKg As Integer
    Public Property Mistakes As Integer
    Public Property IsPaused As Boolean
    Public Property WorkDate As Date
    Public Property ScanData As DataTable
    Public Property ListData As DataTable
    Public Property ListBind As BindingSource
    ''' <summary>
    ''' Reset gives every cleared field its default. ListBind is created here so that later queries
    ''' can assign its DataSource, while ListData stays Nothing until a query runs.
    ''' </summary>
    Public Sub New()
        Reset()
        ListBind = New BindingSource
    End Sub
    ''' <summary>
    ''' Clears strings to "", numbers to zero and WorkDate to today. It leaves IdentityID, TransIV,
    ''' OrderID, EntryID, StageID, IsScrap, ScanData and ListData untouched, which is why GetInfo
    ''' still knows which IdentityID it looked up after calling it.
    ''' </summary>
    Private Sub Reset()
        TransID = ""
        SORowID = ""
        RdRowID = ""
        BranchID = ""
        SessionID = ""
        ObjectID1 = ""
        ObjectID2 = ""
        MachineID = ""
        MachineID2 = ""
        Emp1RowID = ""
        Emp2RowID = ""
        Emp3RowID = ""
        Emp4RowID = ""
        ShiftSub = ""
        StoreID = ""
        LocalID = ""
        ViewI3ID = ""
        ItemID = ""
        AbcID = ""
        Quantitative = 0
        KgGross = 0
        KgPack1 = 0
        KgPack2 = 0
        KgNet = 0
        QtyUM1 = 0
        QtyUM2 = 0
        QtyUM3 = 0
        Mistakes = 0
        PalletKg = 0
        ContNo = ""
        IsPaused = False
        WorkDate = Today()
    End Sub
    ''' <summary>
    ''' Loads one record by IdentityID. It returns True only when at least one row comes back and
    ''' that row's IdentityID is not empty.
    ''' </summary>
    Public Function GetInfo() As Boolean
        Dim bRes As Boolean = False
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spIdentityList_Info"
            .SqlParaClear()
            .SqlParaAdd("@IdentityID", IdentityID)
        End With
        Dim dt = JS_SVR.ReturnDataTable
        ' Reset runs after the query but before the row check, so a failed lookup leaves blank
        ' fields rather than values from an earlier record.
        Reset()
        If Not (dt Is Nothing) AndAlso dt.Rows.Count > 0 Then
            ' An empty IdentityID in the result counts as not found; the other fields then stay at
            ' their reset defaults.
            IdentityID = dt.Rows(0)("IdentityID")
            If IdentityID.Equals("") Then
                bRes = False
            Else
                With dt.Rows(0)
                    ' Column names differ from property names here: MRowID fills SessionID and
                    ' ObjectID fills ObjectID1. Each value is assigned by implicit conversion, so
                    ' every listed column must be present in the result.
                    SessionID = .Item("MRowID")
                    TransID = .Item("TransID")
                    SORowID = .Item("SORowID")
                    RdRowID = .Item("RdRowID")
                    ObjectID1 = .Item("ObjectID")
                    MachineID = .Item("MachineID")
                    MachineID2 = .Item("MachineID2")
                    Emp1RowID = .Item("Emp1RowID")
                    Emp2RowID = .Item("Emp2RowID")
                    Emp3RowID = .Item("Emp3RowID")
                    Emp4RowID = .Item("Emp4RowID")
                    ShiftSub = .Item("ShiftSub")
                    WorkDate = .Item("WorkDate")
                    StoreID = .Item("StoreID")
                    LocalID = .Item("LocalID")
                    ViewI3ID = .Item("ViewI3ID")
                    ItemID = .Item("ItemID")
                    AbcID = .Item("AbcID")
                    ' BranchID, ObjectID2 and Quantitative are not read back, so they keep their
                    ' reset values after a successful load.
                    KgGross = .Item("KgGross")
                    KgPack1 = .Item("KgPack1")
                    KgPack2 = .Item("KgPack2")
                    KgNet = .Item("KgNet")
                    QtyUM1 = .Item("QtyUM1")
                    QtyUM2 = .Item("QtyUM2")
                    QtyUM3 = .Item("QtyUM3")
                    Mistakes = .Item("Mistakes")
                    PalletKg = .Item("PalletKg")
                    ContNo = .Item("ContNo")
                End With
                bRes = True
            End If
        Else
            bRes = False
        End If
        Return bRes
    End Function
    ''' <summary>
    ''' Fills the list using the filter properties TransIV, OrderID, ObjectID1, ObjectID2, StageID,
    ''' EntryID and IsScrap. It replaces ListData and rebinds ListBind, which moves the current
    ''' position.
    ''' </summary>
    Public Sub Wget()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spIdentityList_Wget"
            .SqlParaClear()
            .SqlParaAdd("@TransIV", TransIV)
            .SqlParaAdd("@OrderID", OrderID)
            .SqlParaAdd("@ObjectID1", ObjectID1)
            .SqlParaAdd("@ObjectID2", ObjectID2)
            .SqlParaAdd("@StageID", StageID)
            .SqlParaAdd("@EntryID", EntryID)
            .SqlParaAdd("@IsScrap", IsScrap)
            ListData = .ReturnDataTable
        End With
        ListBind.DataSource = ListData
    End Sub
    ''' <summary>
    ''' Same pattern as Wget, but filters by IdentityID in place of OrderID, EntryID and IsScrap.
    ''' </summary>
    Public Sub Rget()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spIdentityList_Rget"
            .SqlParaClear()
            .SqlParaAdd("@TransIV", TransIV)
            .SqlParaAdd("@ObjectID1", ObjectID1)
            .SqlParaAdd("@ObjectID2", ObjectID2)
            .SqlParaAdd("@StageID", StageID)
            .SqlParaAdd("@IdentityID", IdentityID)
            ListData = .ReturnDataTable
        End With
        ListBind.DataSource = ListData
    End Sub
    ''' <summary>
    ''' Creates a record from the current properties. It returns True when the procedure hands back
    ''' a non-empty IdentityID, which then replaces the value passed in as iden.
    ''' </summary>
    Public Function Add(iden As String) As Boolean
        If iden.Equals("") Then
            IdentityID = ""
        Else
            IdentityID = iden
        End If
        Dim bRes As Boolean = False
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spIdentityList_Add"
            .SqlParaClear()
            ' The @TransID parameter takes TransIV, not TransID.
            .SqlParaAdd("@TransID", TransIV)
            .SqlParaAdd("@BranchID", BranchID)
            .SqlParaAdd("@ObjectID", ObjectID1)
            .SqlParaAdd("@MachineID", MachineID)
            .SqlParaAdd("@MachineID2", MachineID2)
            .SqlParaAdd("@Emp1RowID", Emp1RowID)
            .SqlParaAdd("@Emp2RowID", Emp2RowID)
            .SqlParaAdd("@Emp3RowID", Emp3RowID)
            .SqlParaAdd("@Emp4RowID", Emp4RowID)
            .SqlParaAdd("@StoreID", StoreID)
            .SqlParaAdd("@LocalID", LocalID)
            .SqlParaAdd("@ViewI3ID", ViewI3ID)
            .SqlParaAdd("@ItemID", ItemID)
            .SqlParaAdd("@AbcID", AbcID)
            .SqlParaAdd("@Quantitative", Quantitative)
            .SqlParaAdd("@KgPack1", KgPack1)
            .SqlParaAdd("@KgPack2", KgPack2)
            .SqlParaAdd("@KgNet", KgNet)
            .SqlParaAdd("@QtyUM1", QtyUM1)
            .SqlParaAdd("@QtyUM2", QtyUM2)
            .SqlParaAdd("@QtyUM3", QtyUM3)
            .SqlParaAdd("@Mistakes", Mistakes)
            .SqlParaAdd("@PalletKg", PalletKg)
            .SqlParaAdd("@ContNo", ContNo)
            .SqlParaAdd("@SORowID", SORowID)
            .SqlParaAdd("@RdRowID", RdRowID)
            .SqlParaAdd("@WorkDate", WorkDate)
            .SqlParaAdd("@ShiftSub", ShiftSub)
            .SqlParaAdd("@IdentityID", IdentityID)
            ' JS_LoginID records the signed-in user as the creator.
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Dim dt = .ReturnDataTable
            If Not (dt Is Nothing) AndAlso dt.Rows.Count > 0 Then
                IdentityID = dt.Rows(0)("IdentityID")
                If IdentityID.Equals("") Then
                    bRes = False
                Else
                    bRes = True
                End If
            Else
                bRes = False
            End If
        End With
        Return bRes
    End Function
    ''' <summary>
    ''' Deletes the record whose IdentityID sits on the row at the current list position and returns
    ''' ExecNonTrans's result. The row itself stays in ListData until the list is queried again.
    ''' </summary>
    Public Function Del() As Boolean
        Dim DR = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spIdentityList_Del"
            .SqlParaClear()
            .SqlParaAdd("@IdentityID", DR.Item("IdentityID"))
            .SqlParaAdd("@UserID", JS_LoginID)
            Return .ExecNonTrans
        End With
    End Function
    Public Function Save() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spIdentityTmp_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", TransID)
            .SqlParaAdd("@RdRowID", RdRowID)
            .SqlParaAdd("@IdentityID", IdentityID)
            .SqlParaAdd("@StoreID", StoreID)
            .SqlParaAdd("@LocalID", LocalID)
            .SqlParaAdd("@AbcID", AbcID)
            .SqlParaAdd("@IvmAcctID", "")
            .SqlParaAdd("@SOmRowID", "")
            .SqlParaAdd("@KgPack1", KgPack1)
            .SqlParaAdd("@KgPack2", KgPack2)
            .SqlParaAdd("@KgNet", KgNet)
            .SqlParaAdd("@QtyUM1", QtyUM1)
            .SqlParaAdd("@QtyUM2", QtyUM2)
            .SqlParaAdd("@QtyUM3", QtyUM3)
            .SqlParaAdd("@IsPaused", IsPaused)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .ExecNonTrans
        End With
    End Function
    ''' <summary>
    ''' Reads the temporary rows stored for SessionID into ScanData. It does not touch ListData or
    ''' ListBind.
    ''' </summary>
    Public Sub Scan()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spIdentityTmp_Get"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ScanData = .ReturnDataTable
        End With
    End Sub
    ''' <summary>
    ''' Does nothing when iReport is 0 or ReportRowID is empty. Otherwise it sets ReportID to "SSB"
    ''' and runs the print procedure with EntryID as the identity. Only if that succeeds does the
    ''' report appear: iReport 1 shows it through FR_MenuFR, and iReport 2 prints it directly in VN
    ''' using ReportRowID. Any other value runs the procedure but displays nothing.
    ''' </summary>
    Public Sub Print(paraFR As JS_ParaFR)
        If paraFR.iReport = 0 Then
            Exit Sub
        End If
        If paraFR.ReportRowID.Equals("") Then
            Exit Sub
        End If
        paraFR.ReportID = "SSB"
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_prtIdentityList"
            .SqlParaClear()
            .SqlParaAdd("@IdentityID", paraFR.EntryID)
            .SqlParaAdd("@iReturn", paraFR.iReturn)
            .SqlParaAdd("@OutputName", JS_OutputName)
            If .ExecNonTrans Then
                If paraFR.iReport = 1 Then
                    FR_MenuFR.ReportShow(paraFR)
                ElseIf paraFR.iReport = 2 Then
                    Dim frPrint As New FR_clsPrint
                    With frPrint
                        .InfoFR.FRField.MRowID = paraFR.ReportRowID
                        .ParaFR = paraFR
                        .LangID = "VN"
                    End With
                    frPrint.Print(False)
                End If
            End If
        End With
    End Sub

#Region "List"
    ''' <summary>
    ''' With isTemp False, the result replaces ListData and is rebound. With isTemp True, only the
    ''' first returned row is merged into the current list row, matched on IdentityID, so the rest
    ''' of the list and the position stay as they are.
    ''' </summary>
    Private Sub ListQuery(where As String, isTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spIdentityList_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", where)
            If isTemp Then
                Dim dt = .ReturnDataTable
                If Not (dt Is Nothing) AndAlso dt.Rows.Count > 0 Then
                    JS_UpdateRow(dt.Rows(0), ListPosition, "IdentityID")
                End If
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Public Sub ListLoad(where As String)
        ListQuery(where, False)
    End Sub
    Public Sub ListEdit()
        Dim DR = ListPosition()
        ' Single quotes are doubled so the value stays one SQL literal inside the WHERE text. For
        ' example, a'b becomes 'a''b'.
        Dim sWhere = " WHERE (L.IdentityID='" & Replace(DR.Item("IdentityID").ToString(), "'", "''") & "')"
        ListQuery(sWhere, True)
    End Sub
    ''' <summary>
    ''' When Position is below zero, as with an empty list, it returns a new detached row built from
    ''' ListData's schema, with nulls filled in by JS_FixNull. Otherwise it returns the row behind
    ''' the current item.
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim DR As DataRow
        If ListBind.Position < 0 Then
            DR = ListData.NewRow
            JS_FixNull(DR)
        Else
            DR = CType(ListBind.Current, DataRowView).Row
            If DR.RowState = DataRowState.Deleted OrElse DR.RowState = DataRowState.Detached Then
                ' AcceptChanges commits every pending change in ListData and removes deleted rows.
                ' The recursive call then reads whichever row the binding now points at, or gets a
                ' blank row if the list is empty.
                ListData.AcceptChanges()
                DR = ListPosition()
            End If
        End If
        Return DR
    End Function
#End Region

End Class
