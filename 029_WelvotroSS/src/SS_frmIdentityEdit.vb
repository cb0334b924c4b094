' Edits one identity record passed in through SelectedRow. On load it binds each lookup, combo and
' employee picker to shared tables or filtered database queries, then copies the row's columns
' into the editors. Clicking Save runs BefSave, then Save, which passes every editor value to the
' stored procedure SS_spIdentityList_Edit. Success sets DialogResult to OK; any failure re-enables
' the action bar buttons. SelectedRow must be set before the form loads, because Me_Load and
' BefSave read it.
Imports Welvotro.CL
Imports Welvotro.Libs

Public Class SS_frmIdentityEdit
    Public Property SelectedRow As DataRow
    Private Sub IniForm()
        Dim cAbc = New CL_slkItemAbc With {.Search = slkAbcID}
        cAbc.DataSet(JS_dtAbc.Copy)
        'cmbStoreID 
        Dim cCmb = New CL_cmbStoreList
        ' Keeps only stores whose iStore is not 2, 3, 4 or 9. For example, a row with iStore 1 is
        ' kept and one with 9 is dropped. The Byte value widens to Integer for the Contains check.
        Dim dtCmb = From row In JS_dtStore Where Not {CInt(2), 3, 4, 9}.Contains(row.Field(Of Byte)("iStore")) Select row
        With cCmb
            .IsAllow = True
            .Combo = cmbStoreID
            ' The filtered query is turned back into a table before it is bound to the combo.
            .DataSet(JS_Data.JS_Linq2Table(dtCmb, JS_dtStore))
        End With
        'slkContNo
        Dim cProd = New SS_slkContList With {.Search = slkContNo, .Where = " WHERE (IsClosed=0)"}
        cProd.DataLoad()
        'slkMachineID
        Dim cMachine = New EM_slkMachine With {.Search = slkMachineID, .Where = " WHERE ((IsLocked=0) AND (IsCap=1))"}
        cMachine.DataLoad()
        'slkMachineID2 
        Dim cMachine2 = New EM_slkMachine With {.Search = slkMachineID2, .Where = " WHERE ((IsLocked=0) AND (IsCap=1))"}
        cMachine2.DataLoad()
        'slkLocalID
        Dim cLocal = New CL_slkLocalList With {.Search = slkLocalID}
        cLocal.DataSet(JS_dtLocal.Copy)
        'slkEmp1ID,2,3,4
        'slkEmp1ID
        Dim cEmp1 = New HR_slkEmp2List With {.Search = slkEmp1ID, .Where = " WHERE (E.IsQuited=0)"}
        cEmp1.DataSet(JS_dtEmp2)
        'slkEmp2ID
        Dim cEmp2 = New HR_slkEmp2List With {.Search = slkEmp2ID, .Where = " WHERE (IsQuited=0)"}
        cEmp2.DataSet(JS_dtEmp2)
        'slkEmp3ID
        Dim cEmp3 = New HR_slkEmp2List With {.Search = slkEmp3ID, .Where = " WHERE (IsQuited=0)"}
        cEmp3.DataSet(JS_dtEmp2)
        'slkEmp4ID
        Dim cEmp4 = New HR_slkEmp2List With {.Search = slkEmp4ID, .Where = " WHERE (IsQuited=0)"}
        cEmp4.DataSet(JS_dtEmp2)
    End Sub
