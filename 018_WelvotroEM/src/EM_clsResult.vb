' Keeps a list of result headers and their detail and item rows in DataTables, and moves them to
' and from the database through stored procedures run on the shared js.JS_SVR command object.
' ListPosition is the hub: most header operations act on whichever row is current in ListBind, so
' the binding position decides which record is loaded, saved, deleted or printed. ListSave writes
' the current header and copies back the keys the server returns. DetailSave and ItemSave send
' whole tables tagged with SessionID. Each method clears and refills the parameters of that one
' server object, so calls must run one at a time.
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.FR
Imports js = Welvotro.Libs.JS_Common
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports System.Data.SqlDbType

Public Class EM_clsResult

#Region "Property"
    Public Property SessionID As String
    Public Property iSave As Byte
    Public Property ListData As DataTable
    Public Property ListBind As BindingSource
    Public Property DetailData As DataTable
    Public Property ItemData As DataTable
    Public Property Trans As JS_clsTrans
    Public Property Code As AD_clsTransCode
#End Region

#Region "Initializer"
    Public Sub New()
        Code = New AD_clsTransCode
        ListBind = New BindingSource
        ListData = New DataTable
        DetailData = New DataTable
        ItemData = New DataTable
    End Sub
#End Region

#Region "Method ListData"
    ''' <summary>
    ''' With IsTemp set, only the first returned row is used, to refresh the current list row in
    ''' place by MRowID, and ListData keeps its other rows; an empty result changes nothing.
    ''' Otherwise the result replaces ListData and is rebound.
    ''' </summary>
    Private Sub ListQuery(where As String, IsTemp As Boolean)
        With js.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spResult_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", js.JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Where", where)
            If IsTemp Then
                Dim dtb As DataTable = .ReturnDataTable
                If dtb IsNot Nothing AndAlso dtb.Rows.Count > 0 Then
                    JS_UpdateRow(dtb.Rows(0), ListPosition, "MRowID")
                End If
                Return
            End If
            ' Replacing the table drops any unsaved local edits in the old ListData from the
            ' binding.
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub

    Public Sub ListLoad(where As String)
        ListQuery(where, False)
    End Sub

    Public Sub ListEdit()
        Dim dr As DataRow = ListPosition()
        ' Single quotes are doubled so the key stays one SQL string literal inside the @Where
        ' text; a key O'1 becomes 'O''1'.
        Dim where As String = " WHERE (R.MRowID='" & Replace(dr("MRowID").ToString(), "'", "''") & "')"
        ListQuery(where, True)
    End Sub

    ''' <summary>
    ''' Builds a header row with defaults, adds it to the list and makes it current, then ListRead
    ''' shows its values in the bound controls. iApp is 1 when Trans.IsApp is true and 3 otherwise.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim dr As DataRow = ListData.NewRow
        JS_FixNull(dr)
        With dr
            .Item("ResultDate") = js.JS_CurrentDate
            .Item("BranchID") = js.JS_BranchID
            .Item("iResult") = 1
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("CreatorID") = js.JS_LoginID
        End With
        ListData.Rows.Add(dr)
        ' Moving to the last row makes the new row current, so ListPosition and ListSave act on
        ' it.
        ListBind.MoveLast()
        ListRead()
        Return dr
    End Function

    ''' <summary>
    ''' Deletes on the server by the current MRowID; the local row stays in ListData, so callers
    ''' must remove it or reload.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim dr As DataRow = ListPosition()
        With js.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spResult_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            Return .ExecNonTrans
        End With
    End Function

    ''' <summary>
    ''' Sends the current header together with the numbering settings from Code and Trans. The first
    ''' returned row supplies MRowID and ResultID, which are copied back so a new record takes its
    ''' server keys.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim dtb As New DataTable
        Dim dr As DataRow = ListPosition()
        With js.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spResult_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            .SqlParaAdd("@ResultID", dr("ResultID"))
            .SqlParaAdd("@ResultDate", dr("ResultDate"))
            .SqlParaAdd("@Memo1", dr("Memo1"))
            .SqlParaAdd("@Memo2", dr("Memo2"))
            .SqlParaAdd("@EOMRowID", dr("EOMRowID"))
            .SqlParaAdd("@MachineID", dr("MachineID"))
            .SqlParaAdd("@BranchID", dr("BranchID"))
            .SqlParaAdd("@Review", dr("Review"))
            .SqlParaAdd("@Reviewer", dr("Reviewer"))
            .SqlParaAdd("@iResult", dr("iResult"))
            .SqlParaAdd("@iApp", dr("iApp"))
            .SqlParaAdd("@CreatorID", js.JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@FixedID", Code.FixedID)
            .SqlParaAdd("@LenNo", Code.LenNo)
            .SqlParaAdd("@IsFront", Code.IsFront)
            .SqlParaAdd("@IsAutoID", Trans.IsAuto)
            .SqlParaAdd("@SessionID", SessionID)
            dtb = .ReturnDataTable
        End With
        If Not dtb Is Nothing AndAlso dtb.Rows.Count > 0 Then
            dr("MRowID") = dtb.Rows(0)("MRowID")
            dr("ResultID") = dtb.Rows(0)("ResultID")
            ListRead()
            ' The IsReturn column becomes the result by implicit conversion; if no row is
            ' returned, the result is False.
            Return dtb.Rows(0)("IsReturn")
        End If
        Return False
    End Function

    Public Function ListExists() As Boolean
        ' For any other iSave value the check is skipped and no duplicate is reported.
        If iSave <> 2 Then Return False
        Dim dr As DataRow = ListPosition()
        Dim dtb As New DataTable
        With js.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT ResultID FROM EM_tblResult WHERE (ResultID=@ResultID)"
            .SqlParaClear()
            .SqlParaAdd("@ResultID", dr("ResultID"))
            dtb = .ReturnDataTable()
        End With
        If Not dtb Is Nothing AndAlso dtb.Rows.Count > 0 Then Return True
        Return False
    End Function

    ''' <summary>
    ''' With no current position, such as an empty list at -1, this returns a detached blank row
    ''' built from ListData's schema instead of Nothing.
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim dr As DataRow
        If ListBind.Position < 0 Then
            dr = ListData.NewRow
            JS_FixNull(dr)
        Else
            dr = CType(ListBind.Current, DataRowView).Row
            If dr.RowState = DataRowState.Deleted _
                OrElse dr.RowState = DataRowState.Detached Then
                ' AcceptChanges removes deleted rows and marks every other pending edit in
                ' ListData as unchanged. The recursive call then reads whatever row has become
                ' current.
                ListData.AcceptChanges()
                dr = ListPosition()
            End If
        End If
        Return dr
    End Function

    Public Sub ListRead()
        ' EndEdit commits the pending edit first. ReadValue then pushes data source values out to
        ' the controls. ListWrite does the reverse with WriteValue.
        ListBind.EndEdit()
        For Each binding As Binding In ListBind.CurrencyManager.Bindings
            binding.ReadValue()
        Next
    End Sub

    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each binding As Binding In ListBind.CurrencyManager.Bindings
            binding.WriteValue()
        Next
    End Sub

    Public Function ListCount() As Integer
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function

