' Manages maternity records in a bound DataTable, loaded through a search procedure that takes a
' caller-built filter. Add, copy, save and delete all act on the row chosen by ListPosition, and
' ListExists checks that row's key in CL_tblMaternity. Database work goes through the shared
' JS_Common.JS_SVR object. Values typed into bound controls reach the row only after ListWrite.
Imports Welvotro.Libs
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports Welvotro.FR
Imports Welvotro.SVR

Public Class CL_clsMaternity
    Public Property iSave As Byte
    Public Property MenuID As String
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource

    Public Sub New()
        ListData = New DataTable
        ListBind = New BindingSource
    End Sub

    Public Sub ListLoad(where As String)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spMaternity_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", where)

            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With
    End Sub

    Public Function ListAdd() As DataRow
        Dim row As DataRow = ListData.NewRow
        JS_FixNull(row)
        ListData.Rows.Add(row)
        ListBind.MoveLast()
        ListRead()

        Return row
    End Function

    ''' <summary>
    ''' The copy comes from the current position and is reset to unlocked, so IsLocked is 0. The
    ''' binding then moves to the last row before the controls are reread.
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim row As DataRow = JS_CopyRow(ListData, ListBind.Position)
        With row
            .Item("IsLocked") = 0
        End With
        ListBind.MoveLast()
        ListRead()

        Return row
    End Function

    Public Function ListDel() As Boolean
        Dim row As DataRow = ListPosition()

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spMaternity_Del"
            .SqlParaClear()
            .SqlParaAdd("@MaternityID", row.Item("MaternityID"))

            Return .ExecNonTrans
        End With
    End Function

    Public Function ListSave() As Boolean
        Dim row As DataRow = ListPosition()

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spMaternity_Save"
            .SqlParaClear()
            .SqlParaAdd("@MaternityID", row.Item("MaternityID"))
            .SqlParaAdd("@MaternityName1", row.Item("MaternityName1"))
            .SqlParaAdd("@MaternityName2", row.Item("MaternityName2"))
            .SqlParaAdd("@FromDay", row.Item("FromDay"))
            .SqlParaAdd("@IsLocked", row.Item("IsLocked"))
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)

            Return .ExecNonTrans
        End With
    End Function

    Public Function ListExists() As Boolean
        ' The database is only queried when iSave is 2, and any other value reports the key as
        ' absent. The result is true when at least one row of CL_tblMaternity has that
        ' MaternityID.
        If Me.iSave <> 2 Then Return False

        Dim row As DataRow = ListPosition()

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT MaternityID FROM CL_tblMaternity WHERE (MaternityID=@MaternityID)"
            .SqlParaClear()
            .SqlParaAdd("@MaternityID", row.Item("MaternityID"))
            Dim dt As DataTable = .ReturnDataTable
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                Return True
            End If
        End With

        Return False
    End Function

    Public Sub ListRead()
        ' EndEdit first commits any pending edit. ReadValue then pushes each data value out to its
        ' control, which is the opposite direction from ListWrite.
        ListBind.EndEdit()
        For Each objBind As Binding In ListBind.CurrencyManager.Bindings
            objBind.ReadValue()
        Next
    End Sub

    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each objBind As Binding In ListBind.CurrencyManager.Bindings
            objBind.WriteValue()
        Next
    End Sub

    Public Function ListPosition() As DataRow
        Dim row As DataRow
        If ListBind.Position < 0 Then
            row = ListData.NewRow
            JS_FixNull(row)
        Else
            row = CType(ListBind.Current, DataRowView).Row
            ' A deleted or detached current row cannot be used. AcceptChanges commits pending
            ' changes, which drops deleted rows, and the lookup then runs again on the new current
            ' item.
            If row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                row = ListPosition()
            End If
        End If

        Return row
    End Function

    Public Function ListCount() As Integer
        Return ListBind.Count
    End Function

    Public Sub ListPrint()
        Dim para As New JS_ParaFR

        ' MenuID selects the report, so it must be set before printing.
        para.ReportID = MenuID

        FR_MenuFR.ReportShow(para)
    End Sub
End Class
