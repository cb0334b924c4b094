' Loads the department list for the current login from the CL_spObjectDepart_Load procedure and
' binds it to whichever combo is set, using ComboX when it is assigned and Combo otherwise. After
' the first load, the combo's refresh event and its data menu item both call DataLoad again.
Option Compare Text

Public Class AD_cmbDepartList
    Property Combo As Libs.JS_Combo
    Property ComboX As Libs.JS_ComboX
    Property IsAllow As Boolean = True
    Private Property MenuID As String = "ADD"
    Private Property IsCreated As Boolean = False
    Overridable Sub DataLoad()
        Dim dt As New DataTable

        With Libs.JS_Common.JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spObjectDepart_Load"

            .SqlParaAdd("@UserID", Libs.JS_Common.JS_LoginID)
            .SqlParaAdd("@IsAllow", IsAllow)

            dt = .ReturnDataTable
        End With

        If ComboX Is Nothing Then
            With dt
                Combo.ComboID = "ObjectID"
                Combo.MenuID = MenuID
                Combo.DataSource = dt
            End With

            ' IsCreated makes handlers attach only once; otherwise each refresh would add another
            ' handler, and one event would run DataLoad several times.
            If Not IsCreated Then
                IsCreated = True

                AddHandler Combo.DataRefresh, AddressOf DataLoad
                AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With dt
                ComboX.ComboID = "ObjectID"
                ComboX.MenuID = MenuID
                ComboX.DataSource = dt
            End With

            If Not IsCreated Then
                IsCreated = True

                AddHandler ComboX.DataRefresh, AddressOf DataLoad
                AddHandler ComboX.MenuItemClick, AddressOf MenuItemClick
            End If
        End If
    End Sub
    Private Sub MenuItemClick(sender As Object, e As EventArgs)
        ' Under Option Compare Text, the name match ignores case.
        Select Case sender.Name
            Case "mnuData"
                DataLoad()
            Case "mnuAdd"

        End Select
    End Sub
End Class
