' Loads delivery requirement rows filtered by the date, transaction, object, truck and closed flag
' held in ParaFR, and saves edited rows back. ItemLoad either fetches rows into ItemData or, when
' a ship number is given, only runs the procedure. ItemSave then writes ItemData back through
' column-mapped parameters.
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class YP_clsDeliveryRequire
    Public Property ItemData As DataTable
    Public Property ParaFR As JS_ParaFR
    Public Property MenuID As String

    ''' <summary>
    ''' MenuID starts as an empty string rather than Nothing. ParaFR is created here, so callers
    ''' only need to set its fields.
    ''' </summary>
    Sub New()
        MenuID = ""
        ParaFR = New JS_ParaFR
    End Sub

    Public Function ItemLoad(devShipNo As Byte, IsPrint As Boolean) As Boolean
        Dim IsOK As Boolean = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_spDeliveryRequire_Load"
                .SqlParaClear()

                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@DevDate", ParaFR.Date1)
                .SqlParaAdd("@TransIV", ParaFR.TransID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@DevTruckID", ParaFR.EntryID)
                .SqlParaAdd("@DevShipNo", devShipNo)
                .SqlParaAdd("@IsClosed", ParaFR.IsChecked)
                .SqlParaAdd("@IsPrint", IsPrint)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)

                ' devShipNo is a Byte, so its range is 0 to 255. A value of 0 loads rows into
                ' ItemData. A value of 1 or more runs the procedure without reading rows and
                ' leaves ItemData unchanged.
                If devShipNo > 0 Then
                    IsOK = .ExecNonTrans()

                Else
                    ItemData = .ReturnDataTable()
                    If Not ItemData Is Nothing Then IsOK = True

                End If
            End With
        Catch ex As Exception
        End Try

        ' Returns False on any exception, a failed execute or a missing table; exceptions are not
        ' rethrown to the caller.
        Return IsOK
    End Function

    ''' <summary>
    ''' ItemData must already be loaded. Each row's pending edit is ended so the mapped columns hold
    ''' its current values.
    ''' </summary>
    Public Function ItemSave() As Boolean
        Dim mRow As DataRow
        For Each mRow In ItemData.Rows
            mRow.EndEdit()
        Next

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spDeliveryRequire_Save"
            .SqlParaClear()

            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@MRowID", SqlDbType.VarChar, 20, "MRowID")
            .SqlParaAdd("@DevDate", SqlDbType.DateTime, 18, "DevDate")
            .SqlParaAdd("@DevDate2", SqlDbType.DateTime, 18, "DevDate2")
            .SqlParaAdd("@DevTruckID", SqlDbType.VarChar, 20, "DevTruckID")
            .SqlParaAdd("@DevShipNo", SqlDbType.TinyInt, 18, "DevShipNo")

            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            ' MenuID and LoginID are fixed values, the same for every row, sent alongside the
            ' per-row column parameters.
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@LoginID", JS_Common.JS_LoginID)

            Return .TableSave(ItemData)
        End With
    End Function
End Class
