' Keeps an in-memory table of object records bound to forms through a BindingSource, and moves
' records between that table and the database through JS_SVR stored procedures and parameterized
' queries. ListLoad fills the table, ListAdd and ListCopy select a new last row and push it into
' the bound controls, and ListWrite pulls control edits back into the row before ListSave sends
' it. Save, delete, refresh and the existence checks all act on the row returned by ListPosition.
' The duplicate checks run only when iSave is 2, and iSPC is passed to both the find and the print
' procedures.
Option Compare Text

Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.AP
Imports Welvotro.FR

Public Class CL_clsObjectList
    Public Property iSave As Byte
    Public Property iSPC As Byte

    ''' <summary>
    ''' ListLoad replaces this with a new table object, so ListBind has to be pointed at it again
    ''' each time.
    ''' </summary>
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource

    ''' <summary>
    ''' With _IsTemp False the whole list is reloaded and rebound. With True only the first returned
    ''' row is merged into the current row, matched on ObjectID. A Nothing or empty result leaves
    ''' the current row unchanged.
    ''' </summary>
    Private Sub ListQuery(ByVal _Where As String, ByVal _IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spObjectList_Find"
            .SqlParaClear()
            .SqlParaAdd("@iSPC", iSPC)
            .SqlParaAdd("@Where", _Where)

            If _IsTemp Then
                Dim tb As DataTable = .ReturnDataTable()
                If Not tb Is Nothing Then
                    If tb.Rows.Count > 0 Then
                        JS_UpdateRow(tb.Rows(0), ListPosition, "ObjectID")
                    End If
                End If
            Else
                ListData = .ReturnDataTable()
                ' Without rebinding, bound grids would keep showing the previous table object.
                ListBind.DataSource = ListData
            End If

        End With
    End Sub

    Public Sub ListLoad(ByVal _Where As String)

        ListQuery(_Where, False)

    End Sub

    ''' <summary>
    ''' Reloads only the current record from the server. Each single quote in the ID is doubled
    ''' before it goes into the literal WHERE clause, so AB'C becomes 'AB''C'.
    ''' </summary>
    Public Sub ListEdit()
        Dim _row As DataRow = ListPosition()
        Dim _Where As String

        _Where = " WHERE (ObjectID='" & Replace(JS_IsNull(_row("ObjectID"), ""), "'", "''") & "')"
        ListQuery(_Where, True)
    End Sub

    ''' <summary>
    ''' JS_FixNull runs before the defaults are set, so these assignments override whatever it
    ''' filled in. Because the row is appended, MoveLast selects it, and ListRead then shows it in
    ''' the controls.
    ''' </summary>
    Public Function ListAdd() As DataRow

        Dim _new As DataRow = ListData.NewRow
        JS_FixNull(_new)

        With _new
            .Item("DebtRecAcctID") = "131"
            .Item("DebtPayAcctID") = "331"
            .Item("DistrictID") = "ZZZ"
            .Item("ProvinceID") = "ZZZ"
            .Item("ZoneID") = "ZZZ"
            .Item("NationID") = "VN"
        End With
        ListData.Rows.Add(_new)
        ListBind.MoveLast()
        ListRead()

        Return _new
    End Function

    ''' <summary>
    ''' IsLocked is reset to 0 on the copy. Selection then moves to the last bound row, and the
    ''' controls are reloaded from it.
    ''' </summary>
    Public Function ListCopy() As DataRow

        Dim _new As DataRow = JS_CopyRow(ListData, ListBind.Position)
        JS_FixNull(_new)

        _new("IsLocked") = 0

        ListBind.MoveLast()
        ListRead()

        Return _new
    End Function

    ''' <summary>
    ''' EndEdit commits any pending edit first. Each binding then reloads its control from the data
    ''' source, which is the opposite direction to ListWrite.
    ''' </summary>
    Public Sub ListRead()
        ListBind.EndEdit()

        Dim _bind As Binding
        For Each _bind In ListBind.CurrencyManager.Bindings
            _bind.ReadValue()
        Next
    End Sub

    ''' <summary>
    ''' Writes each bound control's value into the current row. Call this before ListSave so the row
    ''' holds what the user typed.
    ''' </summary>
    Public Sub ListWrite()
        ListBind.EndEdit()

        Dim _bind As Binding
        For Each _bind In ListBind.CurrencyManager.Bindings
            _bind.WriteValue()
        Next
    End Sub

    ''' <summary>
    ''' With no current position (an empty list or no selection), this returns a fresh row that is
    ''' never added to ListData. JS_FixNull fills it so callers can read columns such as ObjectID.
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim _row As DataRow

        If ListBind.Position < 0 Then
            _row = ListData.NewRow
            JS_FixNull(_row)
        Else
            _row = CType(ListBind.Current, DataRowView).Row
            ' A current row that is deleted or detached cannot be read. AcceptChanges drops
            ' deleted rows from the table, and the recursive call resolves the position again.
            If (_row.RowState = DataRowState.Deleted) OrElse (_row.RowState = DataRowState.Detached) Then
                ListData.AcceptChanges()
                _row = ListPosition()
            End If
        End If
        Return _row
    End Function

    ''' <summary>
    ''' Deletes only on the server. The local row stays in ListData until the list is reloaded.
    ''' </summary>
    Public Function ListDel() As Boolean

        Dim _row As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spObjectList_Del"
            .SqlParaClear()
            .SqlParaAdd("@ObjectID", _row("ObjectID"))
            Return .ExecNonQuery()
        End With

    End Function

    ''' <summary>
    ''' Sends every column of the current row, plus the login ID and iSave. Parameter names must
    ''' match the procedure's, and columns missing from ListData would fail on _row(...).
    ''' </summary>
    Public Function ListSave() As Boolean

        Dim _row As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spObjectList_Save"
            .SqlParaClear()

            .SqlParaAdd("@ObjGrpID", _row("ObjGrpID"))
            .SqlParaAdd("@ObjectID", _row("ObjectID"))
            .SqlParaAdd("@ObjectName1", _row("ObjectName1"))
            .SqlParaAdd("@ObjectName2", _row("ObjectName2"))
            .SqlParaAdd("@Address1", _row("Address1"))
            .SqlParaAdd("@Address2", _row("Address2"))
            .SqlParaAdd("@TaxCode", _row("TaxCode"))
            .SqlParaAdd("@Tel", _row("Tel"))
            .SqlParaAdd("@Fax", _row("Fax"))
            .SqlParaAdd("@Email", _row("Email"))
            .SqlParaAdd("@Contact", _row("Contact"))
            .SqlParaAdd("@Title", _row("Title"))
            .SqlParaAdd("@Mobile", _row("Mobile"))
            .SqlParaAdd("@OrglID", _row("OrglID"))
            .SqlParaAdd("@DebtRecAcctID", _row("DebtRecAcctID"))
            .SqlParaAdd("@DebtPayAcctID", _row("DebtPayAcctID"))
            .SqlParaAdd("@StaffID", _row("StaffID"))
            .SqlParaAdd("@PaymentID", _row("PaymentID"))
            .SqlParaAdd("@DistrictID", _row("DistrictID"))
            .SqlParaAdd("@ProvinceID", _row("ProvinceID"))
            .SqlParaAdd("@ZoneID", _row("ZoneID"))
            .SqlParaAdd("@NationID", _row("NationID"))
            .SqlParaAdd("@InvForm", _row("InvForm"))
            .SqlParaAdd("@InvSeri", _row("InvSeri"))
            .SqlParaAdd("@Buyer", _row("Buyer"))
            .SqlParaAdd("@BuyMobile", _row("BuyMobile"))
            .SqlParaAdd("@BuyEmail", _row("BuyEmail"))
            .SqlParaAdd("@Remark", _row("Remark"))
            .SqlParaAdd("@IsCustomer", _row("IsCustomer"))
            .SqlParaAdd("@IsVendor", _row("IsVendor"))
            .SqlParaAdd("@IsBank", _row("IsBank"))
            .SqlParaAdd("@IsEmployee", _row("IsEmployee"))
            .SqlParaAdd("@IsDepartment", _row("IsDepartment"))
            .SqlParaAdd("@IsDenyPayment", _row("IsDenyPayment"))
            .SqlParaAdd("@IsDenySelling", _row("IsDenySelling"))
            .SqlParaAdd("@IsOversea", _row("IsOversea"))
            .SqlParaAdd("@IsNoneVat", _row("IsNoneVat"))
            .SqlParaAdd("@IsBorrow", _row("IsBorrow"))
            .SqlParaAdd("@CodeID", _row("CodeID"))
            .SqlParaAdd("@IsLocked", _row("IsLocked"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)

            Return .ExecNonQuery()
        End With
    End Function

    ''' <summary>
    ''' Returns an existing ObjectID that can guide the next code, or "" when nothing matches. An ID
    ''' of KH* becomes KH%, and a plain KH also becomes KH%. Either one returns the most recently
    ''' created matching ID.
    ''' </summary>
    Public Function ListLast() As String
        Dim tb As New DataTable
        Dim _row As DataRow = ListPosition()
        Dim _Last As String = JS_IsNull(_row("ObjectID"), "")
        _Last = JS_IsNull(Replace(_Last, "*", "%"), "")

        ' With no ID typed, the newest ID in the row's group is taken by descending ID order
        ' instead of by creation date.
        If _Last.Equals("") Then
            With JS_SVR
                .SqlCmdType = CommandType.Text
                .SqlText = "SELECT TOP(1) ObjectID FROM CL_tblObjectList " & _
                           "WHERE (ObjGrpID LIKE @ObjGrpID) " & _
                           "ORDER BY ObjectID DESC"
                .SqlParaClear()
                .SqlParaAdd("@ObjGrpID", _row("ObjGrpID"))
                tb = .ReturnDataTable()
            End With

        Else
            ' Appending % turns an exact ID into a prefix match.
            If Not _Last.EndsWith("%") Then _Last = _Last & "%"

            With JS_SVR
                .SqlCmdType = CommandType.Text
                .SqlText = "SELECT TOP(1) ObjectID FROM CL_tblObjectList " & _
                           "WHERE (ObjectID LIKE @ObjectID) " & _
                           "ORDER BY CreatedDate DESC"
                .SqlParaClear()
                .SqlParaAdd("@ObjectID", _Last)
                tb = .ReturnDataTable()
            End With
        End If

        If tb.Rows.Count > 0 Then
            Return CStr(tb.Rows(0).Item("ObjectID"))
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' The server builds the import from JS_OutputName. The rows are cleared and merged into the
    ''' same table object rather than replacing it, so ListBind stays attached without rebinding.
    ''' </summary>
    Public Sub ListImp()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spObjectList_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Dim _tb As DataTable = .ReturnDataTable()

            If Not _tb Is Nothing Then
                ListData.Rows.Clear()
                ListData.Merge(_tb, True)
            End If

        End With
    End Sub

    ''' <summary>
    ''' Only runs when iSave is 2; otherwise it returns False without querying. Returns True when
    ''' the current ObjectID is already stored.
    ''' </summary>
    Public Function ListExists() As Boolean

        If iSave <> 2 Then
            Return False
        End If

        Dim _row As DataRow = ListPosition()
        Dim _tb As New DataTable

        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT ObjectID " & _
                       "FROM CL_tblObjectList " & _
                       "WHERE (ObjectID=@ObjectID)"
            .SqlParaClear()
            .SqlParaAdd("@ObjectID", _row("ObjectID"))
            _tb = .ReturnDataTable()
        End With

        If _tb.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' The row's own ObjectID is excluded, so a record never clashes with itself. An empty CodeID
    ''' is not checked.
    ''' </summary>
    Public Function CodeExists() As Boolean

        If iSave <> 2 Then
            Return False
        End If

        Dim _row As DataRow = ListPosition()
        If _row("CodeID").Equals("") Then
            Return False
        End If

        Dim _tb As New DataTable

        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT CodeID " & _
                       "FROM CL_tblObjectList " & _
                       "WHERE ((CodeID=@CodeID) AND (ObjectID<>@ObjectID))"
            .SqlParaClear()
            .SqlParaAdd("@ObjectID", _row("ObjectID"))
            .SqlParaAdd("@CodeID", _row("CodeID"))
            _tb = .ReturnDataTable()
        End With

        If _tb.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Duplicates are found by CL_spObjectList_Dup. When any come back, they are shown in a modal
    ''' grid with a message saying the tax code already exists. True is returned after the dialog
    ''' closes.
    ''' </summary>
    Public Function TaxCodeExists() As Boolean
        If iSave <> 2 Then
            Return False
        End If

        Dim _row As DataRow = ListPosition()
        If _row("TaxCode").Equals("") Then
            Return False
        End If

        Dim _tb As New DataTable

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spObjectList_Dup"
            .SqlParaClear()
            .SqlParaAdd("@ObjectID", _row("ObjectID"))
            .SqlParaAdd("@TaxCode", _row("TaxCode"))
            _tb = .ReturnDataTable()
        End With

        If _tb.Rows.Count > 0 Then
            With New AP_frmShowData
                .GridID = "CLO"
                .Msg = "Đối tượng có MST này đã tồn tại. Vui lòng kiểm tra lại."
                .Data = _tb
                .ShowDialog()
            End With
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns 0 when ListData is Nothing instead of throwing.
    ''' </summary>
    Public Function ListCount() As Integer
        If ListData Is Nothing Then
            Return 0
        Else
            Return ListData.Rows.Count
        End If
    End Function

    ''' <summary>
    ''' The report is shown only if RunPrint succeeded.
    ''' </summary>
    Public Sub ListPrint(ByVal _Where As String)
        If Not RunPrint(_Where) Then Return

        Dim _Para As New JS_ParaFR
        With _Para
            .ReportID = "CLO"
        End With
        MenuFR.ReportShow(_Para)
    End Sub

    ''' <summary>
    ''' Prepares the print data on the server under JS_OutputName, using the same iSPC and filter as
    ''' the list query.
    ''' </summary>
    Private Function RunPrint(ByVal _Where As String) As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_prtObjectList"
            .SqlParaClear()
            .SqlParaAdd("@iSPC", iSPC)
            .SqlParaAdd("@Where", _Where)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonQuery()
        End With
    End Function

End Class
