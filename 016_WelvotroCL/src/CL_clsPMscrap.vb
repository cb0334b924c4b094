' Keeps a client-side list of scrap records: a DataTable exposed through a BindingSource, loaded,
' saved, deleted and imported through stored procedures on the shared JS_SVR object. Each command
' method clears the parameters and sets the command type and text before running, because JS_SVR
' is shared state. Row-level methods act on the row under the binding's current position through
' ListPosition, so the grid selection decides which record is saved, deleted, refreshed or
' checked. ListBind gets a data source only in ListLoad or ListImp.
Imports Welvotro.Libs

Public Class CL_clsPMscrap

#Region "Khai bao"
    Public Property iSave As Byte
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource
#End Region

#Region "Khai bao lenh SQL"
    ''' <summary>
    ''' With IsTemp true, only the first returned row is merged into the current row and the list
    ''' and binding stay as they are; with IsTemp false, the whole table is replaced and rebound.
    ''' </summary>
    Private Sub ListQuery(ByVal where As String, IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spPMscrap_Find"
            .SqlParaClear()

            '@Where
            .SqlParaAdd("@Where", where)

            'Thuc hien lenh tra du lieu
            If IsTemp Then
                Dim dtb As DataTable = .ReturnDataTable

                'Kiem tra nap du lieu dtb
                If dtb IsNot Nothing AndAlso dtb.Rows.Count > 0 Then
                    JS_Data.JS_UpdateRow(dtb.Rows(0), ListPosition(), "ScrapID")
                End If
            Else
                ListData = .ReturnDataTable

                'Nap du lieu vao Grid
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Public Sub ListLoad(where As String)
        ListQuery(where, False)
    End Sub
    Public Sub ListEdit()
        Dim dr As DataRow = ListPosition()

        Dim where As String
        ' Single quotes in the key are doubled, so an ID such as O'K yields ScrapID='O''K' and
        ' stays one string literal.
        where = " WHERE (ScrapID='" & dr("ScrapID").ToString().Replace("'", "''") & "')"

        ListQuery(where, True)
    End Sub
    Public Function ListAdd() As DataRow
        Dim dr As DataRow
        dr = ListData.NewRow

        'Gan gia tri bien stu khi them moi
        JS_Data.JS_FixNull(dr)

        'Them vao datatale
        ListData.Rows.Add(dr)

        'Chuyen toi trang moi nhat
        ListBind.MoveLast()

        'Tra ket qua
        Return dr
    End Function
    Public Function ListCopy() As DataRow
        'Khoi tao dong du lieu moi
        Dim dr As DataRow = JS_Data.JS_CopyRow(ListData, ListBind.Position)

        'Thay doi quy trinh: Ghi chu, trang thai
        With dr
            ' The copy is always stored unlocked, whatever the source row's IsLocked was.
            .Item("IsLocked") = 0
        End With

        'Cap nhat vao Bind
        ListBind.MoveLast()
        Return dr
    End Function
    Public Function ListDel() As Boolean
        Dim dr As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spPMscrap_Del"
            .SqlParaClear()

            '@ScrapID 
            .SqlParaAdd("@ScrapID", dr("ScrapID"))

            ' Returns the server result; ListData itself is not touched here, and ListPosition
            ' later drops the row if the caller deletes it locally.
            Return .ExecNonTrans
        End With
    End Function
    Public Function ListSave() As Boolean
        ' Values are read from the current row, so pending control edits reach it only after
        ' ListWrite; the creator is always the logged-in user.
        Dim dr As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spPMscrap_Save"
            .SqlParaClear()

            '@ScrapID 
            .SqlParaAdd("@ScrapID", dr("ScrapID"))
            '@ScrapName1 
            .SqlParaAdd("@ScrapName1", dr("ScrapName1"))
            '@ScrapName2 
            .SqlParaAdd("@ScrapName2", dr("ScrapName2"))
            '@StageID 
            .SqlParaAdd("@StageID", dr("StageID"))
            '@IsLocked 
            .SqlParaAdd("@IsLocked", dr("IsLocked"))
            '@CreatorID 
            .SqlParaAdd("@CreatorID", JS_LoginID)
            '@iSave 
            .SqlParaAdd("@iSave", iSave)

            Return .ExecNonTrans
        End With
    End Function
    Public Function ListExists() As Boolean
        'Kiem tra neu la sua thi dung lai
        If iSave <> 2 Then Return False

        ' Runs only when iSave is 2. It is a parameterized lookup of the current row's ScrapID and
        ' returns True when any row comes back.
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT ScrapID FROM CL_tblPMscrap WHERE (ScrapID=@ScrapID)"
            .SqlParaClear()

            'Ma vat tu
            .SqlParaAdd("@ScrapID", dr("ScrapID"))

            Dim dtb As DataTable = .ReturnDataTable
            If dtb IsNot Nothing AndAlso dtb.Rows.Count > 0 Then
                Return True
            End If

            Return False
        End With
    End Function
    Public Sub ListImp()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spPMscrap_Imp"
            .SqlParaClear()

            'LoginID
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)

            'Thuc hien lenh tra du lieu
            ListData = .ReturnDataTable

            'Nap du lieu vao Grid
            ListBind.DataSource = ListData
        End With
    End Sub
#End Region

#Region "Cac thu tuc co ban"
    Public Sub ListRead()
        ' EndEdit commits any pending row edit first. Each binding then reloads its control from
        ' the data source, which discards unsaved control input.
        ListBind.EndEdit()
        For Each dx As Binding In ListBind.CurrencyManager.Bindings
            dx.ReadValue()
        Next
    End Sub
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each dx As Binding In ListBind.CurrencyManager.Bindings
            dx.WriteValue()
        Next
    End Sub
    Public Function ListPosition() As DataRow
        Dim dr As DataRow
        ' With no current item, a new detached row is returned, so callers get a row with the
        ' table's columns instead of Nothing.
        If ListBind.Position < 0 Then
            dr = ListData.NewRow
            JS_Data.JS_FixNull(dr)
        Else
            dr = CType(ListBind.Current, DataRowView).Row

            'Kiem tra phong truong hop xoa nhieu tao truong hop dai dai
            If dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached Then
                ' AcceptChanges removes deleted rows so the binding settles on a live row. The
                ' call then repeats until it finds one.
                ListData.AcceptChanges()
                dr = ListPosition()
            End If
        End If
        Return dr
    End Function
    Public Function ListCount() As Integer
        Return ListBind.Count
    End Function
    Public Sub ListPrint()
        Dim para As New JS_ParaFR With {.ReportID = "CLPS"}
        FR.FR_MenuFR.ReportShow(para)
    End Sub
#End Region

End Class
