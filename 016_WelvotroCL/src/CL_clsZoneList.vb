' Keeps zone records in a DataTable bound through a BindingSource, and reads and writes them with
' stored procedures on JS_SVR. Find and import replace the whole table and rebind it. Add and copy
' work on the local list and then refresh the controls. Delete, save and the existence check use
' the row returned by ListPosition. Every server call clears the parameters before adding its own,
' because each call reuses the same JS_SVR object.
Imports System.Windows.Forms
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class CL_clsZoneList
    ''' <summary>
    ''' ListExists queries the server only when this equals 2.
    ''' </summary>
    Public Property iSave As Byte


#Region "List"
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource

    ''' <summary>
    ''' The filter text is handed to the find procedure as-is, and the result replaces ListData.
    ''' </summary>
    Public Sub ListLoad(ByVal _Where As String)
        With JS_SVR : .SqlCmdType = CommandType.StoredProcedure : .SqlText = "CL_spZoneList_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub

    Public Function ListAdd() As DataRow
        ' New zones start with empty names, NationID "VN" and IsLocked 0, so bound controls never
        ' show unset values.
        Dim drNew As DataRow = ListData.NewRow
        With drNew
            .Item("ZoneID") = ""
            .Item("ZoneName1") = ""
            .Item("ZoneName2") = ""
            .Item("NationID") = "VN"
            .Item("IsLocked") = 0
        End With
        ListData.Rows.Add(drNew)
        ListBind.MoveLast()
        Me.ListRead()
        Return drNew
    End Function
    Public Function ListCopy() As DataRow
        ' The copy keeps the source row's values except IsLocked, which is reset to 0.
        Dim drNew As DataRow = JS_CopyRow(ListData, ListBind.Position)
        drNew.Item("IsLocked") = 0
        ListBind.MoveLast()
        Me.ListRead()
        Return drNew
    End Function
    Public Function ListDel() As Boolean
        ' The delete uses the current row's ZoneID on the server; the local row stays in ListData.
        Dim dr As DataRow = Me.ListPosition()

        With JS_SVR : .SqlCmdType = CommandType.StoredProcedure : .SqlText = "CL_spZoneList_Del"
            .SqlParaClear()
            .SqlParaAdd("@ZoneID", dr.Item("ZoneID"))
            Return .ExecNonQuery
        End With
    End Function
    Public Function ListSave() As Boolean
        ' Only the bound row's values are sent, so any edits still held in the controls need
        ' ListWrite first.
        Dim dr As DataRow = Me.ListPosition()

        With JS_SVR : .SqlCmdType = CommandType.StoredProcedure : .SqlText = "CL_spZoneList_Save"
            .SqlParaClear()
            .SqlParaAdd("@ZoneID", dr.Item("ZoneID"))
            .SqlParaAdd("@ZoneName1", dr.Item("ZoneName1"))
            .SqlParaAdd("@ZoneName2", dr.Item("ZoneName2"))
            .SqlParaAdd("@NationID", dr.Item("NationID"))
            .SqlParaAdd("@IsLocked", dr.Item("IsLocked"))
            .SqlParaAdd("@CreatorID", JS_LoginID)

            Return .ExecNonQuery
        End With
    End Function
    Public Sub ListImp()
        With JS_SVR : .SqlCmdType = CommandType.StoredProcedure : .SqlText = "CL_spZoneList_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub
    Public Function ListExists() As Boolean
        ' A True result means the current ZoneID is already stored in CL_tblZoneList.
        If iSave = 2 Then
            Dim _ID As DataRow = Me.ListPosition()
            Dim dt As New DataTable

            With JS_SVR : .SqlCmdType = CommandType.Text : .SqlText = "SELECT ZoneID FROM CL_tblZoneList WHERE (ZoneID=@ZoneID)"
                .SqlParaClear()
                .SqlParaAdd("@ZoneID", _ID.Item("ZoneID"))
                dt = .ReturnDataTable()
            End With
            If dt.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function
    Public Sub ListRead()
        ListBind.EndEdit()
        For Each _bd As Binding In ListBind.CurrencyManager.Bindings
            _bd.ReadValue()
        Next
    End Sub
    Public Sub ListWrite()
        ' Writes each control's value back into the current row after ending any pending edit.
        ListBind.EndEdit()
        For Each _bd As Binding In ListBind.CurrencyManager.Bindings
            _bd.WriteValue()
        Next
    End Sub
    Public Function ListPosition() As DataRow
        ' With an empty table or no position this returns a new detached row, so callers never get
        ' Nothing.
        If ListData.Rows.Count <= 0 OrElse ListBind.Position < 0 Then Return ListData.NewRow()

        Dim row As DataRow = CType(ListBind.Current, DataRowView).Row
        ' A deleted current row is purged with AcceptChanges, and the lookup then repeats on
        ' whatever row the binding now holds.
        If row.RowState = DataRowState.Deleted Or row.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            row = Me.ListPosition
        End If
        Return row
    End Function
    Public Function ListCount() As Integer
        ' Uses the binding view's count, so rows hidden by a filter are not counted.
        Return ListBind.Count
    End Function
    Public Sub ListPrint()
        ' Only the report ID is passed, so nothing from this list filters the report.
        Dim r As New Libs.JS_ParaFR With {.ReportID = "CLZ"}
        FR.MenuFR.ReportShow(r)
    End Sub
#End Region
End Class
