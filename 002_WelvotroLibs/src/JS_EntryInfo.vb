' Holds header details for one document (branch, date, creator and four flag values) and refreshes
' them through DataGet. The constructor seeds the branch, creator and date from JS_Common session
' values. DataGet then either copies the first row returned by the AP_spActionBarGet stored
' procedure or resets the creator and flags to their defaults.
Imports System.Data
Public Class JS_EntryInfo

    Public Property Trans As New JS_clsTrans
    ''' <summary>
    ''' With this default of 2, DataGet runs no query and only resets defaults.
    ''' </summary>
    Public Property iSave As Byte = 2

    Public Property MRowID As String
    Public Property BranchID As String
    Public Property DocumentDate As Date
    Public Property CreatorID As String

    Public Property IsMnger As Boolean = True
    Public Property iApp As Byte = 1
    Public Property iClosed As Byte = 0
    Public Property Inherited As Byte = 0

    Sub New()
        MRowID = ""
        BranchID = JS_Common.JS_BranchID
        CreatorID = JS_Common.JS_LoginID
        DocumentDate = JS_Common.JS_CurrentDate
    End Sub

    Public Sub DataGet()
        ' Values of 2 and above fall through to the default reset at the end.
        If iSave >= 2 Then
        Else
            Dim MyTb As New DataTable
            Dim MyDr As DataRow

            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "AP_spActionBarGet"
                .SqlParaClear()

                .SqlParaAdd("@TransID", Trans.TransID)
                .SqlParaAdd("@MRowID", MRowID)
                .SqlParaAdd("@LoginID", JS_Common.JS_LoginID)
                MyTb = .ReturnDataTable
            End With

            If MyTb.Rows.Count > 0 Then
                MyDr = MyTb.Rows(0)
                ' Only the first row is read; these three columns go through JS_IsNull with
                ' session values as the fallback, while the four flag columns are assigned
                ' directly.
                BranchID = JS_Funs.JS_IsNull(MyDr("BranchID"), JS_Common.JS_BranchID)
                DocumentDate = JS_Funs.JS_IsNull(MyDr("DocumentDate"), JS_Common.JS_CurrentDate)
                CreatorID = JS_Funs.JS_IsNull(MyDr("CreatorID"), JS_Common.JS_LoginID)

                IsMnger = MyDr("IsMnger")
                iApp = MyDr("iApp")
                iClosed = MyDr("iClosed")
                Inherited = MyDr("Inherited")
                ' Leaving here stops the reset below from overwriting the loaded values.
                Exit Sub
            End If
        End If

        ' Reached when iSave is 2 or more or no row comes back; BranchID and DocumentDate keep
        ' their current values.
        CreatorID = JS_Common.JS_LoginID

        IsMnger = True
        iApp = 1
        iClosed = 0
        Inherited = 0
    End Sub
End Class
