' Keeps a list of package headers and a grid of package item rows, each held in a DataTable shown
' through its own BindingSource, and moves both to and from the database through stored procedures
' on JS_SVR. Every list action works on the row that ListPosition resolves from ListBind, and
' ListRead and ListWrite keep the bound controls in step with that row. Items are loaded either by
' the current PackID or, in temp mode, by SessionID, and ItemSave sends them keyed by SessionID.
' ListSave sends that same SessionID and iSave with the header. HasErrors maps errors reported by
' the server back onto item cells by RowID.
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports System.Windows.Forms

Public Class YS_clsPackage
    Public Property SessionID As String
    Public Property MenuID As String
    ''' <summary>
    ''' iSave is passed to the save procedure and to the error lookup, and ListExists only checks
    ''' the database when it equals 2.
    ''' </summary>
    Public Property iSave As Byte
    Public Property ListData As DataTable
    Public Property ListBind As BindingSource
    Public Property ItemData As DataTable
    Public Property ItemBind As BindingSource

    ''' <summary>
    ''' Tables and binding sources start out empty, so ListCount, ListPosition and ListRead work
    ''' before any load.
    ''' </summary>
    Public Sub New()
        ListBind = New BindingSource
        ListData = New DataTable
        ItemBind = New BindingSource
        ItemData = New DataTable
    End Sub

    '--------------------------------------------------------------
    '--- Process Data Row
    '--------------------------------------------------------------
    Private Sub ListQuery(where As String, isTemp As Boolean)
        ' With isTemp False the result replaces ListData and rebinds ListBind, which resets the
        ' position. With isTemp True only the first returned row is passed to JS_UpdateRow,
        ' together with the current row and the key column name, so ListData and its binding stay
        ' in place.
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spPackage_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", where)
            If isTemp Then
                Dim dt = .ReturnDataTable()
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    JS_UpdateRow(dt.Rows(0), ListPosition, "PackID")
                End If
            Else
                ListData = .ReturnDataTable()
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Public Sub ListLoad(where As String)
        ListQuery(where, False)
    End Sub

    Public Sub ListEdit()
        Dim dr As DataRow = ListPosition()
        ' Single quotes in the key are doubled before it goes into the literal, so O'1 becomes
        ' O''1.
        Dim where As String = " WHERE (P.PackID='" & Replace(dr("PackID").ToString(), "'", "''") & "')"
        ListQuery(where, True)

        ListRead()
    End Sub

    Public Function ListAdd() As DataRow
        Dim dr As DataRow = ListData.NewRow
        ' A new record starts with PackNo 1. The row is appended, the binding moves to it and the
        ' controls are refreshed, so the form shows the new record.
        JS_FixNull(dr)
        dr("PackNo") = 1
        ListData.Rows.Add(dr)
        ListBind.MoveLast()
        ListRead()

        Return dr
    End Function

    Public Function ListCopy() As DataRow
        Dim rOld As DataRow = ListPosition()
        Dim rNew As DataRow = ListData.NewRow
        JS_FixNull(rNew)
        JS_CopyRow(rOld, rNew)
        ' Clearing PackID makes the copy count as unsaved: ListExists returns False for an empty
        ' PackID, and ListSave writes the key returned by the server back into it.
        rNew("PackID") = ""
        ListData.Rows.Add(rNew)
        ListBind.MoveLast()
        ListRead()

        Return rNew
    End Function

    Public Sub ListImp()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spPackage_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Dim dt = .ReturnDataTable()
            ' A Nothing result leaves the list untouched. Otherwise the rows are cleared and the
            ' result is merged in, so ListData and its binding are kept rather than replaced as
            ' they are in ListLoad.
            If dt IsNot Nothing Then
                ListData.Rows.Clear()
                ListData.Merge(dt, True)
            End If
        End With
    End Sub

    Public Function ListExcel() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spPackage_Excel"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonTrans()
        End With
    End Function
    Public Function ListDel() As Boolean
        ' The delete happens on the server only, and the row stays in ListData until the list is
        ' loaded again.
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spPackage_Del"
            .SqlParaClear()
            .SqlParaAdd("@PackID", dr("PackID"))
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans()
        End With
    End Function

    Public Function ListSave() As Boolean
        ' The first returned row supplies the PackID, which replaces the empty key of an added or
        ' copied row, and IsReturn as the result. An empty or Nothing result returns False and
        ' leaves the row unchanged.
        Dim dr As DataRow = ListPosition()
        Dim dt As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spPackage_Save"
            .SqlParaClear()
            .SqlParaAdd("@PackID", dr("PackID"))
            .SqlParaAdd("@ObjectID", dr("ObjectID"))
            .SqlParaAdd("@PONo", dr("PONo"))
            .SqlParaAdd("@SONo", dr("SONo"))
            .SqlParaAdd("@PackNo", dr("PackNo"))
            .SqlParaAdd("@KgBag", dr("KgBag"))
            .SqlParaAdd("@DimL", dr("DimL"))
            .SqlParaAdd("@DimW", dr("DimW"))
            .SqlParaAdd("@DimH", dr("DimH"))

            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@SessionID", SessionID)
            dt = .ReturnDataTable()
        End With
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            dr("PackID") = dt.Rows(0)("PackID")
            ListRead()
            Return CBool(dt.Rows(0)("IsReturn"))
        Else
            Return False
        End If
    End Function
    Public Function ListExists() As Boolean
        ' The lookup only runs when iSave is 2 and the current row has a non-empty PackID, and
        ' every other case returns False without a database call.
        If iSave <> 2 Then Return False
        Dim dr As DataRow = ListPosition()
        If dr("PackID").Equals("") Then Return False
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT PackID" _
                         & " FROM YS_tblPackage" _
                         & " WHERE (PackID=@PackID)"
            .SqlParaClear()
            .SqlParaAdd("@PackID", dr("PackID"))
            Dim dt As DataTable = .ReturnDataTable()
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        End With
    End Function


    '--------------------------------------------------------------
    '--- Process Row Data
    '--------------------------------------------------------------
    Public Function ListPosition() As DataRow
        Dim dr As DataRow

        ' A position below zero means the list is empty. A blank row is then returned so callers
        ' can read its columns, but it is never added to ListData.
        If ListBind.Position < 0 Then
            dr = ListData.NewRow
            JS_FixNull(dr)
        Else
            dr = CType(ListBind.Current, DataRowView).Row
            ' A deleted or detached current row is cleared out with AcceptChanges, and then the
            ' lookup runs again on the refreshed binding.
            If dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                dr = ListPosition()
            End If
        End If

        Return dr
    End Function

    '--- Read data to control
    Public Sub ListRead()
        ' EndEdit commits pending edits before each binding reloads its control from the row.
        ' ListWrite does the reverse and pushes control values into the row.
        ListBind.EndEdit()
        Dim bind As Binding
        For Each bind In ListBind.CurrencyManager.Bindings
            bind.ReadValue()
        Next
    End Sub
    '--- Save data of control to row
    Public Sub ListWrite()
        ListBind.EndEdit()
        Dim bind As Binding
        For Each bind In ListBind.CurrencyManager.Bindings
            bind.WriteValue()
        Next
    End Sub

    '--- Count 
    Public Function ListCount() As Integer
        ' ListBind is a public settable property, so it may be Nothing, and in that case the count
        ' is 0.
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function

    '--- Print list
    Public Sub ListPrint()
        ' The print form gets MenuID and SessionID, is shown modally and is disposed once closed.
        Dim newform As New YS_prtPackage
        With newform
            .ParaFR.MenuID = MenuID
            .ParaFR.SessionID = SessionID
            .ShowDialog()
            .Dispose()
        End With
    End Sub


    '--------------------------------------------------------------
    '--- Process Row SUB Data
    '--------------------------------------------------------------
    Public Sub ItemLoad(isTemp As Boolean)
        ' In temp mode SessionID stands in as the key. IIf evaluates both branches, so
        ' ListPosition is called in either case.
        Dim PackID As String = CStr(IIf(isTemp, SessionID, ListPosition()("PackID")))
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spPackageItem_Load"
            .SqlParaClear()
            .SqlParaAdd("@PackID", PackID)
            .SqlParaAdd("@IsTemp", isTemp)
            ItemData = .ReturnDataTable
            ItemBind.DataSource = ItemData
        End With
    End Sub
    ''' <summary>
    ''' The import result replaces the item grid and is rebound the same way as in ItemLoad.
    ''' </summary>
    Public Sub ItemExcel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spPackageItem_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            ItemData = .ReturnDataTable
            ItemBind.DataSource = ItemData
        End With
    End Sub
    Public Function ItemSave() As Boolean
        ' Every non-deleted Unchanged row is marked Added, so all remaining rows carry the Added
        ' state when ItemData reaches TableSave, not only the edited ones.
        For i = 0 To ItemData.Rows.Count - 1
            If ItemData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If ItemData.Rows(i).RowState = DataRowState.Unchanged Then ItemData.Rows(i).SetAdded()
            ItemData.Rows(i).EndEdit()
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spPackageTmp_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' After @SessionID the parameters are tied to source column names, so each row
            ' supplies its own values.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
            .SqlParaAdd("@ColorID", SqlDbType.VarChar, 20, "ColorID")
            .SqlParaAdd("@SizeID", SqlDbType.VarChar, 20, "SizeID")
            .SqlParaAdd("@QtyPair", SqlDbType.Decimal, 18, "QtyPair")
            .SqlParaAdd("@KgNet", SqlDbType.Decimal, 18, "KgNet")
            .SqlParaAdd("@KgGross", SqlDbType.Decimal, 18, "KgGross")

            Return .TableSave(ItemData)
        End With
    End Function
    Public Function ItemNew() As DataRow
        Dim dr As DataRow = ItemData.NewRow
        JS_FixNull(dr)
        ' Adding the row to ItemData makes it appear through ItemBind.
        ItemData.Rows.Add(dr)
        Return dr
    End Function


    Public Function HasErrors() As Boolean
        Dim dr As DataRow = ListPosition()
        ' Fetches error rows for this session, menu, branch, today's date and iSave. Each one
        ' names a RowID, a column and a message. Rows whose RowID is not found in ItemData are
        ' skipped; matched cells get the message and their row gets a fixed row-level error text.
        Dim dtE As DataTable = AP.Func.AP_DataErr(SessionID, MenuID, JS_BranchID, Today, "", iSave)
        Dim iE As Integer
        If dtE.Rows.Count <= 0 Then Return False
        iE = -1

        For Each r As DataRow In dtE.Rows
            iE = JS_FindInTable(ItemData, "RowID", r("RowID"))
            If iE < 0 Then Continue For
            ItemData.Rows(iE).SetColumnError(r("ColID"), r("ErrorText"))
            If ItemData.Rows(iE).HasErrors Then ItemData.Rows(iE).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next
        ' The result comes from ItemData.HasErrors, so cell errors that were set earlier and never
        ' cleared also count.
        If ItemData.HasErrors Then Return True Else Return False
    End Function

End Class
