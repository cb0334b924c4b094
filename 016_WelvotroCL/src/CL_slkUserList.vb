' Loads the user list through a stored procedure filtered by Where, then binds it to Search if
' that is assigned, otherwise to SearchX.
Imports DevExpress.XtraEditors.Repository
Imports Welvotro.Libs

Public Class CL_slkUserList
    Public Property Search As JS_Search
    Public Property SearchX As JS_SearchX

    Public Property Where As String = ""
    Public Property GridID As String = "LK.ADU"
    Private Property MenuID As String = "ADU"


    Public Overridable Sub DataLoad()
        ' DataTable
        Dim Dt As New DataTable

        ' Dt : Data Load
        With JS_SVR
            ' Clears parameters left on the shared JS_SVR by earlier calls, so only @Where is
            ' sent.
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spUserList_Find"
            .SqlParaAdd("@Where", Where)
            Dt = .ReturnDataTable()
        End With
        '==========================================
        ' Search - lookupEdit
        '==========================================
        If Not Search Is Nothing Then
            With Search
                .IsMenuHide = True
                .GridID = GridID
                .MenuID = MenuID

                ' Display and value both use UserID, so the edit value is the same ID the user
                ' sees.
                .Properties.DisplayMember = "UserID"
                .Properties.ValueMember = "UserID"

                .DataSource = Dt
            End With
            '==========================================
            ' Search- 2
            '==========================================
        Else
            ' Reached only when Search is Nothing, so SearchX must be assigned by then.
            With SearchX
                .IsMenuHide = True
                .GridID = GridID
                .MenuID = MenuID

                .DisplayMember = "UserID"
                .ValueMember = "UserID"

                .DataSource = Dt
            End With
        End If

    End Sub

End Class