#Region "Save"
    Private Sub SaveEnable()
        With JS_ActionBar1
            .SaveEnable = True
            .CloseEnable = True
        End With
    End Sub
    ''' <summary>
    ''' Every check runs without stopping at the first failure, so all invalid controls are marked
    ''' together. The store is always required. The rest depend on the selected store or on
    ''' SelectedRow.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        BefSave = True
        If JS_ErrorValidate(cmbStoreID, "") Then BefSave = False
        ' With no store selected, IsLocal falls back to 0, so the local is not required.
        If CBool(cmbStoreID.GetColumnValue("IsLocal", 0)) Then
            If JS_ErrorValidate(slkLocalID, "") Then BefSave = False
        End If
        If CBool(SelectedRow("IsAbc")) Then
            If JS_ErrorValidate(slkAbcID, "") Then BefSave = False
        End If
        ' Only MF and OF transactions need a shift, and it must be one of the four listed codes.
        If {"MF", "OF"}.Contains(CStr(SelectedRow("TransID"))) Then
            If Not {"1N1", "1N2", "2D1", "2D2"}.Contains(CStr(optShift.EditValue)) Then
                JS_ErrorPro.SetError(optShift, "Anh/Chị chưa chọn ca SX")
                BefSave = False
            End If
        End If
        If Not BefSave Then SaveEnable()
    End Function
    Private Function Save() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spIdentityList_Edit"
            .SqlParaClear()
            .SqlParaAdd("@IdentityID", SelectedRow("IdentityID"))
            .SqlParaAdd("@MachineID", slkMachineID.Text)
            .SqlParaAdd("@MachineID2", slkMachineID2.Text)
            ' An empty employee picker sends "" through the default value.
            .SqlParaAdd("@Emp1RowID", slkEmp1ID.GetColumnValue("EmpRowID", ""))
            .SqlParaAdd("@Emp2RowID", slkEmp2ID.GetColumnValue("EmpRowID", ""))
            .SqlParaAdd("@Emp3RowID", slkEmp3ID.GetColumnValue("EmpRowID", ""))
            .SqlParaAdd("@Emp4RowID", slkEmp4ID.GetColumnValue("EmpRowID", ""))
            .SqlParaAdd("@WorkDate", cldWorkDate.DateTime)
            .SqlParaAdd("@ShiftSub", optShift.EditValue)
            .SqlParaAdd("@StoreID", cmbStoreID.Text)
            .SqlParaAdd("@LocalID", slkLocalID.Text)
            .SqlParaAdd("@AbcID", slkAbcID.Text)
            .SqlParaAdd("@Mistakes", nudMistakes.Value)
            .SqlParaAdd("@PalletKg", nudPalletKg.Value)
            .SqlParaAdd("@ContNo", slkContNo.Text)
            .SqlParaAdd("@PackNo", nudPackNo.Value)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            ' The method returns the result of ExecNonTrans, which decides whether the dialog
            ' closes.
            Save = .ExecNonTrans
        End With
    End Function
#End Region

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' IniForm must run before the Text assignments below, so the lookups already hold data
        ' when the values are set.
        IniForm()
        SaveEnable()
        With SelectedRow
            txtItemID.Text = .Item("ItemID")
            txtItemName1.Text = .Item("ItemName1")
            cmbStoreID.Text = .Item("StoreID")
            slkLocalID.Text = .Item("LocalID")
            slkMachineID.Text = .Item("MachineID")
            slkMachineID2.Text = .Item("MachineID2")
            slkEmp1ID.Text = .Item("Emp1ID")
            slkEmp2ID.Text = .Item("Emp2ID")
            slkEmp3ID.Text = .Item("Emp3ID")
            slkEmp4ID.Text = .Item("Emp4ID")
            optShift.EditValue = .Item("ShiftSub")
            cldWorkDate.DateTime = .Item("WorkDate")
            slkAbcID.Text = .Item("AbcID")
            ' Mistakes and PalletKg are set through Text, while PackNo is set through Value.
            nudMistakes.Text = .Item("Mistakes")
            nudPalletKg.Text = .Item("PalletKg")
            slkContNo.Text = .Item("ContNo")
            nudPackNo.Value = .Item("PackNo")
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave() Then
            If Save() Then
                Me.DialogResult = DialogResult.OK
                Exit Sub
            End If
        End If
        ' This is reached only when validation or saving fails, so the user can retry.
        SaveEnable()
    End Sub
End Class
