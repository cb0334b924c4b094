' Keeps an item list in ListData, shown through ListBind, and property rows for one item in
' PropData, shown through DetailBind. Nearly every operation acts on the row ListPosition returns,
' which is the row under the binding cursor. Each server call goes through the shared JS_SVR
' object in the same order: set the command type and text, clear the parameters, add new ones,
' then call ReturnDataTable or ExecNonQuery. Because that object is shared, a call that is cut
' short between these steps leaves its settings for the next caller. ListRead and ListWrite move
' values between the bound controls and the current row around these calls.
Option Compare Text

Imports Welvotro.SVR
Imports Welvotro.Libs
Imports Welvotro.AP

Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports System.Windows.Forms

Public Class CL_clsItemList
#Const Debug = 0

    ''' <summary>
    ''' Passed to ListSave, PropSave, PropCheck and PropNext, so all four send the same value to
    ''' their procedures.
    ''' </summary>
    Public Property SessionID As String

    Public Property iSave As Byte

    ''' <summary>
    ''' ListLoad replaces this table with a new instance and points ListBind at it. Code holding the
    ''' old instance then stops seeing list changes.
    ''' </summary>
    Public Property ListData As New DataTable

    ''' <summary>
    ''' PropLoad replaces this table and rebinds DetailBind to the new instance.
    ''' </summary>
    Public Property PropData As New DataTable
    Public Property ListBind As New BindingSource
    Public Property DetailBind As New BindingSource

#Region "Danh sách"
    ''' <summary>
    ''' When IsTemp is set, the first returned row is written into the current list row by
    ''' JS_UpdateRow, using "ItemID" as the key column, and the rest of the list stays as it is. An
    ''' empty or Nothing result leaves the row unchanged. Otherwise the whole table is replaced and
    ''' rebound.
    ''' </summary>
    Private Sub ListQuery(_Where As String, IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemList_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)
            If IsTemp Then
                Dim Temp As New DataTable
                Temp = .ReturnDataTable()
                If Not Temp Is Nothing AndAlso Temp.Rows.Count > 0 Then
                    JS_UpdateRow(Temp.Rows(0), ListPosition, "ItemID")
                End If
            Else
                ' Assigning a new DataSource resets the binding, so the cursor returns to the
                ' start of the new rows.
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub


    Public Sub ListLoad(_Where As String)
        ListQuery(_Where, False)
    End Sub

    Public Sub ListEdit()
        Dim Row As DataRow = ListPosition()
        ' Doubling each apostrophe keeps the literal closed, so an ItemID of O'B is sent as
        ' 'O''B'.
        Dim sWhere As String = " WHERE (I.ItemID='" & Replace(Row("ItemID").ToString(), "'", "''") & "')"
        ListQuery(sWhere, True)
    End Sub

    ''' <summary>
    ''' Returns True when the lock procedure returns any row, and False when it returns none.
    ''' </summary>
    Public Function ListLocked() As Boolean
        Dim Row As DataRow = ListPosition()

        Dim Temp As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemList_Lock"
            .SqlParaClear()
            .SqlParaAdd("@ItemID", Row("ItemID"))
            Temp = .ReturnDataTable()
        End With
        If Temp.Rows.Count > 0 Then Return True
        Return False
    End Function

    ''' <summary>
    ''' JS_FixNull runs before the defaults are set. The four decimal-place columns then start at 2
    ''' and Factor, Factor1 and Factor3 start at 1.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim RowBase As DataRow = ListData.NewRow
        JS_FixNull(RowBase)
        With RowBase
            .Item("iDecUM") = 2
            .Item("iDecUM1") = 2
            .Item("iDecUM2") = 2
            .Item("iDecUM3") = 2
            .Item("Factor") = 1
            .Item("Factor1") = 1
            .Item("Factor3") = 1
        End With
        ListData.Rows.Add(RowBase)
        ' The cursor moves to the last list row, and ListRead then loads that row's values into
        ' the bound controls.
        ListBind.MoveLast()
        ListRead()
        Return RowBase
    End Function

    ''' <summary>
    ''' Barcode, Oldcode and IsLocked are cleared in the copy and CreatorID is set to the login. The
    ''' copy keeps the source ItemID, so the caller has to set a new key before saving.
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim RowBase As DataRow = JS_CopyRow(ListData, ListBind.Position)
        With RowBase
            .Item("Barcode") = ""
            .Item("Oldcode") = ""
            .Item("IsLocked") = 0
            .Item("CreatorID") = JS_LoginID
        End With

        ListBind.MoveLast()
        ListRead()
        Return RowBase
    End Function

    ''' <summary>
    ''' Deletes the item on the server only. The local row stays in ListData until the list is
    ''' reloaded or removed by the caller.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim Row As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemList_Del"
            .SqlParaClear()
            .SqlParaAdd("@ItemID", Row("ItemID"))
            Return .ExecNonQuery()
        End With
    End Function

    ''' <summary>
    ''' Every value comes from the DataRow, so edits still held in bound controls have to be pushed
    ''' in first, for example by ListWrite. CreatorID is taken from the login rather than the row.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim Row As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemList_Save"
            .SqlParaClear()
            .SqlParaAdd("@ItemID", Row("ItemID"))
            .SqlParaAdd("@ItemName1", Row("ItemName1"))
            .SqlParaAdd("@ItemName2", Row("ItemName2"))
            .SqlParaAdd("@ItemGrpID", Row("ItemGrpID"))
            .SqlParaAdd("@UMID", Row("UMID"))
            .SqlParaAdd("@UMID1", Row("UMID1"))
            .SqlParaAdd("@UMID2", Row("UMID2"))
            .SqlParaAdd("@UMID3", Row("UMID3"))
            .SqlParaAdd("@iDecUM", Row("iDecUM"))
            .SqlParaAdd("@iDecUM1", Row("iDecUM1"))
            .SqlParaAdd("@iDecUM2", Row("iDecUM2"))
            .SqlParaAdd("@iDecUM3", Row("iDecUM3"))
            .SqlParaAdd("@Factor", Row("Factor"))
            .SqlParaAdd("@Factor1", Row("Factor1"))
            .SqlParaAdd("@Factor3", Row("Factor3"))
            .SqlParaAdd("@iItem", Row("iItem"))
            .SqlParaAdd("@StoreID", Row("StoreID"))
            .SqlParaAdd("@IvmAcctID", Row("IvmAcctID"))
            .SqlParaAdd("@OffAcctID", Row("OffAcctID"))
            .SqlParaAdd("@CostAcctID", Row("CostAcctID"))
            .SqlParaAdd("@SaleAcctID", Row("SaleAcctID"))
            .SqlParaAdd("@VatID1", Row("VatID1"))
            .SqlParaAdd("@VatID2", Row("VatID2"))
            .SqlParaAdd("@StageID", Row("StageID"))
            .SqlParaAdd("@JobID", Row("JobID"))

            .SqlParaAdd("@IsColor", Row("IsColor"))
            .SqlParaAdd("@IsSize", Row("IsSize"))
            .SqlParaAdd("@IsAbc", Row("IsAbc"))
            .SqlParaAdd("@IsLotSeri", Row("IsLotSeri"))
            .SqlParaAdd("@Barcode", Row("Barcode"))
            .SqlParaAdd("@ItemPlanID", Row("ItemPlanID"))
            .SqlParaAdd("@SeriesID", Row("SeriesID"))
            .SqlParaAdd("@Origin", Row("Origin"))
            .SqlParaAdd("@Remark", Row("Remark"))
            .SqlParaAdd("@Oldcode", Row("Oldcode"))
            .SqlParaAdd("@IsLocked", Row("IsLocked"))
            .SqlParaAdd("@CreatorID", JS_LoginID)

            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@SessionID", SessionID)

            Return .ExecNonQuery()
        End With
    End Function

    ''' <summary>
    ''' Suggests a base for a new item code. With no ItemID, it takes the highest ItemID whose group
    ''' matches ItemGrpID through LIKE. With an ItemID, it returns the most recently created
    ''' matching code. When nothing matches, it returns the group plus a dash, so group G01 gives
    ''' "G01-".
    ''' </summary>
    Public Function ListLast() As String
        Dim Temp As New DataTable
        Dim Row As DataRow = ListPosition()

        Dim Key As String = JS_IsNull(Row("ItemID"), "")
        Key = JS_IsNull(Replace(Key, "*", "%"), "")

        If Key.Equals("") Then
            With JS_SVR
                .SqlCmdType = CommandType.Text
                ' ItemGrpID is passed to LIKE unchanged, so this acts as an exact match unless the
                ' group value holds its own wildcards.
                .SqlText = "SELECT TOP(1) ItemID FROM CL_tblItemList WHERE (ItemGrpID LIKE @ItemGrpID) ORDER BY ItemID DESC"
                .SqlParaClear()
                .SqlParaAdd("@ItemGrpID", Row("ItemGrpID"))
                Temp = .ReturnDataTable()
            End With
        Else
            If Not Key.EndsWith("%") Then Key = Key & "%"
            With JS_SVR
                .SqlCmdType = CommandType.Text
                .SqlText = "SELECT TOP(1) ItemID FROM CL_tblItemList WHERE (ItemID LIKE @ItemID) ORDER BY CreatedDate DESC"
                .SqlParaClear()
                .SqlParaAdd("@ItemID", Key)
                Temp = .ReturnDataTable()
            End With
        End If

        If Temp.Rows.Count > 0 Then
            Return Temp.Rows(0).Item("ItemID")
        End If
        Return Row("ItemGrpID") & "-"
    End Function

    ''' <summary>
    ''' Returns the first Barcode the procedure gives for the current item, or an empty string when
    ''' it returns no rows.
    ''' </summary>
    Public Function BarGet() As String
        Dim Row As DataRow = ListPosition()
        Dim Temp As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemBar_Get"
            .SqlParaClear()
            .SqlParaAdd("@ItemID", Row("ItemID"))
            Temp = .ReturnDataTable()
        End With
        If Temp.Rows.Count > 0 Then Return Temp.Rows(0).Item("Barcode")
        Return ""
    End Function

    ''' <summary>
    ''' Returns True and lists the clashing rows in a dialog when the check procedure returns any
    ''' row for this barcode. With no rows it returns False and shows nothing.
    ''' </summary>
    Public Function BarChk(_Barcode As String) As Boolean
        Dim Row As DataRow = ListPosition()
        BarChk = False
        Dim Temp As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemBar_Chk"
            .SqlParaClear()
            .SqlParaAdd("@ItemID", Row("ItemID"))
            .SqlParaAdd("@Barcode", _Barcode)
            Temp = .ReturnDataTable
        End With
        If Temp.Rows.Count > 0 Then
            BarChk = True
            With New AP_frmShowData
                .GridID = "CLI"
                .Msg = "Mã vạch này đã có mã hàng sử dụng. Vui lòng kiểm tra lại."
                .Data = Temp
                .ShowDialog()
            End With
        End If
    End Function

    Public Function BarSave(_Barcode As String) As Boolean
        Dim Row As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemBar_Save"
            .SqlParaClear()
            .SqlParaAdd("@ItemID", Row("ItemID"))
            .SqlParaAdd("@Barcode", _Barcode)
            Return .ExecNonQuery()
        End With
    End Function

    Public Function ListExists() As Boolean
        ' In every other save mode the item is treated as not existing, without asking the server.
        If iSave <> 2 Then Return False
        Dim Row As DataRow = ListPosition()
        Dim Temp As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT ItemID FROM CL_tblItemList WHERE (ItemID=@ItemID)"
            .SqlParaClear()
            .SqlParaAdd("@ItemID", Row("ItemID"))
            Temp = .ReturnDataTable()
        End With
        If Temp.Rows.Count > 0 Then Return True
        Return False

    End Function


    ''' <summary>
    ''' The import procedure's result replaces the list rows. A Nothing result leaves ListData as it
    ''' was. Because Rows.Clear removes the rows outright instead of marking them deleted, the
    ''' earlier rows leave no deleted-state record in ListData.
    ''' </summary>
    Public Sub ListImp()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemList_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Dim Temp As DataTable = .ReturnDataTable()
            If Not Temp Is Nothing Then
                ListData.Rows.Clear()
                ListData.Merge(Temp, True)
            End If
        End With
    End Sub

    ''' <summary>
    ''' SetIvmAcct, SetColor, SetSize and SetAbc each send only the current ItemID to their
    ''' procedure and return what ExecNonQuery reports. None of them changes the local row.
    ''' </summary>
    Public Function SetIvmAcct() As Boolean
        Dim Row As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemList_Acct"
            .SqlParaClear()
            .SqlParaAdd("@ItemID", Row("ItemID"))
            Return .ExecNonQuery()
        End With
    End Function

    Public Function SetColor() As Boolean
        Dim Row As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemColor_Set"
            .SqlParaClear()
            .SqlParaAdd("@ItemID", Row("ItemID"))
            Return .ExecNonQuery()
        End With
    End Function

    Public Function SetSize() As Boolean
        Dim Row As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemSize_Set"
            .SqlParaClear()
            .SqlParaAdd("@ItemID", Row("ItemID"))
            Return .ExecNonQuery()
        End With
    End Function
    Public Function SetAbc() As Boolean
        Dim Row As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemAbc_Set"
            .SqlParaClear()
            .SqlParaAdd("@ItemID", Row("ItemID"))
            Return .ExecNonQuery()
        End With
    End Function

    ''' <summary>
    ''' Copies UMID1, UMID2, Factor1 and Factor2 from the first returned row into the current row
    ''' and refreshes the controls. It returns False, with the row untouched, when nothing comes
    ''' back.
    ''' </summary>
    Public Function ListUZ() As Boolean
        Dim Row As DataRow = ListPosition()

        Dim Temp As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemList_UMR"
            .SqlParaClear()
            .SqlParaAdd("@ItemID", Row("ItemID"))
            Temp = .ReturnDataTable()
        End With
        If Not Temp Is Nothing AndAlso Temp.Rows.Count > 0 Then
            With Row
                .Item("UMID1") = Temp.Rows(0).Item("UMID1")
                .Item("UMID2") = Temp.Rows(0).Item("UMID2")
                .Item("Factor1") = Temp.Rows(0).Item("Factor1")
                .Item("Factor2") = Temp.Rows(0).Item("Factor2")
            End With
            ListRead()
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' ListQty2 and ListQty3 work the same way, each sending only the ItemID to its own procedure.
    ''' </summary>
    Public Function ListQty2() As Boolean
        Dim Row As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemList_Qty2"
            .SqlParaClear()
            .SqlParaAdd("@ItemID", Row("ItemID"))
            Return .ExecNonQuery
        End With
    End Function

    Public Function ListQty3() As Boolean
        Dim Row As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemList_Qty3"
            .SqlParaClear()
            .SqlParaAdd("@ItemID", Row("ItemID"))
            Return .ExecNonQuery
        End With
    End Function


    ''' <summary>
    ''' EndEdit commits any pending row edit first, so ReadValue then loads the committed values
    ''' into each bound control.
    ''' </summary>
    Public Sub ListRead()
        ListBind.EndEdit()
        For Each Item As Binding In ListBind.CurrencyManager.Bindings
            Item.ReadValue()
        Next
    End Sub

    ''' <summary>
    ''' Works the other way from ListRead: WriteValue pushes each control's value into the current
    ''' row.
    ''' </summary>
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each Item As Binding In ListBind.CurrencyManager.Bindings
            Item.WriteValue()
        Next
    End Sub

    ''' <summary>
    ''' With no current position, for example on an empty list, it returns a new row that is not in
    ''' the table and is filled by JS_FixNull. Callers therefore get blank values rather than
    ''' Nothing, but changes to that row are not kept in ListData.
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim Row As DataRow
        If ListBind.Position < 0 Then
            Row = ListData.NewRow
            JS_FixNull(Row)
        Else
            Row = CType(ListBind.Current, DataRowView).Row
            ' A deleted or detached current row cannot be read safely. AcceptChanges commits the
            ' whole table, which drops deleted rows and clears every row's change state, and the
            ' method then asks again for the row now under the cursor.
            If Row.RowState = DataRowState.Deleted OrElse Row.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                Row = ListPosition()
            End If
        End If
        Return Row
    End Function

    Public Function ListCount() As Integer
        If ListData Is Nothing Then
            Return 0
        Else
            Return ListData.Rows.Count
        End If
    End Function
#End Region

#Region "In chi tiết danh sách"
    ''' <summary>
    ''' RunPrint prepares the report data on the server under JS_OutputName. Report "CLI" is shown
    ''' only when that call succeeds.
    ''' </summary>
    Public Sub ListPrint(_Where As String)
        If Not RunPrint(_Where) Then Return
        Dim Para As New JS_ParaFR
        With Para
            .ReportID = "CLI"
        End With
        FR.MenuFR.ReportShow(Para)
    End Sub

    Private Function RunPrint(_Where As String) As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_prtItemList"
            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)
            .SqlParaAdd("@OutputName", JS_OutputName)
            RunPrint = .ExecNonQuery()
        End With
    End Function

#End Region


    Public Sub BarPrint(iPrint As Integer)
        Dim Row As DataRow = ListPosition()
        Dim Para As New JS_ParaFR
        With Para
            .ReportID = "CLIBAR"
            .ItemID = Row("ItemID")
            .iReport = iPrint
        End With
        If Not RunSP(Para) Then Return
        FR.MenuFR.ReportShow(Para)
    End Sub

    Private Function RunSP(_FR As JS_ParaFR) As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()
            .SqlText = "CL_prtItemBar_Prt"
            .SqlParaAdd("@ItemID", _FR.ItemID)
            .SqlParaAdd("@iPrint", _FR.iReport)
            .SqlParaAdd("@OutputName", JS_OutputName)
            RunSP = .ExecNonQuery
        End With
    End Function

#Region "Thuộc tính"
    ''' <summary>
    ''' A null ItemID is sent as an empty string, so an item that has no code yet still gets the
    ''' property rows for its group.
    ''' </summary>
    Public Sub PropLoad()
        Dim Row As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemListV_Get"
            .SqlParaClear()
            .SqlParaAdd("@ItemGrpID", Row("ItemGrpID"))
            .SqlParaAdd("@ItemID", JS_IsNull(Row("ItemID"), ""))
            PropData = .ReturnDataTable()
            DetailBind.DataSource = PropData
        End With
    End Sub

    Public Function PropSave() As Boolean
        ' SetAdded is allowed only on Unchanged rows, hence the check. Afterwards every row that
        ' is not deleted carries a changed state, either Added or Modified, so TableSave receives
        ' the full property set and not just the edited rows.
        For Lp = 0 To PropData.Rows.Count - 1
            If PropData.Rows(Lp).RowState = DataRowState.Deleted Then Continue For
            If PropData.Rows(Lp).RowState = DataRowState.Unchanged Then
                PropData.Rows(Lp).SetAdded()
            End If
            PropData.Rows(Lp).EndEdit()
        Next

        Dim Row As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemListV_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@ItemGrpID", Row("ItemGrpID"))
            .SqlParaAdd("@ItemID", Row("ItemID"))
            ' These two parameters take their values from the ProperID and ValueID columns of each
            ' row. SessionID, ItemGrpID and ItemID stay the same for every row.
            .SqlParaAdd("@ProperID", SqlDbType.VarChar, 10, "ProperID")
            .SqlParaAdd("@ValueID", SqlDbType.NVarChar, 200, "ValueID")
            Return .TableSave(PropData)
        End With
    End Function

    ''' <summary>
    ''' Returns True when the check finds items with the same properties and shows them in a dialog
    ''' that can be cancelled. A dialog Result of 2 turns the answer back to False, which lets the
    ''' caller go on.
    ''' </summary>
    Public Function PropCheck() As Boolean
        PropCheck = False
        Dim Temp As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemListV_Chk"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            Temp = .ReturnDataTable()
        End With
        If Temp.Rows.Count > 0 Then
            PropCheck = True
            With New AP_frmShowData
                .GridID = "CLIER"
                .Msg = "Đã có mã hàng trùng thuộc tính với mặt hàng đang tạo." & vbCrLf & "Anh/Chị vui lòng kiểm tra lại."
                .Data = Temp
                .CanCancel = True
                .ShowDialog()
                If .Result = 2 Then PropCheck = False
            End With
        End If
    End Function

    Public Function PropNext() As DataRow
        ' ListWrite runs first so that the ItemGrpID typed into the controls is in the row before
        ' it is sent. The first returned row is handed back, or Nothing when there is none.
        ListWrite()
        Dim Row As DataRow = ListPosition()
        Dim Temp As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemListV_Set"
            .SqlParaClear()
            .SqlParaAdd("@ItemGrpID", Row("ItemGrpID"))
            .SqlParaAdd("@SessionID", SessionID)
            Temp = .ReturnDataTable()
        End With
        If Temp.Rows.Count > 0 Then
            Return Temp.Rows(0)
        End If
        Return Nothing
    End Function


    ''' <summary>
    ''' Report "CLIPR" opens only when the procedure reports success for the given item.
    ''' </summary>
    Public Sub PropPrint(_ItemID As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_prtItemProp"
            .SqlParaClear()
            .SqlParaAdd("@ItemID", _ItemID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            If .ExecNonQuery() Then
                Dim Para As New JS_ParaFR
                Para.ReportID = "CLIPR"
                FR.MenuFR.ReportShow(Para)
            End If
        End With
    End Sub
#End Region


End Class
