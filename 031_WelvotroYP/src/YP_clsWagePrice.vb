' Loads, edits, copies, saves and deletes wage price master records through stored procedures on
' the shared JS_SVR command object. It binds the master rows to a BindingSource so form controls
' follow the current record. Every database call repeats one order: set the command type and
' procedure name, clear the parameters, add new ones, then execute. ListPosition supplies the
' current master row to the edit, copy, save, delete and detail-load methods. The item and
' other-role detail tables load either by that row's MRowID or by SessionID, and their saves send
' every non-deleted row together with SessionID.
Imports System.Data.SqlClient
Imports Welvotro.Libs
Public Class YP_clsWagePrice
    '아이디
    Public Property SessionID As String
    Public Property TransID As String
    Public Property MenuID As String
    Public Property iSave As Byte
    '마스터
    Public Property ListData As DataTable = New DataTable
    Public Property ListBind As BindingSource = New BindingSource
    '아이템
    Public Property ItemData As DataTable = New DataTable
    '기타직
    Public Property EmpData As DataTable

    ''' <summary>
    ''' With isTemp True, only the current row is refreshed from the first result row, matched on
    ''' MRowID, so the rest of the list and the position stay. With False, the whole table is
    ''' replaced and rebound.
    ''' </summary>
    Private Sub ListQuery(ByVal where As String, ByVal isTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spWagePrice_Find"
            .SqlParaClear()
            .SqlParaAdd("@TransID", TransID)
            .SqlParaAdd("@Where", where)
            If isTemp Then
                Dim DT As DataTable = .ReturnDataTable
                ' An empty or missing result leaves the current row as it was.
                If DT IsNot Nothing AndAlso DT.Rows.Count > 0 Then JS_UpdateRow(DT.Rows(0), ListPosition, "MRowID")
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub

    '바인드 로드
    Public Sub ListLoad(ByVal where As String)
        ListQuery(where, False)
    End Sub

    '바인드 편집
    Public Sub ListEdit()
        Dim DR As DataRow = ListPosition()
        ' Single quotes are doubled so the key stays inside the literal; for example, a key ab'c
        ' becomes 'ab''c'.
        Dim sWhere As String = " WHERE (MRowID='" & Replace(DR("MRowID").ToString(), "'", "''") & "')"
        ' ListRead afterwards pushes the refreshed values into the bound controls.
        ListQuery(sWhere, True) : ListRead()
    End Sub

    '바인드 추가
    Public Function ListAdd() As DataRow
        Dim DR As DataRow = ListData.NewRow : JS_FixNull(DR)
        DR("ApplyDate") = JS_CurrentDate
        ' MoveLast selects the new row, so the bound controls show it and later ListPosition calls
        ' return it.
        ListData.Rows.Add(DR) : ListBind.MoveLast() : ListRead()
        Return DR
    End Function

    '바인드 복사
    Public Function ListCopy() As DataRow
        Dim iDR As DataRow = ListPosition()
        Dim DR As DataRow = ListData.NewRow : JS_FixNull(DR)
        JS_CopyRow(iDR, DR)
        ' A blank MRowID makes the copy a separate record when saved, instead of a second write to
        ' the source row's key.
        DR("MRowID") = ""
        ListData.Rows.Add(DR) : ListBind.MoveLast() : ListRead()
        Return DR
    End Function

    '바인드 엑셀
    Public Function ListExcel() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spWagePrice_Excel"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            ' Runs the export without reading any rows back and returns the execution result.
            Return .ExecNonTrans()
        End With
    End Function

    '바인드 삭제
    Public Function ListDel() As Boolean
        Dim DR As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spWagePrice_Del"
            .SqlParaClear()
            ' Deletes by the current row's key only; the local row is not removed here.
            .SqlParaAdd("@MRowID", DR("MRowID"))
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans()
        End With
    End Function

    '바인드 저장
    Public Function ListSave() As Boolean
        ' Saves the current row. The procedure is expected to return a row holding MRowID and
        ' IsReturn. The key is written back so a newly added row gets its assigned MRowID.
        Dim DR As DataRow = ListPosition()
        Dim iTable As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spWagePrice_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", DR("MRowID"))
            .SqlParaAdd("@ApplyDate", DR("ApplyDate"))
            .SqlParaAdd("@Memo1", DR("Memo1"))
            .SqlParaAdd("@Memo2", DR("Memo2"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@SessionID", SessionID)
            iTable = .ReturnDataTable
        End With
        '결과값이 있으면 실행
        If iTable IsNot Nothing AndAlso iTable.Rows.Count > 0 Then
            DR("MRowID") = iTable.Rows(0)("MRowID")
            ListRead()
            ' The IsReturn value is implicitly converted to Boolean; with no result row, the
            ' function returns False.
            Return iTable.Rows(0)("IsReturn")
        Else
            Return False
        End If
    End Function

    '바인드 포지션
    Public Function ListPosition() As DataRow
        Dim DR As DataRow
        ' A position of -1 means no current row. A blank row is then built but not added to
        ' ListData, so callers read empty values.
        If ListBind.Position < 0 Then
            DR = ListData.NewRow
            JS_FixNull(DR)
        Else
            DR = CType(ListBind.Current, DataRowView).Row
            If DR.RowState = DataRowState.Deleted OrElse DR.RowState = DataRowState.Detached Then
                ' AcceptChanges removes deleted rows from the table, and the recursive call then
                ' reads whichever row is current afterwards.
                ListData.AcceptChanges()
                DR = ListPosition()
            End If
        End If
        Return DR
    End Function

    '바인드데이터를 UI적용
    Public Sub ListRead()
        ' EndEdit commits any pending edit before ReadValue copies each bound value from the row
        ' into its control.
        ListBind.EndEdit()
        For Each BD As Binding In ListBind.CurrencyManager.Bindings
            BD.ReadValue()
        Next
    End Sub

    'UI데이터를 바인드에 적용
    Public Sub ListWrite()
        ' WriteValue does the reverse of ListRead, copying control values into the current row.
        ListBind.EndEdit()
        For Each BD As Binding In ListBind.CurrencyManager.Bindings
            BD.WriteValue()
        Next
    End Sub

    '레코드카운터
    Public Function ListCount() As Integer
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function

    '출력
    Public Sub ListPrint()
        FR.FR_MenuFR.ReportShow(New JS_ParaFR With {.ReportID = MenuID, .SessionID = SessionID})
    End Sub

    '#######################################################################################

    ' 아이템 로드
    Public Sub ItemLoad(ByVal isTemp As Boolean)
        ' Temporary detail data is keyed by SessionID, and saved detail data by the current master
        ' MRowID.
        Dim KeyID As String = IIf(isTemp, SessionID, ListPosition()("MRowID"))
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spWagePriceItem_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", KeyID)
            .SqlParaAdd("@IsTemp", isTemp)
            ItemData = .ReturnDataTable()
        End With
    End Sub

    ''' <summary>
    ''' Replaces ItemData with the rows returned by the item export procedure.
    ''' </summary>
    Public Sub ItemExcel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spWagePriceItem_Excel"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            ItemData = .ReturnDataTable()
        End With
    End Sub

    ' 아이템 추가
    Public Function ItemNew() As DataRow
        Dim DR As DataRow = ItemData.NewRow : JS_FixNull(DR) : ItemData.Rows.Add(DR) : Return DR
    End Function

    ' 아이템 저장
    Public Function ItemSave() As Boolean
        '행정리
        Dim iCount As Integer = ItemData.Rows.Count - 1
        ' Unchanged rows are marked Added, so TableSave sends every remaining row, not only edited
        ' ones. Deleted rows are skipped and keep their state.
        For Inx As Integer = 0 To iCount
            If ItemData.Rows(Inx).RowState = DataRowState.Deleted Then Continue For
            If ItemData.Rows(Inx).RowState = DataRowState.Unchanged Then ItemData.Rows(Inx).SetAdded()
            ItemData.Rows(Inx).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spWageZP1tmp_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' These parameters take their value from the named column of each row; the number is
            ' the parameter size.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@ModelID", SqlDbType.VarChar, 10, "ModelID")
            .SqlParaAdd("@ProdLineID", SqlDbType.VarChar, 10, "ProdLineID")
            .SqlParaAdd("@MachineID", SqlDbType.VarChar, 20, "MachineID")
            .SqlParaAdd("@MacEmp", SqlDbType.Decimal, 18, "MacEmp")
            .SqlParaAdd("@KindID", SqlDbType.VarChar, 10, "KindID")
            .SqlParaAdd("@SeriesID", SqlDbType.VarChar, 20, "SeriesID")
            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
            .SqlParaAdd("@StepID", SqlDbType.VarChar, 20, "StepID")
            .SqlParaAdd("@UMID", SqlDbType.VarChar, 20, "UMID")
            .SqlParaAdd("@ShiftAvg", SqlDbType.Decimal, 18, "ShiftAvg")
            .SqlParaAdd("@PriceStd", SqlDbType.Decimal, 18, "PriceStd")
            .SqlParaAdd("@PriceRate", SqlDbType.Decimal, 18, "PriceRate")
            .SqlParaAdd("@PriceOver", SqlDbType.Decimal, 18, "PriceOver")
            .SqlParaAdd("@PriceDff", SqlDbType.Decimal, 18, "PriceDff")
            .SqlParaAdd("@Price11", SqlDbType.Decimal, 18, "Price11")
            .SqlParaAdd("@Price12", SqlDbType.Decimal, 18, "Price12")
            .SqlParaAdd("@Price21", SqlDbType.Decimal, 18, "Price21")
            .SqlParaAdd("@Price22", SqlDbType.Decimal, 18, "Price22")
            ' Writes all rows of ItemData through the procedure, with SessionID shared by every
            ' row.
            Return .TableSave(ItemData)
        End With
    End Function

    ' 기타직 로드
    Public Sub EmpLoad(ByVal isTemp As Boolean)
        ' Uses the same keying rule as ItemLoad.
        Dim KeyID As String = IIf(isTemp, SessionID, ListPosition()("MRowID"))
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spWagePriceEmp_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", KeyID)
            .SqlParaAdd("@IsTemp", isTemp)
            EmpData = .ReturnDataTable()
        End With
    End Sub

    ' 기타직 엑셀
    Public Sub EmpExcel()
        ' Replaces EmpData with the rows returned by the other-role export procedure.
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spWagePriceEmp_Excel"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            EmpData = .ReturnDataTable()
        End With
    End Sub

    ' 기타직 저장
    Public Function EmpSave() As Boolean
        '행정리
        Dim iCount As Integer = EmpData.Rows.Count - 1
        ' Works like the ItemSave loop, marking unchanged rows Added so the whole table is sent.
        For Inx As Integer = 0 To iCount
            If EmpData.Rows(Inx).RowState = DataRowState.Deleted Then Continue For
            If EmpData.Rows(Inx).RowState = DataRowState.Unchanged Then EmpData.Rows(Inx).SetAdded()
            EmpData.Rows(Inx).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spWageZP2tmp_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@DepartID", SqlDbType.VarChar, 20, "DepartID")
            .SqlParaAdd("@EmpRowID", SqlDbType.VarChar, 20, "EmpRowID")
            ' Sends RowID, DepartID and EmpRowID for each row, together with SessionID.
            Return .TableSave(EmpData)
        End With
    End Function

End Class