#End Region

#Region "Method Resolve"

    Public Sub ListPrint()
        ' The report is shown only after EM_prtResult has prepared output for this SessionID; if
        ' that call fails, nothing is shown.
        If RunSP() = False Then Return
        Dim dr As DataRow = ListPosition()
        Dim para As New JS_ParaFR
        With para
            .MenuID = Trans.TransID
            .ReportID = Trans.TransID
            .MRowID = dr("MRowID")
            .EntryID = dr("ResultID")
            .SessionID = SessionID
        End With
        FR_MenuFR.ReportShow(para)
    End Sub

    Private Function RunSP() As Boolean
        With js.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_prtResult"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OutputName", js.JS_OutputName)
            Return .ExecNonTrans
        End With
    End Function

#End Region

#Region "Method DetailData"
    Public Sub DetailLoad()
        Dim dr As DataRow = ListPosition()
        With js.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spResultDetail_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            DetailData = .ReturnDataTable
        End With
    End Sub

    Public Function DetailSave() As Boolean
        ' iRow is renumbered from the row index, and deleted rows still take an index. With row 0
        ' deleted, row 1 gets iRow 2.
        For i As Integer = 0 To DetailData.Rows.Count - 1
            If DetailData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            ' Unchanged rows are marked Added so they count as pending changes along with new and
            ' edited rows.
            If DetailData.Rows(i).RowState = DataRowState.Unchanged Then DetailData.Rows(i).SetAdded()
            DetailData.Rows(i)("iRow") = i + 1
            DetailData.Rows(i).EndEdit()
        Next
        With js.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spResultDetail_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)

            ' These parameters give a type, size and source column, so each row's values are read
            ' from DetailData's columns.
            .SqlParaAdd("@ServiceID", VarChar, 20, "ServiceID")
            .SqlParaAdd("@StructureID", VarChar, 20, "StructureID")
            .SqlParaAdd("@iStaff", TinyInt, 18, "iStaff")
            .SqlParaAdd("@Duration", [Decimal], 18, "Duration")
            .SqlParaAdd("@Remark1", NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", NVarChar, 250, "Remark2")
            .SqlParaAdd("@iRow", Int, 8, "iRow")

            Return .TableSave(DetailData)
        End With
    End Function
#End Region

#Region "Method ItemData"
    ''' <summary>
    ''' Replaces ItemData with the items of the current header, the same way DetailLoad fills
    ''' DetailData.
    ''' </summary>
    Public Sub ItemLoad()
        Dim dr As DataRow = ListPosition()
        With js.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spResultItem_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            ItemData = .ReturnDataTable
        End With
    End Sub

    Public Function ItemSave() As Boolean
        ' Same renumbering and SetAdded rule as DetailSave, applied to ItemData.
        For i As Integer = 0 To ItemData.Rows.Count - 1
            If ItemData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If ItemData.Rows(i).RowState = DataRowState.Unchanged Then ItemData.Rows(i).SetAdded()
            ItemData.Rows(i)("iRow") = i + 1
            ItemData.Rows(i).EndEdit()
        Next
        With js.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spResultItem_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)

            .SqlParaAdd("@ItemID", VarChar, 25, "ItemID")
            .SqlParaAdd("@ColorID", VarChar, 25, "ColorID")
            .SqlParaAdd("@SizeID", VarChar, 25, "SizeID")
            .SqlParaAdd("@StructureID", VarChar, 20, "StructureID")
            .SqlParaAdd("@QtyUM1", [Decimal], 18, "QtyUM1")
            .SqlParaAdd("@Remark1", NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", NVarChar, 250, "Remark2")
            .SqlParaAdd("@iRow", Int, 8, "iRow")

            Return .TableSave(ItemData)
        End With
    End Function

    Public Function ItemNew() As DataRow
        ' The count includes deleted rows, so with three rows present the new row gets iRow 4.
        Dim dr As DataRow = ItemData.NewRow
        JS_FixNull(dr)
        With dr
            .Item("iRow") = ItemData.Rows.Count + 1
        End With
        ItemData.Rows.Add(dr)
        Return dr
    End Function
#End Region

#Region "Method Add Item From EOM and ServiceOrder"
    Public Sub EOID_Load()
        With js.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spResultItem_GEO"
            .SqlParaClear()
            .SqlParaAdd("@EOMRowID", SessionID)
            ItemData = .ReturnDataTable
            .SqlText = "EM_spResultDetail_GEO"
            .SqlParaClear()
            .SqlParaAdd("@EOMRowID", SessionID)
            DetailData = .ReturnDataTable
        End With
    End Sub


#End Region

End Class
