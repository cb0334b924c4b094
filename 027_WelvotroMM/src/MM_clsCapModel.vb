' Loads a list of models into a bound table, then loads, copies, deletes and saves capacity rows
' for whichever model is current in that binding. ModelLoad has to run first, because every
' capacity method reads the model ID through ModelPosition, which follows BindModel's current
' position. Capacity rows land in DataCap. TmpSave sends them to a temp save procedure with
' SessionID, and CapSave then sends the same SessionID with the model ID to the final save
' procedure. All calls go through the shared JS_Common.JS_Svr object, so each method clears its
' parameters and sets its command type and text before running.
Imports System.Data.SqlClient
Imports Welvotro.Libs
Imports SV = Welvotro
Imports Welvotro.Svr

Public Class MM_clsCapModel
    Public Property MenuID As String
    Public Property SessionID As String
    ''' <summary>
    ''' Replaced on each ModelLoad; BindModel is pointed at it, so the binding's position decides
    ''' which model the capacity methods use.
    ''' </summary>
    Public Property DataModel As DataTable
    Public Property BindModel As BindingSource = New BindingSource
    'Cap
    Public Property DataCap As DataTable

#Region "Model"
    Public Sub ModelLoad()
        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spCapModel_List"
            .SqlParaClear()

            DataModel = .ReturnDataTable
            BindModel.DataSource = DataModel
        End With
    End Sub

    ''' <summary>
    ''' Returns the model row under the binding's current position. With no position (-1, as on an
    ''' empty list) it returns a new row of DataModel that is never added to the table.
    ''' </summary>
    Public Function ModelPosition() As DataRow
        If Me.BindModel.Position < 0 Then
            ModelPosition = DataModel.NewRow
            SV.Libs.JS_FixNull(ModelPosition)
            Exit Function
        End If

        With DataModel
            ModelPosition = CType(Me.BindModel.Current, DataRowView).Row

            ' A deleted or detached row can't serve as the current model. Pending changes are
            ' accepted, which drops deleted rows from DataModel, and the lookup runs again on
            ' whatever position the binding then holds.
            If ModelPosition.RowState = DataRowState.Deleted OrElse
                ModelPosition.RowState = DataRowState.Detached Then
                .AcceptChanges()
                ModelPosition = Me.ModelPosition
                Exit Function
            End If
        End With
    End Function

    'Cap
    Public Sub CapLoad()
        Dim dr As DataRow
        dr = Me.ModelPosition

        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spCapModel_Load"
            .SqlParaClear()
            ' Replaces DataCap with the rows for the current model; CapGet and CapCopy replace it
            ' the same way, so unsaved edits in the old DataCap are lost.
            .SqlParaAdd("@ModelID", dr("ModelID"))
            .SqlParaAdd("@IsTemp", 0)

            DataCap = .ReturnDataTable
        End With
    End Sub

    Public Sub CapGet()
        Dim dr As DataRow
        dr = Me.ModelPosition

        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spCapModel_Get"
            .SqlParaClear()
            .SqlParaAdd("@ModelID", dr("ModelID"))

            DataCap = .ReturnDataTable
        End With
    End Sub

    Public Sub CapCopy(ByVal modelID1 As String)
        Dim dr As DataRow
        dr = Me.ModelPosition

        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spCapModel_Copy"
            .SqlParaClear()
            ' The given modelID1 goes as @ModelID1 and the current model as @ModelID2; the
            ' returned rows become DataCap.
            .SqlParaAdd("@ModelID1", modelID1)
            .SqlParaAdd("@ModelID2", dr("ModelID"))

            DataCap = .ReturnDataTable
        End With
    End Sub

    Public Function CapDel() As Boolean
        Dim dr As DataRow
        dr = Me.ModelPosition

        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spCapModel_Del"
            .SqlParaClear()
            .SqlParaAdd("@ModelID", dr("ModelID"))

            ' The login and menu IDs go with the delete, as they do in CapSave.
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)

            Return .ExecNonTrans
        End With
    End Function

    Public Function TmpSave() As Boolean
        Dim iRow As Integer

        ' Every row that isn't deleted and is still Unchanged is marked Added, so the table save
        ' sends the whole grid rather than only edited rows; rows already Added or Modified keep
        ' their state.
        For iRow = 0 To DataCap.Rows.Count - 1
            With DataCap.Rows(iRow)
                If .RowState = DataRowState.Deleted Then Continue For

                If .RowState = DataRowState.Unchanged Then .SetAdded()
                .EndEdit()
            End With
        Next

        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spCapTmp_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' In this overload the last argument names a DataCap column, unlike the fixed
            ' @SessionID value.
            .SqlParaAdd("@ModelID", SqlDbType.VarChar, 25, "ModelID")

            .SqlParaAdd("@ItemPlanID", SqlDbType.VarChar, 25, "ItemPlanID")
            .SqlParaAdd("@Cap1Mac1h", SqlDbType.Decimal, 18, "Cap1Mac1h")

            Return .TableSave(DataCap)
        End With
    End Function

    ''' <summary>
    ''' Sends the same SessionID that TmpSave used, together with the current model, so it pairs
    ''' with an earlier TmpSave call.
    ''' </summary>
    Public Function CapSave() As Boolean
        Dim dr As DataRow
        dr = Me.ModelPosition

        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spCapModel_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@ModelID", dr("ModelID"))

            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)

            Return .ExecNonTrans
        End With
    End Function

#End Region
End Class
