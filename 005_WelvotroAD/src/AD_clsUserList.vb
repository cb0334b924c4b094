' Keeps a user list for an editing form and runs each user action against the database through the
' shared JS_SVR helper. ListLoad fills ListData and binds it to ListBind. ListAdd, ListPosition,
' ListRead and ListWrite move values between that table and the bound controls. ListSave,
' SetSignature, RootSet and ListExists act on whichever row ListPosition reports as current, while
' the other methods use the UserID, UserPass, SkinName and iMenu properties, which callers set
' first.
Imports DevExpress.Data.Helpers
Imports DevExpress.XtraBars
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.CL
Imports Welvotro.SVR
Imports Welvotro.FR
Imports Welvotro.AP
Imports DevExpress.Utils

Public Class AD_clsUserList
    Public Property UserID As String
    Public Property SkinName As String
    Public Property iMenu As Byte = 1
    Public Property UserPass As String
    Public Property MenuID As String
    Public Property iSave As Byte

    ''' <summary>
    ''' Each ListLoad replaces this table rather than refilling it, so ListBind has to be pointed at
    ''' the new table after every load, as ListLoad does.
    ''' </summary>
    Public Property ListData As DataTable = New DataTable
    Public Property ListBind As BindingSource = New BindingSource
    Public Sub ListLoad(ByVal where As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spUserList_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", where)
            ListData = .ReturnDataTable
        End With

        ListBind.DataSource = ListData
    End Sub
    ''' <summary>
    ''' Returns the row for the user in UserID, or Nothing when none matches. A match also sets
    ''' SkinName and iMenu and fills the shared login name, department, email, admin and root flags,
    ''' so this also loads the login profile.
    ''' </summary>
    Public Function ListGet() As DataRow
        Dim dtTemp As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT UserID, UserName, DepartID, EmailAddr, IsAdmin, IsRoot, SkinName, iMenu " &
                       "FROM AD_tblUserList " &
                       "WHERE (UserID=@UserID)"
            .SqlParaClear()
            .SqlParaAdd("@UserID", UserID)
            dtTemp = .ReturnDataTable
        End With
        If dtTemp IsNot Nothing AndAlso dtTemp.Rows.Count > 0 Then
            Dim R As DataRow = dtTemp.Rows(0)
            SkinName = dtTemp.Rows(0)("SkinName")
            iMenu = dtTemp.Rows(0)("iMenu")
            ' Only menu styles 1 and 2 are kept; a stored 0 or 3, for example, falls back to 1.
            If {1, 2}.Contains(iMenu) = False Then iMenu = 1
            JS_LoginName = R("UserName")
            JS_DepartID = R("DepartID")
            JS_LoginEmail = R("EmailAddr")
            ' JS_IsWelvotro grants admin and root rights whatever the row holds.
            JS_IsAdmin = (R("IsAdmin") OrElse JS_IsWelvotro)
            JS_IsRootUser = (R("IsRoot") OrElse JS_IsWelvotro)
            Return dtTemp.Rows(0)
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Appends a row whose nulls JS_FixNull fills, then moves ListBind to the end so the new row
    ''' becomes current for later ListPosition and ListSave calls.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim R As DataRow = Me.ListData.NewRow()
        JS_FixNull(R)
        Me.ListData.Rows.Add(R)
        ListBind.MoveLast()
        Return R
    End Function
    Public Function ListDel() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spUserList_Del"
            .SqlParaClear()
            .SqlParaAdd("@UserID", UserID)
            Return .ExecNonTrans()
        End With
    End Function
    ''' <summary>
    ''' Most values come from the current row, but the password, menu ID and iSave come from this
    ''' object's properties, so those must be set before calling. The creator is always JS_LoginID.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim R As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spUserList_Save"
            .SqlParaClear()
            .SqlParaAdd("@UserID", R("UserID"))
            .SqlParaAdd("@UserName", R("UserName"))
            .SqlParaAdd("@DepartID", R("DepartID"))
            .SqlParaAdd("@BranchID", R("BranchID"))
            .SqlParaAdd("@UserPass", UserPass)
            .SqlParaAdd("@EmailAddr", R("EmailAddr"))
            .SqlParaAdd("@IsAdmin", R("IsAdmin"))
            .SqlParaAdd("@IsLocked", R("IsLocked"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@iSave", iSave)
            Return .ExecNonTrans()
        End With
    End Function
    ''' <summary>
    ''' Converts the image to bytes for the current row's user; passing Nothing sends SqlBinary.Null
    ''' as the signature.
    ''' </summary>
    Public Function SetSignature(ByVal img As Image) As Boolean
        Dim R As DataRow = ListPosition()
        Dim val() As Byte = Nothing
        If img IsNot Nothing Then
            val = JS_File2Byte(img)
        End If
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spUserList_Sign"
            .SqlParaClear()
            .SqlParaAdd("@UserID", R("UserID"))
            If val Is Nothing Then
                .SqlParaAdd("@Signature", SqlTypes.SqlBinary.Null)
            Else
                .SqlParaAdd("@Signature", val)
            End If
            Return .ExecNonTrans()
        End With
    End Function
    Public Function RootSet() As Boolean
        Dim R As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spUserList_Root"
            .SqlParaClear()
            .SqlParaAdd("@UserID", R("UserID"))
            Return .ExecNonTrans()
        End With
    End Function
    ''' <summary>
    ''' Works from the UserID property rather than the current row, with the new password taken from
    ''' UserPass.
    ''' </summary>
    Public Function PassReset(ByVal _UserName As String) As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spUserList_Reset"
            .SqlParaClear()
            .SqlParaAdd("@UserID", UserID)
            .SqlParaAdd("@UserName", _UserName)
            .SqlParaAdd("@PassText", UserPass)
            Return .ExecNonTrans()
        End With
    End Function
    Public Function SkinSave() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "UPDATE AD_tblUserList SET SkinName=@SkinName WHERE (UserID=@UserID)"
            .SqlParaClear()
            .SqlParaAdd("@UserID", UserID)
            .SqlParaAdd("@SkinName", SkinName)
            Return .ExecNonTrans()
        End With
    End Function
    Public Function MenuSave() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "UPDATE AD_tblUserList SET iMenu=@iMenu WHERE (UserID=@UserID)"
            .SqlParaClear()
            .SqlParaAdd("@UserID", UserID)
            .SqlParaAdd("@iMenu", iMenu)
            Return .ExecNonTrans()
        End With
    End Function

    ''' <summary>
    ''' The parameters are set inside the With block, and the query runs afterwards on
    ''' JS_Common.JS_SVR. If a row returns, UserID is overwritten with the stored value and
    ''' IsVerified decides the result; no row gives False.
    ''' </summary>
    Public Function VerifiedPass() As Boolean
        Dim dtTemp As DataTable
        With JS_SVR
            .SqlText = "AD_spUserList_Veri"
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()
            .SqlParaAdd("@UserID", UserID)
            .SqlParaAdd("@PassText", UserPass)
        End With
        dtTemp = JS_Common.JS_SVR.ReturnDataTable
        If dtTemp.Rows.Count > 0 Then
            UserID = dtTemp.Rows(0)("UserID")
            Return dtTemp.Rows(0)("IsVerified")
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Looks for an existing user only when iSave is 2; any other iSave returns False without
    ''' querying.
    ''' </summary>
    Public Function ListExists() As Boolean
        If iSave <> 2 Then Return False
        Dim R As DataRow = ListPosition()
        Dim dtTemp As DataTable = New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT UserID FROM AD_tblUserList " &
                       "WHERE (UserID=@UserID)"
            .SqlParaClear()
            .SqlParaAdd("@UserID", R("UserID"))
            dtTemp = .ReturnDataTable
        End With
        If dtTemp IsNot Nothing AndAlso dtTemp.Rows.Count > 0 Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' EndEdit commits pending edits first; then each binding re-reads its value from the row,
    ''' refreshing the controls.
    ''' </summary>
    Public Sub ListRead()
        Me.ListBind.EndEdit()
        For Each bind As Binding In Me.ListBind.CurrencyManager.Bindings
            bind.ReadValue()
        Next
    End Sub

    ''' <summary>
    ''' Pushes each bound control's value into the current row; call this before ListSave so the row
    ''' holds what the user typed.
    ''' </summary>
    Public Sub ListWrite()
        Me.ListBind.EndEdit()
        For Each bind As Binding In Me.ListBind.CurrencyManager.Bindings
            bind.WriteValue()
        Next
    End Sub

    ''' <summary>
    ''' When nothing is selected (Position -1), returns a detached row with nulls filled, so callers
    ''' always get a row. If the current row was deleted, AcceptChanges drops deleted rows and the
    ''' lookup repeats on the new current row.
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim R As DataRow
        If Me.ListBind.Position < 0 Then
            R = Me.ListData.NewRow()
            JS_FixNull(R)
            Return R
        End If

        R = DirectCast(Me.ListBind.Current, DataRowView).Row
        If R.RowState = DataRowState.Deleted OrElse R.RowState = DataRowState.Detached Then
            Me.ListData.AcceptChanges()
            R = ListPosition()
        End If

        Return R
    End Function

    Public Function ListCount() As Integer
        If Me.ListData Is Nothing Then Return 0
        Return Me.ListData.Rows.Count
    End Function
    ''' <summary>
    ''' Uses report ID ADU, the same ID AD_MenuMdi uses for the user list form.
    ''' </summary>
    Public Sub ListPrint()
        Dim J As New JS_ParaFR
        J.ReportID = "ADU"
        FR_MenuFR.ReportShow(J)
    End Sub
End Class
