' Keeps an employee list in a DataTable that is shown through a BindingSource, and talks to the
' database through the shared JS_Common.JS_SVR object for loading, refreshing one row, saving,
' deleting, checking references and duplicate IDs, storing avatars and running imports. Nearly
' every method starts from ListPosition, which gives the bound current row, or a blank unattached
' row when the list is empty. Because JS_SVR is shared, each call sets the command type and text
' and clears the parameters before adding its own. ListRead and ListWrite move values between the
' bound controls and the row.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.SVR
Imports System.IO

Public Class HR_clsEmpList
    Public Property SessionID As String
    Public Property MenuID As String
    Public Property iSave As Byte

    ''' <summary>
    ''' ListLoad and Excel_Emp replace this table with a new one, so each of them must point
    ''' ListBind.DataSource at the new table again.
    ''' </summary>
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource

    Public Sub New()
        ListData = New DataTable
        ListBind = New BindingSource
    End Sub
    Private Sub ListQuery(where As String, isTemp As Boolean)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpList_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@IsAllow", True)
            .SqlParaAdd("@Where", where)
            If isTemp = True Then
                Dim ar = .ReturnDataTable
                If ar IsNot Nothing AndAlso ar.Rows.Count > 0 Then
                    ' If the query returns no rows, the current row is left untouched.
                    JS_Data.JS_UpdateRow(ar.Rows(0), ListPosition, "EmpRowID")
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
    Public Sub ListEdit()
        Dim dr = ListPosition()
        ' Quotes are doubled so the key stays inside the SQL literal: a value of 12'3 becomes
        ' '12''3'.
        Dim where As String = " WHERE (E.EmpRowID='" & Replace(dr.Item("EmpRowID").ToString(), "'", "''") & "')"
        ListQuery(where, True)
    End Sub
    ''' <summary>
    ''' The new row exists only in ListData until ListSave sends it. MoveLast makes it the current
    ''' row, and ListRead then shows its defaults in the bound controls.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim iRow As DataRow = ListData.NewRow
        ' JS_FixNull runs first so the date, creator and branch values assigned next are not
        ' overwritten.
        JS_Data.JS_FixNull(iRow)
        With iRow
            .Item("EnterDate") = JS_Common.JS_CurrentDate
            .Item("JoinDate") = JS_Common.JS_CurrentDate
            .Item("InsurDate") = JS_Common.JS_CurrentDate
            .Item("BirthDay") = JS_Common.JS_CurrentDate
            .Item("IDDate") = JS_Common.JS_CurrentDate
            .Item("CreatorID") = JS_Common.JS_LoginID
            .Item("BranchID3") = JS_Common.JS_BranchID

        End With
        ListData.Rows.Add(iRow)
        ListBind.MoveLast()
        ListRead()
        Return iRow
    End Function

    ''' <summary>
    ''' Deletes only on the server and returns what ExecNonTrans reports. The row stays in ListData
    ''' until the list is reloaded or the row is removed.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim dr = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpList_Del"
            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", dr.Item("EmpRowID"))
            Return .ExecNonTrans()
        End With
    End Function

    ''' <summary>
    ''' Sends the current row's fields and expects one result row holding EmpRowID and IsReturn. The
    ''' returned EmpRowID is written back into the row, so a row created by ListAdd gets its server
    ''' key, and later calls such as ListEdit, ListDel and AvatarSave then target the stored record.
    ''' With no result row it returns False and the row is unchanged. ListSave reads the row itself,
    ''' not the controls.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim dr = ListPosition()
        Dim iTable As New DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpList_Save"
            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", dr.Item("EmpRowID"))
            .SqlParaAdd("@EmpID", dr.Item("EmpID"))
            .SqlParaAdd("@EmpName", dr.Item("EmpName"))
            .SqlParaAdd("@EnterDate", dr.Item("EnterDate"))

            .SqlParaAdd("@JoinDate", dr.Item("JoinDate"))
            .SqlParaAdd("@InsurDate", dr.Item("InsurDate"))
            .SqlParaAdd("@BirthDay", dr.Item("BirthDay"))
            .SqlParaAdd("@BirthPlaceID", dr.Item("BirthPlaceID"))


            .SqlParaAdd("@PermanentAddr", dr.Item("PermanentAddr"))

            .SqlParaAdd("@TaxCode", dr.Item("TaxCode"))
            .SqlParaAdd("@InsurCode", dr.Item("InsurCode"))
            .SqlParaAdd("@IDCard", dr.Item("IDCard"))
            .SqlParaAdd("@IDDate", dr.Item("IDDate"))
            .SqlParaAdd("@IDPlace", dr.Item("IDPlace"))

            .SqlParaAdd("@SexID", dr.Item("SexID"))
            .SqlParaAdd("@AcademicID", dr.Item("AcademicID"))
            .SqlParaAdd("@MaritalID", dr.Item("MaritalID"))
            .SqlParaAdd("@ReligionID", dr.Item("ReligionID"))
            .SqlParaAdd("@EthnicID", dr.Item("EthnicID"))
            .SqlParaAdd("@NationID", dr.Item("NationID"))

            .SqlParaAdd("@P_Mobile", dr.Item("P_Mobile"))
            .SqlParaAdd("@P_Email", dr.Item("P_Email"))
            .SqlParaAdd("@P_Facebook", dr.Item("P_Facebook"))
            .SqlParaAdd("@O_Tel", dr.Item("O_Tel"))
            .SqlParaAdd("@O_Email", dr.Item("O_Email"))

            .SqlParaAdd("@Health", dr.Item("Health"))
            .SqlParaAdd("@Height", dr.Item("Height"))
            .SqlParaAdd("@Weight", dr.Item("Weight"))
            .SqlParaAdd("@SizeShirt", dr.Item("SizeShirt"))
            .SqlParaAdd("@SizeTrousers", dr.Item("SizeTrousers"))
            .SqlParaAdd("@SizeShoes", dr.Item("SizeShoes"))
            .SqlParaAdd("@Introducedby", dr.Item("Introducedby"))
            .SqlParaAdd("@Remark", dr.Item("Remark"))
            ' The creator is always the current login, not the row's own CreatorID value.
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@iSave", Me.iSave)
            iTable = .ReturnDataTable
        End With

        If iTable IsNot Nothing AndAlso iTable.Rows.Count > 0 Then
            dr.Item("EmpRowID") = iTable.Rows(0).Item("EmpRowID")
            ListRead()
            ' IsReturn is converted implicitly to the Boolean result.
            Return iTable.Rows(0).Item("IsReturn")
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Proposes the next EmpID from the most recently created record. If that ID is numeric, one is
    ''' added and the result is formatted to the old width. For example, "00041" becomes 42, which
    ''' JS_Num2Text formats with a length of 5. A non-numeric ID or an empty table gives "".
    ''' </summary>
    Public Function ListGetID() As String
        Dim iResult As String = ""

        Dim dr = ListPosition()

        Dim ar As New DataTable

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text

            .SqlText = "SELECT TOP(1) EmpID FROM HR_tblEmpList ORDER BY CreatedDate DESC"
            .SqlParaClear()
            ar = .ReturnDataTable
        End With
        If ar IsNot Nothing AndAlso ar.Rows.Count > 0 Then
            Dim c As String = ar.Rows(0).Item("EmpID")
            If IsNumeric(c) Then
                Dim iTemp As String = CLng(c) + 1
                iResult = JS_Funs.JS_Num2Text(iTemp, c.Length)
            End If

        End If

        Return iResult
    End Function

    ''' <summary>
    ''' Returns True when HR_spEmpList_Ref reports a RefCounted above zero. The first result row is
    ''' read directly, so the procedure must return a row.
    ''' </summary>
    Public Function ListRef() As Boolean
        Dim dr = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpList_Ref"
            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", dr.Item("EmpRowID"))
            Dim ar = .ReturnDataTable
            If ar.Rows(0).Item("RefCounted") > 0 Then
                Return True
            Else
                Return False
            End If
        End With
    End Function
    ' kiem tra cong nhan da ton tai
    Public Function ListExists() As Boolean
        Dim dr = ListPosition()

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            ' Excluding the row's own EmpRowID stops an edited employee from matching itself, so
            ' only another record with the same EmpID counts.
            .SqlText = "SELECT EmpID FROM HR_tblEmpList WHERE ((EmpID = @EmpID) AND (EmpRowID <> @EmpRowID))"
            .SqlParaClear()
            .SqlParaAdd("@EmpID", dr.Item("EmpID"))
            .SqlParaAdd("@EmpRowID", dr.Item("EmpRowID"))

            Dim ar = .ReturnDataTable
            If ar IsNot Nothing AndAlso ar.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        End With

    End Function
    Public Function AvatarSave(_Avatar As Image, _IsDel As Boolean) As Boolean
        Dim dr As DataRow = ListPosition()
        Dim _avatarByte() As Byte = Nothing
        If _IsDel = False AndAlso _Avatar IsNot Nothing Then _avatarByte = JS_Funs.JS_File2Byte(_Avatar)

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpPic_Save"
            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", dr.Item("EmpRowID"))
            .SqlParaAdd("@Avatar", IIf(_avatarByte Is Nothing, SqlTypes.SqlBinary.Null, _avatarByte))
            .SqlParaAdd("@IsDel", _IsDel)
            Return .ExecNonTrans
        End With
    End Function
    ''' <summary>
    ''' Returns a stream made from the stored Avatar bytes. It returns Nothing when there is no
    ''' result row or the column is DBNull.
    ''' </summary>
    Public Function AvatarGet() As Stream
        Dim dr = ListPosition()

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpPic_Get"
            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", dr.Item("EmpRowID"))
            Dim ar = .ReturnDataTable
            If ar IsNot Nothing AndAlso ar.Rows.Count > 0 Then
                If ar.Rows(0).Item("Avatar") IsNot DBNull.Value Then
                    Return JS_Funs.JS_Byte2Stream(ar.Rows(0).Item("Avatar"))
                End If
            End If
        End With
        Return Nothing
    End Function

#Region "Common"
    ''' <summary>
    ''' A negative Position means the binding has no rows. The blank row returned then is not added
    ''' to ListData, so its EmpRowID identifies no stored employee.
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim iRow As DataRow

        If ListBind.Position < 0 Then
            iRow = ListData.NewRow()
            JS_Data.JS_FixNull(iRow)
            Return iRow
        End If
        iRow = CType(ListBind.Current, DataRowView).Row
        ' A current row that is deleted or detached has no readable values. AcceptChanges commits
        ' every pending change in the table, which drops deleted rows and marks all others
        ' unchanged. The method then calls itself to pick up the row that is now current.
        If iRow.RowState = DataRowState.Deleted OrElse iRow.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            iRow = ListPosition()
        End If
        Return iRow
    End Function

    ''' <summary>
    ''' EndEdit commits any pending edit first. ReadValue then refreshes every control bound through
    ''' this source from the row.
    ''' </summary>
    Public Sub ListRead()
        ListBind.EndEdit()
        For Each binding As Binding In ListBind.CurrencyManager.Bindings
            binding.ReadValue()
        Next
    End Sub

    ''' <summary>
    ''' The reverse of ListRead: each bound control pushes its displayed value into the row.
    ''' </summary>
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each binding As Binding In ListBind.CurrencyManager.Bindings
            binding.WriteValue()
        Next
    End Sub

    ''' <summary>
    ''' ListBind is a settable property, so it can be Nothing. In that case the count is 0.
    ''' </summary>
    Public Function ListCount() As Integer
        If ListBind Is Nothing Then
            Return 0
        Else
            Return ListBind.Count
        End If
    End Function
    ''' <summary>
    ''' Opens the report form modally for the current employee. Using disposes the form once the
    ''' dialog closes.
    ''' </summary>
    Public Sub ListPrint()
        Dim dr = ListPosition()
        Using f As New HR_prtEmpList()
            With f
                .SessionID = SessionID
                .EmpRowID = dr.Item("EmpRowID")
                .ShowDialog()
            End With
        End Using
    End Sub
