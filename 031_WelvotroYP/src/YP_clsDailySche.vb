' Runs a daily schedule screen built on the YP_clsDailyList held in Daily. The list calls (load,
' export, copy, delete) send Daily's MRowID and filter values to stored procedures through the
' shared JS_SVR command object, so Daily.DataGet must have set MRowID first. ItemLoad fills
' ItemData and rebinds ItemBind, and ItemPosition reads the current row back through ItemBind.
' ItemErrors and ItemCapa each query the server about one row, and ItemSave writes one row.
' ListLoad, ListExcel, ListCopy and ItemCapa swallow exceptions and return False or 0, ItemLoad
' rethrows, and ListDel, ItemSave and ItemErrors let them pass up unhandled.
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.Libs

Public Class YP_clsDailySche
    Public Property MenuID As String

    Public Property ListData As DataTable

    Public Property ItemData As DataTable
    Public Property ItemBind As BindingSource

    Public Property Daily As YP_clsDailyList
    ''' <summary>
    ''' ItemData and ItemBind are created here, so ItemLoad and ItemPosition never meet Nothing,
    ''' even before any data is loaded.
    ''' </summary>
    Public Sub New()
        Daily = New YP_clsDailyList()
        ItemData = New DataTable
        ItemBind = New BindingSource
    End Sub

    ''' <summary>
    ''' Sends the SessionID along with the MRowID and filters. The result is True whenever a table
    ''' came back, even an empty one.
    ''' </summary>
    Public Function ListLoad() As Boolean
        Dim iBol As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_spDailySche_Load"

                .SqlParaClear()
                .SqlParaAdd("@SessionID", Daily.SessionID)
                .SqlParaAdd("@MRowID", Daily.MRowID)

                .SqlParaAdd("@ModelID", Daily.ModelID)
                .SqlParaAdd("@ProdLineID", Daily.ProdLineID)
                .SqlParaAdd("@MachineID", Daily.MachineID)

                ListData = .ReturnDataTable()
            End With

            If Not ListData Is Nothing Then iBol = True

        Catch ex As Exception

        End Try

        Return iBol
    End Function

    ''' <summary>
    ''' Takes the same parameters as ListLoad plus the creator and JS_OutputName. It reads no rows
    ''' back and returns only what ExecNonTrans reports.
    ''' </summary>
    Public Function ListExcel() As Boolean
        Dim iBol As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_spDailySche_Excel"

                .SqlParaClear()
                .SqlParaAdd("@SessionID", Daily.SessionID)
                .SqlParaAdd("@MRowID", Daily.MRowID)

                .SqlParaAdd("@ModelID", Daily.ModelID)
                .SqlParaAdd("@ProdLineID", Daily.ProdLineID)
                .SqlParaAdd("@MachineID", Daily.MachineID)

                .SqlParaAdd("@CreatorID", JS_LoginID)
                .SqlParaAdd("@OutputName", JS_OutputName)

                iBol = .ExecNonTrans()
            End With

        Catch ex As Exception

        End Try

        Return iBol
    End Function

    Public Function ListCopy() As Boolean
        Dim iBol As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_spDailySche_Copy"

                .SqlParaClear()
                .SqlParaAdd("@MRowID2", Daily.MRowID)

                .SqlParaAdd("@CreatorID", JS_LoginID)
                iBol = .ExecNonTrans()
            End With

        Catch ex As Exception

        End Try

        Return iBol
    End Function

    ''' <summary>
    ''' There is no Try here, so server errors reach the caller. MenuID is never set in this class;
    ''' the caller must assign it, or Nothing is sent.
    ''' </summary>
    Public Function ListDel(rowID As String) As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spDailySche_Del"

            .SqlParaClear()
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@RowID", rowID)

            .SqlParaAdd("@UserID", JS_LoginID)
            Return .ExecNonTrans()
        End With
    End Function
    Public Sub ItemLoad(para As JS_ParaFR)
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_spDailySche_Get"

                .SqlParaClear()
                .SqlParaAdd("@DepartID", para.DepartID)
                .SqlParaAdd("@SOID", para.SOID)
                .SqlParaAdd("@MOID", para.MOID)
                .SqlParaAdd("@ItemID", para.ItemID)

                ItemData = .ReturnDataTable()
                ' ItemBind now points at the new table, and ItemPosition reads the current row
                ' through ItemBind. The two must stay in step.
                ItemBind.DataSource = ItemData
            End With
        Catch ex As Exception
            ' A bare Throw keeps the original stack trace for the caller.
            Throw

        End Try

    End Sub

    ''' <summary>
    ''' The row must have every column read below, or the lookup throws. Daily's MRowID and WorkDate
    ''' tie the row to the current list, and iSave is passed on unchanged.
    ''' </summary>
    Public Function ItemSave(row As DataRow, iSave As Byte) As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spDailySche_Save"

            .SqlParaClear()

            .SqlParaAdd("@RowID", row("RowID"))
            .SqlParaAdd("@MachineID", row("MachineID"))
            .SqlParaAdd("@MOfRowID", row("MOfRowID"))
            .SqlParaAdd("@Time1", row("Time1"))
            .SqlParaAdd("@Time2", row("Time2"))
            .SqlParaAdd("@QtyUM1", row("QtyUM1"))
            .SqlParaAdd("@Remark", row("Remark"))

            .SqlParaAdd("@Noted1", row("Noted1"))
            .SqlParaAdd("@Noted2", row("Noted2"))
            .SqlParaAdd("@Noted3", row("Noted3"))

            .SqlParaAdd("@MRowID", Daily.MRowID)
            .SqlParaAdd("@WorkDate", Daily.WorkDate)

            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@iSave", iSave)

            Return .ExecNonTrans()
        End With
    End Function

    Public Function ItemPosition() As DataRow
        Dim iRow As DataRow

        ' Position is below zero when nothing is bound or the bound list is empty. In that case a
        ' new row from ItemData's schema is returned; it is never added to the table.
        If ItemBind.Position < 0 Then
            iRow = ItemData.NewRow()
            JS_FixNull(iRow)
        Else
            iRow = CType(ItemBind.Current, DataRowView).Row
            ' AcceptChanges removes rows marked Deleted from ItemData, which moves the binding to
            ' another row or to -1. The recursive call then reads the position again.
            If iRow.RowState = DataRowState.Deleted Or iRow.RowState = DataRowState.Detached Then
                ItemData.AcceptChanges()
                iRow = ItemPosition()
            End If
        End If
        Return iRow
    End Function

    Public Function ItemCapa(rowSche As DataRow) As Decimal
        Dim iDec As Decimal = 0
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_spDailySche_Capa"
                .SqlParaClear()
                .SqlParaAdd("@MachineID", rowSche("MachineID"))
                .SqlParaAdd("@ItemID", rowSche("FItemID"))
                .SqlParaAdd("@Time1", rowSche("Time1"))
                .SqlParaAdd("@Time2", rowSche("Time2"))

                Dim da As DataTable = .ReturnDataTable()

                ' A DBNull QtyUM1 cannot convert to Decimal; the cast throws and the method
                ' returns 0.
                iDec = da.Rows(0)("QtyUM1")
            End With


        Catch ex As Exception

        End Try
        Return iDec
    End Function

    Public Function ItemErrors(row As DataRow) As Boolean
        ' The overlap check runs only when TransID is exactly "YPW". For any other transaction it
        ' returns False without calling the server.
        If Not Daily.TransID.Equals("YPW") Then Return False
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spDailySche_Err"
            .SqlParaClear()
            .SqlParaAdd("@RowID", row("RowID"))
            .SqlParaAdd("@MRowID", Daily.MRowID)
            .SqlParaAdd("@MachineID", row("MachineID"))
            .SqlParaAdd("@MOfRowID", row("MOfRowID"))
            .SqlParaAdd("@Time1", row("Time1"))

            Dim da As DataTable = .ReturnDataTable()
            ' Any returned row counts as a conflict. The rows appear in a modal grid under the
            ' message about duplicated machine schedule data, and True tells the caller that
            ' errors were found.
            If Not da Is Nothing AndAlso da.Rows.Count > 0 Then
                Using frm As New AP_frmShowData With {
                    .GridID = "YPERR",
                    .Msg = "Dữ liệu lịch theo máy bị trùng, Anh/Chị vui lòng kiểm tra lại.",
                    .Data = da}
                    frm.ShowDialog()
                End Using
                Return True
            Else
                Return False
            End If
        End With

    End Function

End Class
