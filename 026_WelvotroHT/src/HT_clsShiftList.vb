' Manages a list of shift records held in ListData, shown through ListBind, and kept in step with
' the database through HT_spShiftList stored procedures run on JS_SVR. ListLoad and ListExcel
' replace the whole table, while ListEdit reloads only the current row in place. ListAdd,
' ListCopy, ListDel and ListSave act on the row that ListPosition returns. ListRead and ListWrite
' move values between bound controls and that row. ListExists and ListRef check the database
' before an insert or a delete.
Imports Welvotro.Libs
Imports System.Windows.Forms

Public Class HT_clsShiftList
    '=======================================================================================
    '====資料表設定
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource
    Public Property iSave As Byte
    Public Property MenuID As String

    ''' <summary>
    ''' With isTemp False, the result replaces ListData and rebinds it. With isTemp True, only the
    ''' first returned row is passed to JS_UpdateRow with the current row, keyed on ShiftID, so the
    ''' table and binding position stay as they are. An empty result changes nothing.
    ''' </summary>
    Private Sub ListQuery(ByVal where As String, ByVal isTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spShiftList_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", where)
            If isTemp Then
                Dim theData = .ReturnDataTable
                If theData IsNot Nothing AndAlso theData.Rows.Count > 0 Then
                    JS_UpdateRow(theData.Rows(0), ListPosition, "ShiftID")
                End If
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Public Sub ListLoad(ByVal where As String)
        ListQuery(where, False)
    End Sub
    Public Sub ListEdit()
        Dim theRow = ListPosition()
        ' Builds a where clause for the current ShiftID, doubling single quotes so the value stays
        ' inside the literal.
        Dim strWhere As String = " WHERE (ShiftID='" & Convert.ToString(theRow("ShiftID")).Replace("'", "''") & "')"
        ListQuery(strWhere, True)
    End Sub
    Public Function ListAdd() As DataRow
        ' JS_FixNull runs on the new row before defaults are set, so any column not listed below
        ' keeps whatever it leaves there.
        Dim newRow = ListData.NewRow
        JS_FixNull(newRow)
        With newRow
            ' Today is the date with a midnight time, so all four times start at 00:00 of the
            ' current day.
            .Item("Time1") = Today
            .Item("Time2") = Today
            .Item("Time3") = Today
            .Item("Time4") = Today
            .Item("iOT") = 1
            .Item("iShift") = 1
            .Item("IsDayStd") = 1
            .Item("IsDayInsur") = 1
            .Item("IsDayOff") = 1
            .Item("IsDayAvg") = 1
            .Item("IsBonus") = 1
            .Item("IsBsc") = 1
        End With
        ListData.Rows.Add(newRow)
        ' Moves the binding to the last item so that ListPosition, and therefore ListSave, works
        ' on the row just added.
        ListBind.MoveLast()

        Return newRow
    End Function
    Public Function ListCopy() As DataRow
        Dim newRow = JS_CopyRow(ListData, ListBind.Position)
        ' The copy is reset to IsLocked 0 whatever the source row held.
        newRow("IsLocked") = 0
        ListBind.MoveLast()

        Return newRow
    End Function
    Public Function ListDel() As Boolean
        Dim currRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spShiftList_Del"
            .SqlParaClear()
            .SqlParaAdd("@ShiftID", currRow("ShiftID"))
            .SqlParaAdd("@MenuID", MenuID)
            ' Returns the result of ExecNonTrans as the success flag.
            Return .ExecNonTrans()
        End With
    End Function
    Public Function ListSave() As Boolean
        Dim currRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spShiftList_Save"
            .SqlParaClear()
            ' Sends every column of the current row, plus the login, the menu and iSave. A row
            ' from ListPosition with no selection sends the JS_FixNull values.
            .SqlParaAdd("@ShiftID", currRow("ShiftID"))
            .SqlParaAdd("@ShiftName1", currRow("ShiftName1"))
            .SqlParaAdd("@ShiftName2", currRow("ShiftName2"))
            .SqlParaAdd("@ShiftWork", currRow("ShiftWork"))
            .SqlParaAdd("@ShiftHour", currRow("ShiftHour"))
            .SqlParaAdd("@Time1", currRow("Time1"))
            .SqlParaAdd("@Time2", currRow("Time2"))
            .SqlParaAdd("@Time3", currRow("Time3"))
            .SqlParaAdd("@Time4", currRow("Time4"))
            .SqlParaAdd("@ONHour", currRow("ONHour"))
            .SqlParaAdd("@ONTime1", currRow("ONTime1"))
            .SqlParaAdd("@ONTime2", currRow("ONTime2"))
            .SqlParaAdd("@Factor1", currRow("Factor1"))
            .SqlParaAdd("@Factor2", currRow("Factor2"))
            .SqlParaAdd("@Factor3", currRow("Factor3"))
            .SqlParaAdd("@Factor4", currRow("Factor4"))
            .SqlParaAdd("@PIT1", currRow("PIT1"))
            .SqlParaAdd("@PIT2", currRow("PIT2"))
            .SqlParaAdd("@PIT3", currRow("PIT3"))
            .SqlParaAdd("@PIT4", currRow("PIT4"))
            .SqlParaAdd("@iSalary1", currRow("iSalary1"))
            .SqlParaAdd("@iSalary2", currRow("iSalary2"))
            .SqlParaAdd("@iSalary3", currRow("iSalary3"))
            .SqlParaAdd("@iShift", currRow("iShift"))
            .SqlParaAdd("@iOT", currRow("iOT"))
            .SqlParaAdd("@iRelax", currRow("iRelax"))
            .SqlParaAdd("@CheckIn1", currRow("CheckIn1"))
            .SqlParaAdd("@CheckIn2", currRow("CheckIn2"))
            .SqlParaAdd("@CheckOut1", currRow("CheckOut1"))
            .SqlParaAdd("@CheckOut2", currRow("CheckOut2"))
            .SqlParaAdd("@IsDayStd", currRow("IsDayStd"))
            .SqlParaAdd("@IsDayInsur", currRow("IsDayInsur"))
            .SqlParaAdd("@IsDayOff", currRow("IsDayOff"))
            .SqlParaAdd("@IsDayAvg", currRow("IsDayAvg"))
            .SqlParaAdd("@IsBonus", currRow("IsBonus"))
            .SqlParaAdd("@IsBsc", currRow("IsBsc"))
            .SqlParaAdd("@IsLocked", currRow("IsLocked"))
            .SqlParaAdd("@Symbol", currRow("Symbol"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@iSave", iSave)

            Return .ExecNonTrans
        End With
    End Function
    Public Sub ListExcel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spShiftList_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub
    Public Function ListRef() As Boolean
        Dim currRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spShiftList_Ref"
            .SqlParaClear()
            .SqlParaAdd("@ShiftID", currRow("ShiftID"))
            Dim chkData = .ReturnDataTable
            ' Returns True when the procedure's first row reports RefCounted above zero, so
            ' callers can refuse the delete.
            If chkData.Rows(0)("RefCounted") > 0 Then '如果已經使用過,就不能刪除
                Return True
            Else
                Return False
            End If
        End With
    End Function
    Public Function ListExists() As Boolean
        If iSave <> 2 Then Return False
        ' Writes control values into the row first, so the ShiftID checked is the one currently
        ' typed, not the last committed one.
        ListWrite()
        Dim currRow = ListPosition()

        Dim chkData As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT ShiftID FROM HT_tblShiftList WHERE (ShiftID=@ShiftID)"
            .SqlParaClear()
            .SqlParaAdd("@ShiftID", currRow("ShiftID"))
            chkData = .ReturnDataTable()
        End With

        If chkData IsNot Nothing AndAlso chkData.Rows.Count > 0 Then   '如果已經存在,就不能新增
            Return True
        Else
            Return False
        End If
    End Function
    Public Sub ListRead()
        ' EndEdit commits any pending edit before each binding reloads its control from the data
        ' source.
        ListBind.EndEdit()
        For Each theBind As Binding In ListBind.CurrencyManager.Bindings
            theBind.ReadValue()
        Next
    End Sub
    Public Sub ListWrite()
        ListBind.EndEdit()
        ' Pushes each bound control's value into the current row, the reverse of ListRead.
        For Each theBind As Binding In ListBind.CurrencyManager.Bindings
            theBind.WriteValue()
        Next
    End Sub
    Public Function ListPosition() As DataRow
        ' With no current item, a new row carrying JS_FixNull values is returned. It is never
        ' added to ListData, so callers get a row even from an empty list.
        If ListBind.Position < 0 Then
            ListPosition = ListData.NewRow
            JS_FixNull(ListPosition)
        Else
            ListPosition = CType(ListBind.Current, DataRowView).Row
            If ListPosition.RowState = DataRowState.Deleted OrElse ListPosition.RowState = DataRowState.Detached Then
                ' AcceptChanges removes rows marked deleted from the table, and the call repeats
                ' to pick up whatever item is now current.
                ListData.AcceptChanges()
                ListPosition = ListPosition()
            End If
        End If
    End Function
    Public Function ListCount() As Integer
        ' Returns 0 rather than failing when no table has been assigned.
        If ListData Is Nothing Then
            Return 0
        Else
            Return ListData.Rows.Count
        End If
    End Function
    ''' <summary> 列印 </summary>
    Public Sub ListPrint()
        Dim para = New JS_ParaFR
        With para
            ' Print parameters carry only the report ID "HTS".
            .ReportID = "HTS"
        End With

        FR.FR_MenuFR.ReportShow(para)
    End Sub
End Class
