Imports Welvotro.Libs
Imports Welvotro.SVR

''' <summary>
''' Fills Combo with the branch's unlocked invoice distributions (EV_tblInvList), keyed by InvID.
''' </summary>
Public Class EV_cmbInvList
    Public Property Combo As JS_Combo
    Public Property MenuID As String = "EVA"
    Public Property BranchID As String = ""
    Private Property IsCreated As Boolean = False

    Public Sub DataLoad()
        Dim dt As DataTable
        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EV_spInvList_Get"
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@BranchID", BranchID)
            dt = .ReturnDataTable
        End With
        With Combo
            .IsMenuHide = True
            .ComboID = "InvID"
            .MenuID = MenuID
            .DataSource = dt
        End With
        ' DataLoad is the refresh handler itself, so it is attached once.
        If Not IsCreated Then
            IsCreated = True
            AddHandler Combo.DataRefresh, AddressOf DataLoad
        End If
    End Sub
End Class