#End Region

#Region "Excel"
    ''' <summary>
    ''' Runs the employee import for the file named by JS_OutputName. The procedure returns the
    ''' imported list, which takes the place of the current list.
    ''' </summary>
    Public Sub Excel_Emp()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpList_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)

            ' The import result replaces ListData, so ListBind is pointed at the new table as in ListLoad.
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub

    Public Sub Excel_Job()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpJob_Imp"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            .ExecNonTrans()
        End With
    End Sub
    Public Sub Excel_Contract()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpContract_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .ExecNonTrans()
        End With
    End Sub
    Public Sub Excel_Salary()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpSalary_Imp"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            .ExecNonTrans()
        End With
    End Sub
    ''' <summary>
    ''' Only the output name is sent. No user ID is passed to this procedure.
    ''' </summary>
    Public Sub Excel_SalaryA()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpSalaryA_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            .ExecNonTrans()
        End With
    End Sub
    Public Sub Excel_Punish()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpPunish_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .ExecNonTrans()
        End With
    End Sub
    Public Sub Excel_Addr()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpAddr_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .ExecNonTrans()
        End With
    End Sub
    Public Sub Excel_Bank()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpBank_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .ExecNonTrans()
        End With
    End Sub

    Public Sub Excel_Family()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpFamily_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .ExecNonTrans()
        End With
    End Sub
    Public Sub Excel_Quit()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpQuit_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .ExecNonTrans()
        End With
    End Sub
#End Region
End Class
