''' <summary> 指定時段每日作業資料集 </summary>
Public Class YP_clsDailyWorkWeave

#Region "屬性宣告"

    ''' <summary> 資料輸出/入集 </summary>
    Public Property ItemData As DataTable

    ''' <summary> 指定每日主檔資料集 </summary>
    Public Property Daily As YP_clsDailyList

    ''' <summary> 功能代碼 </summary>
    Public Property MenuID As String

#End Region

    ''' <summary>
    ''' Daily is created here so the key reads in every query method get an object rather than
    ''' Nothing; callers fill its SessionID, MRowID, ModelID, ProdLineID, MachineID and ShiftSub
    ''' before calling ItemLoad, ItemExcel, ItemDel, TmpSave or ItemSave.
    ''' </summary>
    Public Sub New()

        Me.Daily = New YP_clsDailyList

    End Sub

#Region "SQL 存取程式"

    ''' <summary> 設備整經機作業資料讀入 </summary>
    ''' <returns></returns>
    Public Function ItemLoad() As Boolean
        ' Any exception from the server call is traced and clears ItemData, so False covers both a
        ' failed call and a Nothing table. True can still mean zero rows.
        Dim _vBol As Boolean = False

        Try

            With Welvotro.Libs.JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_spDailyWorkWeave_Load"
                ' JS_SVR is one shared command object reached through the library, so parameters
                ' left from an earlier call are cleared before this call's set is added.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", Me.Daily.SessionID)
                .SqlParaAdd("@MRowID", Me.Daily.MRowID)
                .SqlParaAdd("@ModelID", Me.Daily.ModelID)
                .SqlParaAdd("@ProdLineID", Me.Daily.ProdLineID)
                .SqlParaAdd("@MachineID", Me.Daily.MachineID)
                .SqlParaAdd("@ShiftSub", Me.Daily.ShiftSub)
                ' Only this load passes @IsTemp, fixed at 0; the export, delete and save calls
                ' send the same six key fields without it.
                .SqlParaAdd("@IsTemp", 0)
                Me.ItemData = .ReturnDataTable
            End With

            If Me.ItemData IsNot Nothing Then _vBol = True

        Catch ex As Exception
            Me.ItemData = Nothing
            System.Diagnostics.Trace.TraceError(ex.ToString())
        End Try

        Return _vBol

    End Function

    ''' <summary> 設備整經機作業資料匯出 </summary>
    ''' <returns></returns>
    Public Function ItemExcel() As Boolean
        ' Unlike ItemLoad, the Catch below neither traces nor resets ItemData, so after a thrown
        ' call False is returned while ItemData still holds whatever table an earlier call left
        ' there.
        Dim _vBol As Boolean = False

        Try

            With Welvotro.Libs.JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_spDailyWorkWeave_Excel"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", Me.Daily.SessionID)
                .SqlParaAdd("@MRowID", Me.Daily.MRowID)
                .SqlParaAdd("@ModelID", Me.Daily.ModelID)
                .SqlParaAdd("@ProdLineID", Me.Daily.ProdLineID)
                .SqlParaAdd("@MachineID", Me.Daily.MachineID)
                .SqlParaAdd("@ShiftSub", Me.Daily.ShiftSub)
                ' Besides the six key fields, the export also sends the library value
                ' JS_OutputName.
                .SqlParaAdd("@OutputName", Welvotro.Libs.JS_Common.JS_OutputName)
                Me.ItemData = .ReturnDataTable
            End With

            If Me.ItemData IsNot Nothing Then _vBol = True

        Catch ex As Exception
        End Try

        Return _vBol

    End Function

    ''' <summary> 整經機作業資料刪除 </summary>
    ''' <returns></returns>
    Public Function ItemDel() As Boolean
        ' There is no Try here, so anything thrown while building or running the command reaches
        ' the caller; otherwise the result is whatever ExecNonTrans returns.
        Dim _vBol As Boolean

        With Welvotro.Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spDailyWorkWeave_Del"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", Me.Daily.SessionID)
            .SqlParaAdd("@MRowID", Me.Daily.MRowID)
            .SqlParaAdd("@ModelID", Me.Daily.ModelID)
            .SqlParaAdd("@ProdLineID", Me.Daily.ProdLineID)
            .SqlParaAdd("@MachineID", Me.Daily.MachineID)
            .SqlParaAdd("@ShiftSub", Me.Daily.ShiftSub)
            ' The login ID and MenuID travel with the key fields; MenuID is Nothing unless the
            ' caller sets it on this instance first.
            .SqlParaAdd("@UserID", Welvotro.Libs.JS_Common.JS_LoginID)
            .SqlParaAdd("@MenuID", Me.MenuID)
            _vBol = .ExecNonTrans
        End With

        Return _vBol

    End Function

    ''' <summary> 暫存資料儲存 </summary>
    ''' <returns></returns>
    Public Function TmpSave() As Boolean

        ' ItemData must already hold a table, for example from an ItemLoad that returned True;
        ' after a failed load it is Nothing and reading Rows throws. Deleted rows are skipped and
        ' keep their state for TableSave.
        For Each _vRow As DataRow In Me.ItemData.Rows
            Select Case _vRow.RowState
                Case DataRowState.Deleted
                    Continue For
            End Select

            ' SetAdded is only allowed on Unchanged rows, so this check keeps it from throwing.
            ' Loaded rows are marked Added so that every row that is not deleted, edited or not,
            ' goes to the save; Modified and Added rows keep their state.
            If _vRow.RowState = DataRowState.Unchanged Then
                _vRow.SetAdded()
            End If

            ' EndEdit commits any edit still open on the row, so its proposed values are in place
            ' before the table is sent.
            _vRow.EndEdit()
        Next

        Dim _vBol As Boolean
        With Welvotro.Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spDailyZWtmp_Save"
            .SqlParaClear()
            ' SessionID is one plain value for every row. Each parameter below pairs a type and
            ' size with the ItemData column of the same name, so the table must carry every one of
            ' those columns.
            .SqlParaAdd("@SessionID", Me.Daily.SessionID)
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@MachineID", SqlDbType.VarChar, 20, "MachineID")
            .SqlParaAdd("@ViewI3ID", SqlDbType.VarChar, 20, "ViewI3ID")
            .SqlParaAdd("@QtyUM1SS", SqlDbType.Decimal, 18, "QtyUM1SS")
            .SqlParaAdd("@QtyUM2SS", SqlDbType.Decimal, 18, "QtyUM2SS")
            .SqlParaAdd("@QtyUM1EB", SqlDbType.Decimal, 18, "QtyUM1EB")
            .SqlParaAdd("@QtyUM2EB", SqlDbType.Decimal, 18, "QtyUM2EB")
            .SqlParaAdd("@AdjQty1", SqlDbType.Decimal, 18, "AdjQty1")
            .SqlParaAdd("@AdjQty2", SqlDbType.Decimal, 18, "AdjQty2")
            .SqlParaAdd("@SalaQty1", SqlDbType.Decimal, 18, "SalaQty1")
            .SqlParaAdd("@SalaQty2", SqlDbType.Decimal, 18, "SalaQty2")
            .SqlParaAdd("@MinChange", SqlDbType.Decimal, 18, "MinChange")
            .SqlParaAdd("@MinMaint", SqlDbType.Decimal, 18, "MinMaint")
            .SqlParaAdd("@MinStop", SqlDbType.Decimal, 18, "MinStop")
            .SqlParaAdd("@RollCount", SqlDbType.Decimal, 18, "RollCount")
            .SqlParaAdd("@AdjNote", SqlDbType.NVarChar, 250, "AdjNote")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 250, "Remark")
            .SqlParaAdd("@IdentityID", SqlDbType.VarChar, 20, "IdentityID")
            .SqlParaAdd("@EmpRow1ID", SqlDbType.VarChar, 20, "EmpRow1ID")
            .SqlParaAdd("@EmpRow2ID", SqlDbType.VarChar, 20, "EmpRow2ID")
            .SqlParaAdd("@EmpRow3ID", SqlDbType.VarChar, 20, "EmpRow3ID")
            .SqlParaAdd("@EmpRow4ID", SqlDbType.VarChar, 20, "EmpRow4ID")
            .SqlParaAdd("@Kind1ID", SqlDbType.VarChar, 5, "Kind1ID")
            .SqlParaAdd("@Kind2ID", SqlDbType.VarChar, 5, "Kind2ID")
            .SqlParaAdd("@Kind3ID", SqlDbType.VarChar, 5, "Kind3ID")
            .SqlParaAdd("@Kind4ID", SqlDbType.VarChar, 5, "Kind4ID")
            .SqlParaAdd("@Step1ID", SqlDbType.VarChar, 20, "Step1ID")
            .SqlParaAdd("@Step2ID", SqlDbType.VarChar, 20, "Step2ID")
            .SqlParaAdd("@Step3ID", SqlDbType.VarChar, 20, "Step3ID")
            .SqlParaAdd("@Step4ID", SqlDbType.VarChar, 20, "Step4ID")
            ' The whole table is handed over only after the row states above are set.
            _vBol = .TableSave(Me.ItemData)
        End With

        Return _vBol

    End Function

    ''' <summary> 整經機資料儲存 </summary>
    ''' <returns></returns>
    Public Function ItemSave() As Boolean
        ' Only the session, the key fields, the login ID and MenuID are sent, not ItemData, so row
        ' values reach the server only through an earlier TmpSave under the same SessionID.
        Dim _vBol As Boolean

        With Welvotro.Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spDailyWorkWeave_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", Me.Daily.SessionID)
            .SqlParaAdd("@MRowID", Me.Daily.MRowID)
            .SqlParaAdd("@ModelID", Me.Daily.ModelID)
            .SqlParaAdd("@ProdLineID", Me.Daily.ProdLineID)
            .SqlParaAdd("@MachineID", Me.Daily.MachineID)
            .SqlParaAdd("@ShiftSub", Me.Daily.ShiftSub)
            .SqlParaAdd("@CreatorID", Welvotro.Libs.JS_Common.JS_LoginID)
            .SqlParaAdd("@MenuID", Me.MenuID)
            _vBol = .ExecNonTrans
        End With

        Return _vBol

    End Function

#End Region

End Class
