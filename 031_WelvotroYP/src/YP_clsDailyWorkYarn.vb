''' <summary> 指定時段每日作業資料輸出/入集 </summary>
Public Class YP_clsDailyWorkYarn

#Region "屬性宣告"

    ''' <summary> 資料輸出/入集 </summary>
    Public Property ItemData As DataTable

    ''' <summary> 指定每日人員作業資料集 </summary>
    Public Property WorkEmp As YP_clsDailyWorkEmp

    ''' <summary> 功能代碼 </summary>
    Public Property MenuID As String

#End Region

    ''' <summary>
    ''' Only WorkEmp is created here. All key fields are read through WorkEmp.Daily, which must be
    ''' non-Nothing and filled before any query method runs.
    ''' </summary>
    Public Sub New()

        Me.WorkEmp = New YP_clsDailyWorkEmp

    End Sub

#Region "SQL 存取程式"

    ''' <summary> 設備紡紗機作業資料讀入 </summary>
    ''' <returns></returns>
    Public Function ItemLoad() As Boolean
        ' Any exception is traced and clears ItemData, so False covers both a failed call and a
        ' Nothing table. True can still mean zero rows.
        Dim _vBol As Boolean = False

        Try

            With Welvotro.Libs.JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_spDailyWorkYarn_Load"
                ' Clears parameters left on the shared JS_SVR object by any earlier call before
                ' this load's set is added.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", Me.WorkEmp.Daily.SessionID)
                .SqlParaAdd("@MRowID", Me.WorkEmp.Daily.MRowID)
                .SqlParaAdd("@ModelID", Me.WorkEmp.Daily.ModelID)
                .SqlParaAdd("@ProdLineID", Me.WorkEmp.Daily.ProdLineID)
                .SqlParaAdd("@MachineID", Me.WorkEmp.Daily.MachineID)
                ' Only the six key fields are sent; unlike the weave load there is no @IsTemp.
                .SqlParaAdd("@ShiftSub", Me.WorkEmp.Daily.ShiftSub)
                Me.ItemData = .ReturnDataTable
            End With

            If Me.ItemData IsNot Nothing Then _vBol = True

        Catch ex As Exception
            Me.ItemData = Nothing
            ' The failure is written as a plain trace message through WriteLine, not as an error
            ' event through TraceError as in the weave load.
            System.Diagnostics.Trace.WriteLine(ex.ToString())
        End Try

        Return _vBol

    End Function

    ''' <summary> 紡紗機作業資料刪除 </summary>
    ''' <returns></returns>
    Public Function ItemDel() As Boolean
        ' There is no Try here, so exceptions from the call reach the caller; otherwise the result
        ' is whatever ExecNonTrans returns.
        Dim _vBol As Boolean

        With Welvotro.Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spDailyWorkYarn_Del"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", Me.WorkEmp.Daily.SessionID)
            .SqlParaAdd("@MRowID", Me.WorkEmp.Daily.MRowID)
            .SqlParaAdd("@ModelID", Me.WorkEmp.Daily.ModelID)
            .SqlParaAdd("@ProdLineID", Me.WorkEmp.Daily.ProdLineID)
            .SqlParaAdd("@MachineID", Me.WorkEmp.Daily.MachineID)
            .SqlParaAdd("@ShiftSub", Me.WorkEmp.Daily.ShiftSub)
            .SqlParaAdd("@UserID", Welvotro.Libs.JS_Common.JS_LoginID)
            .SqlParaAdd("@MenuID", Me.MenuID)
            _vBol = .ExecNonTrans
        End With

        Return _vBol

    End Function

    ''' <summary> 暫存資料儲存 </summary>
    ''' <returns></returns>
    Public Function ItemSave() As Boolean

        ' The row preparation matches the weave TmpSave. ItemData must not be Nothing. Deleted
        ' rows are skipped. Unchanged rows become Added, since SetAdded would throw on any other
        ' state. EndEdit commits pending edits before the table is sent.
        For Each _vRow As DataRow In Me.ItemData.Rows
            Select Case _vRow.RowState
                Case DataRowState.Deleted
                    Continue For
            End Select

            If _vRow.RowState = DataRowState.Unchanged Then
                _vRow.SetAdded()
            End If

            _vRow.EndEdit()
        Next

        Dim _vBol As Boolean
        With Welvotro.Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spDailyZYtmp_Save"
            .SqlParaClear()
            ' Every parameter after SessionID names an ItemData column, so the table must carry
            ' RowID through Remark. This set differs from the weave one: it has StepID, unit IDs,
            ' denier, speeds, hours and YarnThrd in place of the employee, kind and step columns.
            .SqlParaAdd("@SessionID", Me.WorkEmp.Daily.SessionID)
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@MachineID", SqlDbType.VarChar, 20, "MachineID")
            .SqlParaAdd("@ViewI3ID", SqlDbType.VarChar, 20, "ViewI3ID")
            .SqlParaAdd("@StepID", SqlDbType.VarChar, 20, "StepID")
            .SqlParaAdd("@UMID1", SqlDbType.VarChar, 20, "UMID1")
            .SqlParaAdd("@UMID2", SqlDbType.VarChar, 20, "UMID2")
            .SqlParaAdd("@DenierStd", SqlDbType.Decimal, 18, "DenierStd")
            .SqlParaAdd("@DenierWrk", SqlDbType.Decimal, 18, "DenierWrk")
            .SqlParaAdd("@QtyUM1IV", SqlDbType.Decimal, 18, "QtyUM1IV")
            .SqlParaAdd("@QtyUM2IV", SqlDbType.Decimal, 18, "QtyUM2IV")
            .SqlParaAdd("@AdjQty1", SqlDbType.Decimal, 18, "AdjQty1")
            .SqlParaAdd("@AdjQty2", SqlDbType.Decimal, 18, "AdjQty2")
            .SqlParaAdd("@SpeedMac", SqlDbType.Decimal, 18, "SpeedMac")
            .SqlParaAdd("@SpeedRoll", SqlDbType.Decimal, 18, "SpeedRoll")
            .SqlParaAdd("@HourRun", SqlDbType.Decimal, 18, "HourRun")
            .SqlParaAdd("@HourStop", SqlDbType.Decimal, 18, "HourStop")
            .SqlParaAdd("@YarnThrd", SqlDbType.Decimal, 18, "YarnThrd")
            .SqlParaAdd("@AdjNote", SqlDbType.NVarChar, 250, "AdjNote")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 250, "Remark")
            _vBol = .TableSave(Me.ItemData)
        End With

        Return _vBol

    End Function

    ''' <summary> 紡紗機資料儲存 </summary>
    ''' <returns></returns>
    Public Function YarnSave() As Boolean
        ' Only the keys, the login ID and MenuID are sent. Row values from ItemData are not passed
        ' here; only ItemSave sends them, under the same SessionID.
        Dim _vBol As Boolean

        With Welvotro.Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spDailyWorkYarn_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", Me.WorkEmp.Daily.SessionID)
            .SqlParaAdd("@MRowID", Me.WorkEmp.Daily.MRowID)
            .SqlParaAdd("@ModelID", Me.WorkEmp.Daily.ModelID)
            .SqlParaAdd("@ProdLineID", Me.WorkEmp.Daily.ProdLineID)
            .SqlParaAdd("@MachineID", Me.WorkEmp.Daily.MachineID)
            .SqlParaAdd("@ShiftSub", Me.WorkEmp.Daily.ShiftSub)
            .SqlParaAdd("@CreatorID", Welvotro.Libs.JS_Common.JS_LoginID)
            .SqlParaAdd("@MenuID", Me.MenuID)
            _vBol = .ExecNonTrans
        End With

        Return _vBol

    End Function

#End Region

End Class
