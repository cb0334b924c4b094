' Holds the values of one weighed package, writes them to the database as an identity record, and
' prints that record. Callers fill the public properties and call Add. Add passes the properties
' to the stored procedure SS_spIdentityList_Add through the shared JS_Common.JS_SVR command object
' and keeps the IdentityID it returns. Print then runs the report procedure with a caller-supplied
' JS_ParaFR. Both methods clear and refill the parameters of that shared object, so any parameters
' set there earlier are discarded.
Imports DevExpress.Data.Extensions
Imports DevExpress.XtraBars.Docking2010.Views.WindowsUI
Imports Welvotro.CL
Imports Welvotro.FR
Imports Welvotro.Libs

Public Class SS_clsScalePackage

    Public Property PackageRow As DataRow
    Public Property BranchID As String
    Public Property TransIV As String
    Public Property OrderID As String
    Public Property ObjectID As String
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
    Public Property IsPaused As Boolean
    Public Property ContNo As String
    Public Property WorkDate As Date

    Public Property ScanData As DataTable
    Public Property ListData As DataTable
    Public Property ListBind As BindingSource

    ''' <summary>
    ''' Starts from the defaults set by Reset and creates ListBind, while ScanData, ListData and
    ''' PackageRow stay Nothing.
    ''' </summary>
    Public Sub New()
        Reset()
        ListBind = New BindingSource
    End Sub

    ''' <summary>
    ''' Blanks the text keys, zeroes every quantity and weight, marks the package paused and dates
    ''' it today. TransIV, OrderID, EntryID, StageID, IdentityID and IsScrap are not touched here.
    ''' </summary>
    Private Sub Reset()
        TransID = ""
        SORowID = ""
        RdRowID = ""

        BranchID = ""
        SessionID = ""
        ObjectID = ""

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

        ContNo = ""
        IsPaused = True
        WorkDate = Today
    End Sub

    Public Function Add(iden As String) As Boolean
        If iden.Equals("") Then
            IdentityID = ""
        Else
            IdentityID = iden
        End If
        Add = False

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spIdentityList_Add"
            .SqlParaClear()
            ' TransIV, not TransID, is sent as @TransID, and KgGross is not sent at all.
            .SqlParaAdd("@TransID", TransIV)
            .SqlParaAdd("@BranchID", BranchID)
            .SqlParaAdd("@ObjectID", ObjectID)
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
            ' Mistakes and PalletKg are always sent as zero.
            .SqlParaAdd("@Mistakes", 0)
            .SqlParaAdd("@PalletKg", 0)

            .SqlParaAdd("@ContNo", ContNo)
            .SqlParaAdd("@SORowID", SORowID)
            .SqlParaAdd("@RdRowID", RdRowID)
            .SqlParaAdd("@WorkDate", WorkDate)
            .SqlParaAdd("@ShiftSub", ShiftSub)

            .SqlParaAdd("@IdentityID", IdentityID)
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)

            ' A missing or empty result leaves IdentityID as it was sent and returns False.
            Dim dt As DataTable = .ReturnDataTable()
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                IdentityID = CStr(dt.Rows(0).Item("IdentityID"))
                If IdentityID.Equals("") Then
                    Add = False
                Else
                    Add = True
                End If
            Else
                Add = False
            End If
        End With
    End Function

    ''' <summary>
    ''' Does nothing when iReport is 0 or ReportRowID is empty. Otherwise it runs
    ''' SS_prtIdentityList, and only if that succeeds does it show a preview (1) or hand the report
    ''' to FR_clsPrint (2). Any other iReport value runs the procedure without showing anything.
    ''' </summary>
    Public Sub Print(paraFR As JS_ParaFR)

        '0 : No print
        '1 : Print Preview
        '2 : Print Design
        If paraFR.iReport = 0 Then Return
        If paraFR.ReportRowID.Equals("") Then Return

        paraFR.ReportID = "SSB"
        '3. Tham số báo cáo
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_prtIdentityList"
            .SqlParaClear()

            ' The report's @IdentityID comes from paraFR.EntryID, not from this object's
            ' IdentityID, so the caller must place the identity to print there.
            .SqlParaAdd("@IdentityID", paraFR.EntryID)
            .SqlParaAdd("@iReturn", paraFR.iReturn)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            If .ExecNonTrans() = True Then
                If paraFR.iReport = 1 Then
                    FR_MenuFR.ReportShow(paraFR)
                ElseIf paraFR.iReport = 2 Then
                    Dim cls As New FR_clsPrint
                    With cls
                        ' The design path builds a new FR_clsPrint keyed by ReportRowID, with
                        ' LangID fixed to "VN".
                        .InfoFR.FRField.MRowID = paraFR.ReportRowID
                        .ParaFR = paraFR
                        .LangID = "VN"
                    End With
                    cls.Print(False)
                End If
            End If
        End With
    End Sub
End Class
