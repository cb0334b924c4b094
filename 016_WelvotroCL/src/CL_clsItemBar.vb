' Keeps the barcode rows of one item in a DataTable exposed through a BindingSource, and runs
' stored procedures on the shared JS_Common.JS_SVR object to load, generate, check, save, delete
' and print them. Set ItemID before calling ListLoad, because ListLoad and ListAdd both use it.
' Apart from ListLoad, ListAdd and ListCount, every method works on the row returned by
' ListPosition, which is the BindingSource's current row. Before each call the command type, text
' and parameters are set again, since one server object carries all of these commands.
Imports System.Data.SqlClient
Imports Welvotro.Libs

Public Class CL_clsItemBar
    Public Property ItemID As String
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource
    Public Sub ListLoad()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemBar_Load"
            .SqlParaClear()
            .SqlParaAdd("@ItemID", ItemID)
            ' ListData is replaced by a new table here, and ListBind is then pointed at that new
            ' table.
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub
    Public Function ListAdd() As DataRow
        Dim dr As DataRow = ListData.NewRow
        ' Column defaults are filled first, then ItemID and a PackQty of 1 are set, so a new row
        ' starts as a single-unit barcode of this item.
        JS_Data.JS_FixNull(dr)
        With dr
            .Item("ItemID") = ItemID
            .Item("PackQty") = 1
        End With
        ListData.Rows.Add(dr)
        ' Moving to the last row makes the new row current, so ListPosition and the methods that
        ' use it act on that row.
        ListBind.MoveLast()
        Return dr
    End Function
    Public Function ListGet() As String
        Dim dr As DataRow = ListPosition()
        ' An output parameter receives the barcode built from the current row's item, colour, size
        ' and pack quantity; Size -1 lets the VarChar value have any length.
        Dim ParaBarCode As New SqlParameter
        With ParaBarCode
            .Direction = ParameterDirection.Output
            .SqlDbType = SqlDbType.VarChar
            .ParameterName = "@Barcode"
            .Size = -1
        End With
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemBar_Get"
            .SqlParaClear()
            .SqlParaAdd("@ItemID", ItemID)
            .SqlParaAdd("@ColorID", dr.Item("ColorID"))
            .SqlParaAdd("@SizeID", dr.Item("SizeID"))
            .SqlParaAdd("@PackQty", dr.Item("PackQty"))
            .SqlParaAdd(ParaBarCode)
            .ExecNonTrans()
        End With
        ' The output value is read after ExecNonTrans, and the JS_IsNull call supplies an empty
        ' string as its default.
        Return JS_Funs.JS_IsNull(ParaBarCode.Value, "")
    End Function
    Public Function ListSave() As Boolean
        Dim dr As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemBar_Save"
            .SqlParaClear()
            .SqlParaAdd("@Barcode", dr.Item("Barcode"))
            .SqlParaAdd("@ItemID", dr.Item("ItemID"))
            .SqlParaAdd("@ColorID", dr.Item("ColorID"))
            .SqlParaAdd("@SizeID", dr.Item("SizeID"))
            .SqlParaAdd("@PackQty", dr.Item("PackQty"))
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            ' The Boolean result of ExecNonTrans is passed to the caller unchanged.
            Return .ExecNonTrans()
        End With
    End Function
    Public Function ListDel() As Boolean
        Dim dr As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemBar_Del"
            .SqlParaClear()
            .SqlParaAdd("@Barcode", dr.Item("Barcode"))
            .SqlParaAdd("@ItemID", dr.Item("ItemID"))
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            Return .ExecNonTrans()
        End With
    End Function
    Public Function ListExists() As Boolean
        Dim dr As DataRow = ListPosition()
        Dim dt As New DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemBar_Chk"
            .SqlParaClear()
            .SqlParaAdd("@ItemID", ItemID)
            .SqlParaAdd("@ColorID", dr.Item("ColorID"))
            .SqlParaAdd("@SizeID", dr.Item("SizeID"))
            .SqlParaAdd("@PackQty", dr.Item("PackQty"))
            .SqlParaAdd("@Barcode", dr.Item("Barcode"))
            dt = .ReturnDataTable
        End With
        ' Any row returned by the check counts as a clash: those rows are shown in a modal dialog
        ' that cannot be ignored, and True is returned. A missing or empty table returns False.
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            Dim frm As New AP.AP_frmShowData
            With frm
                .Msg = "Mã vạch bị trùng"
                .GridID = "IBCER"
                .CanIgnore = False
                .Data = dt
                .ShowDialog()
            End With
            Return True
        Else
            Return False
        End If
    End Function
    Public Function ListPosition() As DataRow
        ' Position -1 means there is no current row, as in an empty list. A new detached row with
        ' default values is returned, so callers can still read fields such as Barcode.
        If ListBind.Position < 0 Then
            Dim dr As DataRow = ListData.NewRow
            JS_Data.JS_FixNull(dr)
            Return dr
        Else
            Dim dr As DataRow = CType(ListBind.Current, DataRowView).Row
            If dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached Then
                ' AcceptChanges removes rows marked deleted from ListData, and the recursive call
                ' then reads the current row again.
                ListData.AcceptChanges()
                Return ListPosition()
            Else
                Return dr
            End If
        End If
    End Function
    Public Sub ListWrite()
        Dim b As Binding
        ' EndEdit commits the pending row edit, then WriteValue pushes each bound control's value
        ' into the row, so the row matches the screen before ListSave.
        ListBind.EndEdit()
        For Each b In ListBind.CurrencyManager.Bindings
            b.WriteValue()
        Next
    End Sub
    Public Function ListCount() As Integer
        ' Returns 0 when ListData is Nothing; otherwise the count comes from the binding, not the
        ' table.
        If ListData Is Nothing Then Return 0
        Return ListBind.Count
    End Function

    Public Sub ListPrint(paraFR As JS_ParaFR)
        Dim dr As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_prtItemBar"
            .SqlParaClear()
            .SqlParaAdd("@Barcode", dr.Item("Barcode"))
            .SqlParaAdd("@LocalID", paraFR.EntryID)
            .SqlParaAdd("@Remark", paraFR.OptionText)
            .SqlParaAdd("@iPrint", paraFR.iReport)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            ' The report is shown only when the print procedure succeeds.
            If .ExecNonTrans Then FR.FR_MenuFR.ReportShow(paraFR)
        End With
    End Sub
End Class
