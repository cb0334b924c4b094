' Holds one user's MM defaults (store, two accounts, two modes and iDebtM) and a grid table of all
' default rows, all moved through the JS_Common.JS_SVR command object. ListGet fills the scalar
' properties for the logged-in user, ListLoad fills ListData, and ListSave writes ListData back
' through MM_spDefault_Save, so ListData must be loaded or assigned before ListSave. Each method
' resets command type, text and parameters first because every call reuses the same JS_SVR object.
Option Strict Off
Imports Welvotro.Libs
Imports System.Windows.Forms

Public Class MM_clsDefault
    Public Property StoreID As String
    Public Property OffAcctID As String
    Public Property ExpAcctID As String
    Public Property IEModeID1 As String
    Public Property IEModeID2 As String
    Public Property iDebtM As Byte
    ''' <summary>The user may let an order owe its material (iDebtM above 0, as OM reads DefaultOM.iDebtM).</summary>
    Public ReadOnly Property IsDebtM As Boolean
        Get
            Return iDebtM > 0
        End Get
    End Property
    Public Property ListData As DataTable
    Public Property ListBind As BindingSource

    ''' <summary>
    ''' Strings start empty and iDebtM at 0, so IsDebtM stays False until ListGet reads a row.
    ''' </summary>
    Public Sub New()
        StoreID = ""
        OffAcctID = ""
        ExpAcctID = ""
        IEModeID1 = ""
        IEModeID2 = ""
        iDebtM = 0
    End Sub

    Public Sub ListLoad()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spDefault_Load"
            .SqlParaClear()
            ' An empty user ID is sent here, while ListGet sends JS_LoginID.
            .SqlParaAdd("@UserID", "")
            ListData = .ReturnDataTable
        End With
    End Sub

    Public Sub ListGet()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spDefault_Load"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            Dim DT As DataTable = .ReturnDataTable

            ' Only the first row is read; with no row the properties keep their earlier values,
            ' which are the constructor defaults on a first call.
            If (Not DT Is Nothing) AndAlso DT.Rows.Count > 0 Then
                StoreID = JS_IsNull(DT.Rows(0)("StoreID"), "")
                OffAcctID = JS_IsNull(DT.Rows(0)("OffAcctID"), "")
                ExpAcctID = JS_IsNull(DT.Rows(0)("ExpAcctID"), "")
                IEModeID1 = JS_IsNull(DT.Rows(0)("IEModeID1"), "")
                IEModeID2 = JS_IsNull(DT.Rows(0)("IEModeID2"), "")
                ' The result goes into a Byte by implicit conversion, so a stored value must lie
                ' between 0 and 255.
                iDebtM = JS_IsNull(DT.Rows(0)("iDebtM"), 0)
            End If
        End With
    End Sub

    Public Function ListDel() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            ' Removes every row of the table, for all users, since no condition or parameter is
            ' given.
            .SqlText = "DELETE FROM MM_tblDefault"
            .SqlParaClear()
            ListDel = .ExecNonTrans
        End With
    End Function

    Public Function ListSave() As Boolean
        For i As Integer = 0 To ListData.Rows.Count - 1
            ' Deleted rows are skipped, and SetAdded accepts only an Unchanged row, so every row
            ' left ends up Added or Modified.
            If ListData.Rows(i).RowState = DataRowState.Deleted Then
                Continue For
            ElseIf ListData.Rows(i).RowState = DataRowState.Unchanged Then
                ListData.Rows(i).SetAdded()
            End If

            ListData.Rows(i).EndEdit()
        Next

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spDefault_Save"
            .SqlParaClear()
            ' The last argument names the ListData column each parameter is paired with for every
            ' row; only CreatorID is a fixed value, the login ID.
            .SqlParaAdd("@UserID", SqlDbType.VarChar, 20, "UserID")
            .SqlParaAdd("@StoreID", SqlDbType.VarChar, 20, "StoreID")
            .SqlParaAdd("@OffAcctID", SqlDbType.VarChar, 20, "OffAcctID")
            .SqlParaAdd("@ExpAcctID", SqlDbType.VarChar, 20, "ExpAcctID")
            .SqlParaAdd("@IEModeID1", SqlDbType.VarChar, 20, "IEModeID1")
            .SqlParaAdd("@IEModeID2", SqlDbType.VarChar, 20, "IEModeID2")
            .SqlParaAdd("@iDebtM", SqlDbType.TinyInt, 8, "iDebtM")
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)

            ListSave = .TableSave(ListData)
        End With
    End Function
End Class
