' Holds one master list and its detail lines for a planning screen, and moves both between the
' screen and the database through the shared JS_Common.JS_SVR object. Every server call follows
' the same order: set the command type and text, clear the parameters, add new ones, then run it,
' because the server object is shared and keeps the last call's settings. ListBind carries the
' master rows to bound controls, and ListPosition supplies the current row that every save,
' delete, print and detail call works on. DetailData is swapped for a new table by each load,
' fetch, calculation or import.
Imports System.Windows.Forms
Imports Welvotro.AP
Imports Welvotro.Libs

Public Class EM_clsMaster
    'ListData
    Public Property SessionID As String

    '0: Temp
    '1: Save
    '2: Save & Close.
    '3: Save & New
    Public Property iSave As Byte
    Public Property ListData As DataTable
    Public Property ListBind As BindingSource
    'DetailData
    Public Property DetailData As DataTable
    'SysData
    Public Property Trans As JS_clsTrans
    Public Property Code As New AD_clsTransCode

    ''' <summary>
    ''' The tables and binding source are created here, so ListCount and ListPosition can run before
    ''' anything has been loaded.
    ''' </summary>
    Public Sub New()
        ListBind = New BindingSource
        ListData = New DataTable
        DetailData = New DataTable

    End Sub

    'ListData
    Private Sub ListQuery(where As String, isTemp As Boolean)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spMaster_Find"

            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Where", where)

            If isTemp = True Then
                Dim tmpTable = .ReturnDataTable()
                ' A missing or empty result leaves the current row as it was.
                If tmpTable IsNot Nothing Then
                    If tmpTable.Rows.Count > 0 Then
                        JS_UpdateRow(tmpTable.Rows(0), ListPosition, "MRowID")
                    End If
                End If
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Public Sub ListLoad(where As String)
        ListQuery(where, False)
    End Sub
    ''' <summary>
    ''' Re-reads the current row after an edit so its server-computed fields show without reloading
    ''' the whole list.
    ''' </summary>
    Public Sub ListEdit()
        Dim rowList = ListPosition()
        Dim strWhere As String
        ' Quotes in the key are doubled because this value is pasted into SQL text rather than
        ' passed as a parameter; for example, an MRowID of a'b becomes 'a''b'.
        strWhere = " WHERE (M.MRowID='" & Replace(rowList("MRowID").ToString(), "'", "''") & "')"
        ListQuery(strWhere, True)
    End Sub
    'ListData
    Public Function ListAdd() As DataRow
        Dim rowList = ListData.NewRow
        ' Fills the new row's nulls before the defaults are set, so columns not set here do not
        ' stay DBNull.
        JS_FixNull(rowList)

        With rowList
            .Item("Periodic") = "M"
            .Item("PeriodID") = JS_PeriodID
            .Item("BranchID") = JS_BranchID
            ' iApp is 1 when the transaction uses approval and 3 when it does not.
            .Item("iApp") = IIf(Trans.IsApp = True, 1, 3)
            .Item("CreatorID") = JS_LoginID
        End With

        ListData.Rows.Add(rowList)
        ListBind.MoveLast()
        ListRead()
        Return rowList
    End Function
    ''' <summary>
    ''' Duplicates the current row as a new one. MasterID is emptied and iClosed is reset, while
    ''' MRowID is kept from the source row.
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim oldRow As DataRow = ListPosition()
        Dim rowList = ListData.NewRow
        JS_FixNull(rowList)
        JS_CopyRow(oldRow, rowList)

        With rowList
            .Item("MasterID") = ""
            .Item("BranchID") = JS_BranchID
            .Item("iApp") = IIf(Trans.IsApp = True, 1, 3)
            .Item("iClosed") = 0
            .Item("CreatorID") = JS_LoginID
        End With

        ListData.Rows.Add(rowList)
        ListBind.MoveLast()
        ListRead()
        Return rowList
    End Function
    'ListData
    Public Function ListDel() As Boolean
        Dim rowList = ListPosition()

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spMaster_Del"

            .SqlParaClear()
            .SqlParaAdd("@MenuID", Trans.TransID)
            .SqlParaAdd("@MRowID", rowList("MRowID"))

            Return .ExecNonTrans
        End With
    End Function
    'ListData
    Public Function ListSave() As Boolean
        Dim tmpTable As New DataTable
        Dim rowList = ListPosition()

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spMaster_Save"

            .SqlParaClear()
            .SqlParaAdd("@MRowID", rowList("MRowID"))
            .SqlParaAdd("@MasterID", rowList("MasterID"))
            .SqlParaAdd("@Memo1", rowList("Memo1"))
            .SqlParaAdd("@Memo2", rowList("Memo2"))
            .SqlParaAdd("@DepartID", rowList("DepartID"))

            .SqlParaAdd("@BranchID", rowList("BranchID"))
            .SqlParaAdd("@Periodic", rowList("Periodic"))
            .SqlParaAdd("@PeriodID", rowList("PeriodID"))
            .SqlParaAdd("@iApp", rowList("iApp"))
            .SqlParaAdd("@CreatorID", JS_LoginID)

            .SqlParaAdd("@iSave", iSave)

            ' Code and Trans settings are passed so the procedure can number MasterID itself when
            ' auto-numbering is on.
            .SqlParaAdd("@FixedID", Code.FixedID)
            .SqlParaAdd("@LenNo", Code.LenNo)
            .SqlParaAdd("@IsFront", Code.IsFront)
            .SqlParaAdd("@IsAutoID", Trans.IsAuto)

            .SqlParaAdd("@MenuID", Trans.TransID)
            .SqlParaAdd("@SessionID", SessionID)

            tmpTable = .ReturnDataTable()
        End With

        If tmpTable IsNot Nothing Then
            If tmpTable.Rows.Count > 0 Then
                rowList("MRowID") = tmpTable.Rows(0)("MRowID")
                rowList("MasterID") = tmpTable.Rows(0)("MasterID")
                ListRead()

                Return tmpTable.Rows(0)("IsReturn")
            End If
        End If
        Return False
    End Function
    ''' <summary>
    ''' Reports whether the current MasterID is already stored, but only in Save &amp; Close mode;
    ''' in every other mode it returns False without querying.
    ''' </summary>
    Public Function ListExists() As Boolean
        If iSave <> 2 Then
            Return False
        End If
        Dim rowList = ListPosition()
        Dim tmpTable As New DataTable

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT MasterID FROM EM_tblMaster WHERE (MasterID=@MasterID)"

            .SqlParaClear()
            .SqlParaAdd("@MasterID", rowList("MasterID"))

            tmpTable = .ReturnDataTable()

        End With

        If tmpTable IsNot Nothing Then
            If tmpTable.Rows.Count > 0 Then
                Return True
            End If
        End If

        Return False
    End Function

    'ListData
    Public Function ListPosition() As DataRow
        If ListBind.Position < 0 Then
            ListPosition = ListData.NewRow
            JS_FixNull(ListPosition)
        Else
            ListPosition = CType(ListBind.Current, DataRowView).Row
            ' A deleted or detached current row is cleared by AcceptChanges, and the lookup is
            ' repeated on the updated list.
            If ListPosition.RowState = DataRowState.Deleted Or ListPosition.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                ListPosition = ListPosition()
            End If
        End If
    End Function
    'ListData
    Public Sub ListRead()
        Dim _Bind As Binding
        ListBind.EndEdit()
        For Each _Bind In ListBind.CurrencyManager.Bindings
            _Bind.ReadValue()
        Next
    End Sub

    'ListData
    Public Sub ListWrite()
        Dim _Bind As Binding
        ListBind.EndEdit()
        For Each _Bind In ListBind.CurrencyManager.Bindings
            _Bind.WriteValue()
        Next
    End Sub
    'ListData
    Public Function ListCount() As Integer
        If ListBind Is Nothing Then
            Return 0
        Else
            Return ListBind.Count
        End If
    End Function

    'ListData
    Public Sub ListPrint()
        If RunSP() = False Then
            Exit Sub
        End If

        Dim rowList = ListPosition()
        Dim tmpPara As New JS_ParaFR

        With tmpPara
            .MenuID = Trans.TransID
            ' The report is chosen by transaction and period type; for example, a TransID of EM01
            ' with Periodic M gives EM01.M.
            .ReportID = Trans.TransID & "." & rowList("Periodic")
            .MRowID = rowList("MRowID")
            .EntryID = rowList("MasterID")
            .SessionID = SessionID
        End With

        FR.FR_MenuFR.ReportShow(tmpPara)
    End Sub
    Private Function RunSP() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_prtMaster"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OutputName", JS_OutputName)

            Return .ExecNonTrans
        End With
    End Function

    'DetailData
    Public Sub DetailLoad()
        Dim rowList = ListPosition()

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spMasterDetail_Load"

            .SqlParaClear()
            .SqlParaAdd("@MRowID", rowList("MRowID"))
            .SqlParaAdd("@IsTemp", 0)

            DetailData = .ReturnDataTable
        End With
    End Sub
    'DetailData
    Public Function DetailSave() As Boolean
        For i = 0 To DetailData.Rows.Count - 1
            If DetailData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If DetailData.Rows(i).RowState = DataRowState.Unchanged Then DetailData.Rows(i).SetAdded()
            DetailData.Rows(i).EndEdit()
        Next

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spMasterDetail_Save"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)

            ' These parameters take their values from the named columns of each row when the table
            ' is saved.
            .SqlParaAdd("@MachineID", SqlDbType.VarChar, 20, "MachineID")
            .SqlParaAdd("@WorkID", SqlDbType.VarChar, 10, "WorkID")
            .SqlParaAdd("@PlanDate", SqlDbType.Date, 18, "PlanDate")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 250, "Remark")

            Return .TableSave(DetailData)
        End With
    End Function
    ''' <summary>
    ''' Adds a line dated today, with iMonth set to that date's month; a current date in March gives
    ''' iMonth 3.
    ''' </summary>
    Public Function DetailNew() As DataRow
        Dim rowDetail = DetailData.NewRow
        JS_FixNull(rowDetail)

        With rowDetail
            .Item("PlanDate") = JS_CurrentDate
            .Item("iMonth") = JS_CurrentDate.Month
        End With

        DetailData.Rows.Add(rowDetail)
        Return rowDetail
    End Function
    'DetailData
    Public Sub Detail_Get(_Para As JS_ParaFR)
        Dim rowList = ListPosition()

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spMasterDetail_Get"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", _Para.SessionID)
            .SqlParaAdd("@DepartID", rowList("DepartID"))

            ' The fields of _Para are reused under other names here: ProductID is sent as the
            ' category, ItemGrpID as the model and ItemID as the machine.
            .SqlParaAdd("@MacCateID", _Para.ProductID)
            .SqlParaAdd("@ModelID", _Para.ItemGrpID)
            .SqlParaAdd("@MachineID", _Para.ItemID)

            .SqlParaAdd("@Periodic", rowList("Periodic"))
            .SqlParaAdd("@PeriodID", rowList("PeriodID"))

            DetailData = .ReturnDataTable
        End With
    End Sub
    'DetailData
    Public Sub Detail_Calc(_Para As JS_ParaFR)
        Dim rowList = ListPosition()

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spMasterDetail_Calc"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", _Para.SessionID)
            .SqlParaAdd("@DepartID", rowList("DepartID"))

            .SqlParaAdd("@MacCateID", _Para.ProductID)
            .SqlParaAdd("@ModelID", _Para.ItemGrpID)
            .SqlParaAdd("@MachineID", _Para.ItemID)

            .SqlParaAdd("@Periodic", rowList("Periodic"))
            .SqlParaAdd("@PeriodID", rowList("PeriodID"))

            DetailData = .ReturnDataTable
        End With
    End Sub
    'DetailData
    Public Sub Detail_Excel()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spMasterDetail_Imp"

            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)

            DetailData = .ReturnDataTable
        End With
    End Sub

End Class
