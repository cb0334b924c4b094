' Keeps the fixed-asset card list for one screen. ListLoad fills a list table and a detail table
' from the same procedure and links them by CardID, and ListBind exposes the list table to bound
' controls. The add, copy, save, delete and exists calls act on the row that ListPosition gets
' from ListBind's current item. ListRead and ListWrite move values between that row and the bound
' controls. Every database call goes through the shared JS_SVR object, so each one clears its
' parameters before adding its own.
Imports System
Imports System.Data
Imports System.Windows.Forms
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.FR


Public Class FA_clsAssetList
    '***************************************************************************
    Public Property iSave As Byte
    ''' <summary>
    ''' Holds the two tables only to carry the CardID relation, and it is rebuilt on every ListLoad.
    ''' </summary>
    Private Property ListSet As DataSet
    Public Property ListData As DataTable
    Public Property InfoData As DataTable
    ''' <summary>
    ''' Controls bind to this object rather than to ListData, so when ListLoad or ListImp replaces
    ''' ListData only DataSource has to be reset here.
    ''' </summary>
    Public Property ListBind As BindingSource
    '===========================================================================================================
    Public Sub New()
        '记录清单-Binding
        ListData = New DataTable
        InfoData = New DataTable
        ListBind = New BindingSource
    End Sub
    '===========================================================================================================
    Public Sub ListLoad(_Where As String)
        Dim dtc1 As DataColumn
        Dim dtc2 As DataColumn

        ' The same procedure is called twice with the same filter text: IsDetail 0 fills the list
        ' and IsDetail 1 fills InfoData. Both results need a CardID column for the relation built
        ' below.
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FA_spAssetList_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", "FL")
            .SqlParaAdd("@IsDetail", 0)
            .SqlParaAdd("@Where", _Where)
            ListData = .ReturnDataTable
        End With
        ListBind.DataSource = ListData

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FA_spAssetList_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", "FL")
            .SqlParaAdd("@IsDetail", 1)
            .SqlParaAdd("@Where", _Where)
            InfoData = .ReturnDataTable
        End With

        ' A new DataSet is made on each load, because a DataTable can belong to only one DataSet
        ' at a time.
        ListSet = New DataSet
        With ListSet
            .Tables.Clear()
            .Tables.Add(ListData)
            .Tables.Add(InfoData)
            .Relations.Clear()
        End With

        dtc1 = ListSet.Tables(0).Columns("CardID")
        dtc2 = ListSet.Tables(1).Columns("CardID")
        ' By default the relation also puts a unique constraint on ListData.CardID and a foreign
        ' key on InfoData.CardID. This line therefore throws if the list holds a CardID twice, or
        ' if a detail row has a CardID that is missing from the list. The same unique constraint
        ' allows only one row with a blank CardID in the list at a time.
        ListSet.Relations.Add("Move", dtc1, dtc2)
    End Sub
    '===========================================================================================================
    Public Function ListAdd() As DataRow
        Dim dr As DataRow

        ' Every column the save procedure reads gets a value here, so a new row sends no DBNull
        ' for them. CardID stays blank until ListSave stores the one the procedure returns.
        dr = ListData.NewRow

        With dr
            .Item("CardID") = ""
            .Item("AssetID") = ""
            .Item("AssetName1") = ""
            .Item("AssetName2") = ""
            .Item("DepDate") = JS_CurrentDate
            .Item("FaMax") = 0
            .Item("FaAcctID") = ""
            .Item("DepAcctID") = ""
            .Item("UMID") = ""
            .Item("iLocked") = 0
        End With
        ' On an empty list the bound boxes would take the first row while the table is still indexing it, and a combo writing its
        ' value back there leaves the row twice in the CardID index; they take it once it is in.
        ListBind.SuspendBinding()
        ListData.Rows.Add(dr)
        ListBind.ResumeBinding()
        ' With no sort set, the added row is last in the binding's order, so MoveLast makes it
        ' current before ListRead fills the controls from it.
        ListBind.MoveLast()
        ListRead()

        Return dr
    End Function
    '===========================================================================================================
    Public Function ListCopy() As DataRow
        Dim dr As DataRow

        ' The copy takes its values from the row at the current binding position. CardID is
        ' blanked so the copy does not keep the source card's id, and DepDate and iLocked are
        ' reset as for a new row.
        dr = JS_CopyRow(ListData, ListBind.Position)
        With dr
            .Item("CardID") = ""
            .Item("DepDate") = JS_CurrentDate
            .Item("iLocked") = 0
        End With
        ListBind.MoveLast()
        ListRead()

        Return dr
    End Function
    '===========================================================================================================
    Public Function ListDel() As Boolean
        Dim dr As DataRow

        ' Only the server record is removed; the row stays in ListData. On an empty list
        ' ListPosition gives a fresh detached row, and the procedure receives that row's CardID
        ' value.
        dr = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FA_spAssetList_Del"
            .SqlParaClear()
            .SqlParaAdd("@CardID", dr.Item("CardID"))
            Return .ExecNonQuery
        End With
    End Function
    '===========================================================================================================
    Public Function ListSave() As Boolean
        Dim dr As DataRow
        Dim dtb As DataTable

        dr = ListPosition()
        dtb = New DataTable

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FA_spAssetList_Save"
            .SqlParaClear()
            .SqlParaAdd("@CardID", dr.Item("CardID"))
            .SqlParaAdd("@AssetID", dr.Item("AssetID"))
            .SqlParaAdd("@AssetName1", dr.Item("AssetName1"))
            .SqlParaAdd("@AssetName2", dr.Item("AssetName2"))
            .SqlParaAdd("@DepDate", dr.Item("DepDate"))
            .SqlParaAdd("@FaMax", dr.Item("FaMax"))
            .SqlParaAdd("@FaAcctID", dr.Item("FaAcctID"))
            .SqlParaAdd("@DepAcctID", dr.Item("DepAcctID"))
            .SqlParaAdd("@UMID", dr.Item("UMID"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            dtb = .ReturnDataTable
        End With

        If dtb.Rows.Count > 0 Then
            ' The CardID the procedure returns is stored in the row and shown in the bound boxes
            ' (BefSave has already written them to the row). Later saves, deletes and ListExists
            ' then use it.
            dr.Item("CardID") = dtb.Rows(0).Item("CardID")
            ListRead()
            ' The IsReturn value is converted to Boolean, so a DBNull in that column throws
            ' InvalidCastException.
            Return dtb.Rows(0).Item("IsReturn")
        Else
            ' An empty result counts as a failed save and leaves the row's CardID unchanged.
            Return False
        End If
    End Function
    '===========================================================================================================
    Public Function ListExists() As Boolean
        Dim dr As DataRow
        Dim dtb As DataTable

        dr = ListPosition()
        dtb = New DataTable

        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' CardID<>@CardID keeps the row from matching itself, so a new row with a blank CardID
            ' matches every stored card that has the same AssetID. Example: a row with AssetID A1
            ' and a blank CardID returns True if any stored card already uses A1.
            .SqlText = "SELECT AssetID FROM FA_tblAssetList WHERE ((AssetID=@AssetID) AND (CardID<>@CardID))"
            .SqlParaClear()
            .SqlParaAdd("@CardID", dr.Item("CardID"))
            .SqlParaAdd("@AssetID", dr.Item("AssetID"))
            dtb = .ReturnDataTable
        End With

        If dtb.Rows.Count > 0 Then
            ListExists = True
        Else
            ListExists = False
        End If
    End Function
    '===========================================================================================================
    Public Sub ListImp()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FA_spAssetList_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            ' Only ListData is replaced. The new table is not added to ListSet, so the CardID
            ' relation and its constraints don't apply to it, and InfoData keeps the rows from the
            ' last ListLoad.
            ListData = .ReturnDataTable
        End With
        ListBind.DataSource = ListData
    End Sub
    '===========================================================================================================
    Public Sub ListRead()
        ' EndEdit commits any open edit on the current row before every bound control re-reads its
        ' value from the data source.
        ListBind.EndEdit()
        For Each mb As Binding In ListBind.CurrencyManager.Bindings
            mb.ReadValue()
        Next
    End Sub

    Public Sub ListWrite()
        ' WriteValue pushes each control's current value into its bound column of the current row,
        ' which is the reverse of ListRead.
        ListBind.EndEdit()
        For Each mb As Binding In ListBind.CurrencyManager.Bindings
            mb.WriteValue()
        Next
    End Sub
    '===========================================================================================================
    Public Function ListPosition() As DataRow
        Dim dr As DataRow

        ' Rows.Count also counts rows marked Deleted, so this checks the table, not what ListBind
        ' shows. An empty table gives a new detached row holding default column values, so callers
        ' always get a row object back.
        If ListData.Rows.Count <= 0 Then
            Return ListData.NewRow
        Else
            dr = CType(ListBind.Current, DataRowView).Row

            If dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached Then
                ' AcceptChanges removes rows marked Deleted from the table and marks every other
                ' pending change as unchanged. The call then starts again with whatever row
                ' ListBind now points at.
                ListData.AcceptChanges()
                dr = ListPosition()
            End If

            Return dr
        End If
    End Function
    '===========================================================================================================
    Public Function ListCount() As Integer
        ' Counts the rows ListBind exposes, which leaves out rows marked Deleted.
        Return ListBind.Count
    End Function
    '===========================================================================================================
    Public Sub ListPrint()
        Dim PR As JS_ParaFR

        PR = New JS_ParaFR

        With PR
            ' FL is also the TransID the list is loaded with. No filter or list data is passed to
            ' the report.
            .ReportID = "FL"
        End With

        MenuFR.ReportShow(PR)
    End Sub
    '***************************************************************************
End Class
