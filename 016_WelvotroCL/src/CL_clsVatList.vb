' Keeps an in-memory table of VAT records bound through a BindingSource, and moves them to and
' from the database through stored procedures on JS_SVR. Loading or importing replaces ListData
' and rebinds it. Add and copy put a row in the local list, move to it and refresh the bound
' controls. Save, delete and the existence check all act on the row that ListPosition reports as
' current. ListRead pushes data into the controls and ListWrite pushes control values back into
' the row.
Imports System.Windows.Forms
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class CL_clsVatList
    ''' <summary>
    ''' Only ListExists reads this: the duplicate-key query runs only when it is 2, and any other
    ''' value makes ListExists return False without a query.
    ''' </summary>
    Public Property iSave As Byte


#Region "List"
    ''' <summary>
    ''' ListLoad and ListImp replace this table outright, so a reference to the old table held
    ''' elsewhere keeps showing stale rows.
    ''' </summary>
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource

    ''' <summary>
    ''' _Where goes to the find procedure unchanged; the returned table becomes ListData and is
    ''' rebound so the controls show the new rows.
    ''' </summary>
    Public Sub ListLoad(ByVal _Where As String)
        With JS_SVR : .SqlCmdType = CommandType.StoredProcedure : .SqlText = "CL_spVatList_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub

    Public Function ListAdd() As DataRow
        ' Every column is set to an empty string or zero before the row is added, so bound
        ' controls and ListSave see those values rather than what NewRow leaves.
        Dim drNew As DataRow = ListData.NewRow
        With drNew
            .Item("VatID") = ""
            .Item("VatName1") = ""
            .Item("VatName2") = ""
            .Item("VatAcctID") = ""
            .Item("VatPer") = 0
            .Item("PrintText") = ""
            .Item("FormID") = ""
            .Item("GroupID") = ""
            .Item("IsAftVat") = 0
            .Item("IsOutput") = 0
            .Item("IsPrint") = 0
            .Item("IsLocked") = 0
        End With
        ListData.Rows.Add(drNew)
        ' In an unsorted view MoveLast lands on the row just added, and ListRead then loads its
        ' values into the controls.
        ListBind.MoveLast()
        Me.ListRead()
        Return drNew
    End Function
    Public Function ListCopy() As DataRow
        ' Copies the row at the current binding position, and clears IsLocked so the copy starts
        ' unlocked even when its source was locked.
        Dim drNew As DataRow = JS_CopyRow(ListData, ListBind.Position)
        drNew.Item("IsLocked") = 0
        ListBind.MoveLast()
        Me.ListRead()
        Return drNew
    End Function
    Public Function ListDel() As Boolean
        ' Deletes on the server by the current VatID only; this method does not remove the row
        ' from ListData.
        Dim dr As DataRow = Me.ListPosition()

        With JS_SVR : .SqlCmdType = CommandType.StoredProcedure : .SqlText = "CL_spVatList_Del"
            .SqlParaClear()
            .SqlParaAdd("@VatID", dr.Item("VatID"))
            Return .ExecNonQuery
        End With
    End Function
    Public Function ListSave() As Boolean
        ' Sends every column of the current row, plus JS_LoginID as creator. Run ListWrite first
        ' so that edits still held in the controls reach the row.
        Dim dr As DataRow = Me.ListPosition()

        With JS_SVR : .SqlCmdType = CommandType.StoredProcedure : .SqlText = "CL_spVatList_Save"
            .SqlParaClear()
            .SqlParaAdd("@VatID", dr.Item("VatID"))
            .SqlParaAdd("@VatName1", dr.Item("VatName1"))
            .SqlParaAdd("@VatName2", dr.Item("VatName2"))
            .SqlParaAdd("@VatAcctID", dr.Item("VatAcctID"))
            .SqlParaAdd("@VatPer", dr.Item("VatPer"))
            .SqlParaAdd("@PrintText", dr.Item("PrintText"))
            .SqlParaAdd("@FormID", dr.Item("FormID"))
            .SqlParaAdd("@GroupID", dr.Item("GroupID"))
            .SqlParaAdd("@IsAftVat", dr.Item("IsAftVat"))
            .SqlParaAdd("@IsOutput", dr.Item("IsOutput"))
            .SqlParaAdd("@IsPrint", dr.Item("IsPrint"))
            .SqlParaAdd("@IsLocked", dr.Item("IsLocked"))
            .SqlParaAdd("@CreatorID", JS_LoginID)

            Return .ExecNonQuery
        End With
    End Function
    Public Sub ListImp()
        With JS_SVR : .SqlCmdType = CommandType.StoredProcedure : .SqlText = "CL_spVatList_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub
    Public Function ListExists() As Boolean
        ' Example: with iSave = 2 and a current row keyed V10, the result is True if CL_tblVatList
        ' already holds V10.
        If iSave = 2 Then
            Dim _ID As DataRow = Me.ListPosition()
            Dim dt As New DataTable

            With JS_SVR : .SqlCmdType = CommandType.Text : .SqlText = "SELECT VatID FROM CL_tblVatList WHERE (VatID=@VatID)"
                .SqlParaClear()
                .SqlParaAdd("@VatID", _ID.Item("VatID"))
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
        ' EndEdit commits any pending edit before each binding reloads its control from the
        ' current row.
        ListBind.EndEdit()
        For Each _bd As Binding In ListBind.CurrencyManager.Bindings
            _bd.ReadValue()
        Next
    End Sub
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each _bd As Binding In ListBind.CurrencyManager.Bindings
            _bd.WriteValue()
        Next
    End Sub
    Public Function ListPosition() As DataRow
        ' With no rows, or no current position, returns a new row that is not in the table, so
        ' callers never receive Nothing.
        If ListData.Rows.Count <= 0 OrElse ListBind.Position < 0 Then Return ListData.NewRow()

        Dim row As DataRow = CType(ListBind.Current, DataRowView).Row
        ' AcceptChanges drops rows marked Deleted, so the binding settles on a live row, and the
        ' method runs again to return it.
        If row.RowState = DataRowState.Deleted Or row.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            row = Me.ListPosition
        End If
        Return row
    End Function
    Public Function ListCount() As Integer
        ' Counts rows in the binding view, which can differ from ListData.Rows.Count when the view
        ' is filtered.
        Return ListBind.Count
    End Function
    Public Sub ListPrint()
        ' The report is picked by ID alone; no rows or filter from this list are passed with it.
        Dim r As New Libs.JS_ParaFR With {.ReportID = "CLV"}
        FR.MenuFR.ReportShow(r)
    End Sub
#End Region
End Class
