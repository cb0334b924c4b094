' Drives a form that records one weighed production entry. Lookup editors are filled from shared
' tables or filtered loads, a serial-port scale supplies the gross weight, and net weight (gross
' minus two packaging weights) is copied into any quantity whose unit label is KG. Saving runs
' BefSave, fills the List object, calls its Add, prints a label for the new IdentityID, then
' clears the inputs. SetConnected opens the port and hooks Timer1.Tick, Pausing switches between
' live scale reading and manual gross entry, and DisConnected stops the timer and closes the port.
Imports DevExpress.XtraEditors

Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs
''' <summary>
''' Giao diện nhập liệu chấm công tại xưởng
''' </summary>
Partial Public Class SS_frmIdentityWAdd
    Inherits Libs.JS_Form



    ''' <summary>
    ''' Khởi tạo Form
    ''' </summary>
    Private Sub IniForm()
        Dim DeptList As New CL_slkObjectList
        ' Only rows whose IsDepartment column is true are offered as departments.
        DeptList.Search = slkDepartID : DeptList.DataSet(Libs.JS_Data.JS_Linq2Table((From row In Libs.JS_Common.JS_dtObject Where row.Field(Of Boolean)("IsDepartment") Select row), Libs.JS_Common.JS_dtObject))

        Dim StoreList As New CL_cmbStoreList
        With StoreList
            .IsAllow = True
            .Combo = cmbStoreID
            ' Stores whose iStore value is 2, 3, 4 or 9 are left out of the combo.
            .DataSet(
            Libs.JS_Data.JS_Linq2Table(
            (From row In Libs.JS_Common.JS_dtStore Where Not {2, 3, 4, 9}.Contains(row.Field(Of Byte)("iStore"))
             Select row),
            Libs.JS_Common.JS_dtStore))
        End With

        Dim ContList As New SS_slkContList
        With ContList
            .Search = slkContNo
            ' Only contracts with IsClosed=0 are loaded.
            .Where = " WHERE (IsClosed=0)"
            .DataLoad()
        End With

        Dim MachineList As New EM_slkMachine
        With MachineList
            .Search = slkMachineID
            ' Both machine pickers use the same unlocked, IsCap=1 filter, each through its own
            ' list object.
            .Where = " WHERE ((IsLocked=0) AND (IsCap=1))"
            .DataLoad()
        End With

        Dim MachineList2 As New EM_slkMachine
        With MachineList2
            .Search = slkMachineID2
            .Where = " WHERE ((IsLocked=0) AND (IsCap=1))"
            .DataLoad()
        End With

        Dim LocalList As New CL_slkLocalList
        With LocalList
            .Search = slkLocalID
            ' DataTable.Copy gives this editor its own copy of the local table, so it does not
            ' share rows with JS_dtLocal.
            .DataSet(JS_Common.JS_dtLocal.Copy())
        End With

        Dim CommodList As New CL_slkItemList
        With CommodList
            .Search = slkItemID
            .DataSet(
            Libs.JS_Data.JS_Linq2Table(
            (From row In Libs.JS_Common.JS_dtItem Where row.Field(Of Byte)("iItem") > 0
             Select row),
            Libs.JS_Common.JS_dtItem))
        End With

        Dim AbcList As New CL_slkItemAbc
        With AbcList
            .Search = slkAbcID
            .DataSet(JS_Common.JS_dtAbc.Copy())
        End With

        ' All four employee pickers receive the shared JS_dtEmp2 table itself rather than a copy.
        Dim EmpList1 As New HR_slkEmp2List
        With EmpList1
            .Search = slkEmp1ID
            .Where = " WHERE (IsQuited=0)"
            .DataSet(JS_Common.JS_dtEmp2)
        End With

        Dim EmpList2 As New HR_slkEmp2List
        With EmpList2
            .Search = slkEmp2ID
            .Where = " WHERE (IsQuited=0)"
            .DataSet(JS_Common.JS_dtEmp2)
        End With

        Dim EmpList3 As New HR_slkEmp2List
        With EmpList3
            .Search = slkEmp3ID
            .Where = " WHERE (IsQuited=0)"
            .DataSet(JS_Common.JS_dtEmp2)
        End With

        Dim EmpList4 As New HR_slkEmp2List
        With EmpList4
            .Search = slkEmp4ID
            .Where = " WHERE (IsQuited=0)"
            .DataSet(JS_Common.JS_dtEmp2)
        End With
    End Sub

    ''' <summary>
    ''' Khởi tạo phần nhập liệu
    ''' </summary>
    Private Sub ItemClear()
        ' Store, item, department, ABC and shift are not reset, so they carry over to the next
        ' entry.
        cldWorkDate.DateTime = Today
        slkLocalID.Text = ""
        slkMachineID.Text = ""
        slkMachineID2.Text = ""
        slkEmp1ID.Text = ""
        slkEmp2ID.Text = ""
        slkEmp3ID.Text = ""
        slkEmp4ID.Text = ""
        chkIsAbc.Checked = False
        nudQuantitative.Value = 0D
        nudKgGross.Value = 0D
        nudKgPack1.Value = 0D
        nudKgPack2.Value = 0D
        nudKgPack.Value = 0D
        nudQtyUM1.Value = 0D
        nudQtyUM2.Value = 0D
        nudQtyUM3.Value = 0D
        nudPalletKg.Value = 0D
        nudMistakes.Value = 0D
        slkContNo.Text = ""
    End Sub

    ''' <summary>
    ''' Điều kiện tối thiểu để lưu
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        ' Every check runs even after a failure so that all error markers show at once; the
        ' non-short-circuit Or on the next line also evaluates all three validators.
        BefSave = True
        If JS_ErrorValidate(cmbStoreID, "") Or JS_ErrorValidate(slkItemID, "") Or JS_ErrorValidate(slkDepartID, "") Then BefSave = False
        ' DateDiff is negative only when the work date is after today, e.g. tomorrow gives -1 and
        ' fails, while past dates pass.
        If DateDiff(DateInterval.Day, cldWorkDate.DateTime, Today) < 0 Then JS_ErrorPro.SetError(cldWorkDate, "Ngày sản xuất anh/chị nhập không đúng.") : BefSave = False
        ' A location is required only when the selected store row has IsLocal true; with no store
        ' row the default 0 skips this check.
        If CBool(cmbStoreID.GetColumnValue("IsLocal", 0)) AndAlso JS_ErrorValidate(slkLocalID, "") Then BefSave = False
        If chkIsAbc.Checked AndAlso JS_ErrorValidate(slkAbcID, "") Then BefSave = False
        If Setup.IsQuant AndAlso JS_ErrorValidate(nudQuantitative, "") Then BefSave = False
        If JS_ErrorValidate(nudQtyUM1, "") Or JS_ErrorValidate(nudQtyUM2, "") Or JS_ErrorValidate(nudQtyUM3, "") Then BefSave = False
        ' Like NetWeight, this matches "KG" whatever its case.
        If {lblUMID1.Text.ToUpper, lblUMID2.Text.ToUpper, lblUMID3.Text.ToUpper}.Contains("KG") Then
            ' Pack weight is required only when a unit label is KG and Setup.IsPack is set.
            If Setup.IsPack AndAlso JS_ErrorValidate(nudKgPack, "") Then BefSave = False
        End If
        ' Gross must exceed pack weight, e.g. gross 10 with pack 10 fails.
        If nudKgGross.Value <= nudKgPack.Value Then
            JS_ErrorPro.SetError(nudKgPack, "Dữ liệu anh/chị nhập không đúng.") : BefSave = False
        End If
        If nudKgGross.Value <= 0D Then
            JS_ErrorPro.SetError(nudKgGross, "Dữ liệu anh/chị nhập không đúng.") : BefSave = False
        End If

        ' On failure the action bar is re-evaluated from the current quantities.
        If Not BefSave Then SaveEnable()
    End Function

    ''' <summary>
    ''' Nhập và lưu thực hiện chấm công
    ''' </summary>
    Private Function IdentitySave() As Boolean
        If Not BefSave() Then Return False
        Dim Saved As Boolean = False
        With List
            .TransID = "IST" : .TransIV = "IST" : .RdRowID = ""
            .ViewI3ID = ""

            .BranchID = JS_BranchID
            .ObjectID1 = slkDepartID.Text


            ' Each save gets a fresh session ID.
            .SessionID = JS_NewID()
            .StoreID = cmbStoreID.Text
            .LocalID = slkLocalID.Text
            .MachineID = slkMachineID.Text
            .MachineID2 = slkMachineID2.Text
            ' EmpRowID is read from each picker's selected row, falling back to an empty string
            ' when none is chosen.
            .Emp1RowID = slkEmp1ID.GetColumnValue("EmpRowID", "")
            .Emp2RowID = slkEmp2ID.GetColumnValue("EmpRowID", "")
            .Emp3RowID = slkEmp3ID.GetColumnValue("EmpRowID", "")
            .Emp4RowID = slkEmp4ID.GetColumnValue("EmpRowID", "")
            .WorkDate = cldWorkDate.DateTime
            .ShiftSub = optShift.EditValue
            .ItemID = slkItemID.Text
            .AbcID = slkAbcID.Text
            .Quantitative = nudQuantitative.Value
            .KgGross = nudKgGross.Value
            .KgPack1 = nudKgPack1.Value
            .KgPack2 = nudKgPack2.Value
            ' Net is computed from the two pack fields, not from nudKgPack, e.g. 25.5 - 0.3 - 0.2
            ' = 25.0.
            .KgNet = (.KgGross - .KgPack1) - .KgPack2
            .QtyUM1 = nudQtyUM1.Value
            .QtyUM2 = nudQtyUM2.Value
            .QtyUM3 = nudQtyUM3.Value

            .WorkDate = cldWorkDate.DateTime
            .Mistakes = nudMistakes.Value
            .PalletKg = nudPalletKg.Value
            .ContNo = slkContNo.Text
            If .Add("") Then Saved = True
            MenuAllow.EntryID = .IdentityID
            Return Saved
        End With
    End Function

    ''' <summary>
    ''' Nhập và lưu thực hiện chấm công
    ''' </summary>
    Private Sub SaveAndNew()
        ' The label is printed only after a successful save; then the inputs are cleared and
        ' DlgResult is set to OK.
        If Not IdentitySave() Then Exit Sub
        Print(List.IdentityID)
        ItemClear() : SaveEnable()
        slkItemID.Focus()
        DlgResult = Windows.Forms.DialogResult.OK
    End Sub


    ''' <summary>
    ''' In tem sản phẩm
    ''' </summary>
    Private Sub Print(ByVal IdenID As String)
        Dim Para As New JS_ParaFR
        With Para
            ' Printer choice and label layout come from Setup, and EntryID selects the entry just
            ' saved.
            .ReportID = "SSB"
            .iReport = Setup.iLabelPrt
            .iReturn = 0
            .ReportRowID = Setup.LabelPrtID
            .EntryID = IdenID
        End With
        List.Print(Para)
    End Sub


    ''' <summary>
    ''' Kích hoạt tham số hệ thống
    ''' </summary>
    Private Sub SaveEnable()
        With JS_ActionBar1
            ' Add and Save are enabled only when all three quantities are positive and an item is
            ' chosen, e.g. QtyUM3 = 0 disables both; Close stays enabled.
            .AddEnable = (nudQtyUM1.Value > 0D AndAlso nudQtyUM2.Value > 0D AndAlso nudQtyUM3.Value > 0D AndAlso Not slkItemID.Text.Equals(""))
            .SaveEnable = .AddEnable
            .CloseEnable = True
        End With

    End Sub


    ''' <summary>
    ''' Kết nối với cổng COM
    ''' </summary>
    Private Function SetConnected() As Boolean
        ' The result is True only when this call opens the port; a port that is already open
        ' leaves it False.
        SetConnected = False
        ' An empty port name skips connecting, leaving the result False.
        If Not Setup.PortName.Equals("") Then
            If SerialPort1.IsOpen = False Then
                With SerialPort1
                    .PortName = Setup.PortName
                    .BaudRate = Setup.Baudrate
                    .Parity = Setup.Pari
                    .DataBits = Setup.Databit
                    .StopBits = Setup.Stopbit
                    .Handshake = Setup.Handshake
                End With
            End If

            Try
                If SerialPort1.IsOpen = False Then
                    SerialPort1.Open()
                    ' Timer1.Tick is attached to Timer1_Tick only once the port has opened.
                    AddHandler Timer1.Tick, AddressOf Timer1_Tick
                    SetConnected = True
                End If
            Catch ex As Exception
                ' An open failure is reported by message box and the result stays False.
                JS_Funs.JS_MsgBox(ex.Message, MsgBoxStyle.YesNo, JS_MsgImage.Critical, JS_MsgButton.OK)
            End Try
        End If

        ' With IsPause2, a failed or skipped connect pauses reading so gross can be typed;
        ' otherwise reading always resumes.
        If Setup.IsPause2 Then
            Pausing(Not SetConnected)
        Else
            Pausing(False)
        End If

    End Function

    ''' <summary>
    ''' Ngắt kết nối
    ''' </summary>
    Private Sub DisConnected()

        ' The timer stops before the port is drained and closed, so no tick reads during the
        ' close.
        Timer1.Enabled = False
        With SerialPort1
            If .IsOpen Then
                .DiscardInBuffer()
                .DiscardOutBuffer()
                .Close()

            End If
        End With
        'cần phải gọi, nếu không thì gây treo chương trình
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Ngừng nhận gói tin
    ''' </summary>
    ''' <param name="arg">Điều kiện dừng nhận gói tin</param>
    Private Sub Pausing(ByVal arg As Boolean)
        ' Pausing(True) stops the timer, makes gross editable and enables Run; Pausing(False) does
        ' the reverse. Stop is enabled only while running with IsPause2, since Not binds tighter
        ' than And.
        List.IsPaused = arg
        Timer1.Enabled = Not arg
        nudKgGross.ReadOnly = Not arg
        btnRun.Enabled = arg
        btnStop.Enabled = Not arg And Setup.IsPause2
    End Sub

    ''' <summary>
    ''' Tự động cân
    ''' </summary>
    Private Sub ComReceived()
        With SerialPort1
            If .IsOpen Then
                ' ReadExisting returns whatever has arrived since the last read, lowercased before
                ' splitting.
                Dim strData As String = .ReadExisting.ToLower

                If strData Is Nothing OrElse strData.Equals("") Then Exit Sub
                Dim arrDatas = strData.Split(Setup.SplitID)

                Dim Value As String = "0"
                Select Case arrDatas.Count
                    Case 1 : Value = arrDatas(0)
                    ' The middle piece is taken; the Double index rounds half to even, e.g. 3
                    ' pieces give 1.5 and index 2, 5 pieces give 2.5 and index 2, 4 pieces give
                    ' index 2.
                    Case Is > 1 : Value = arrDatas(arrDatas.Count / 2)
                End Select

                ' For scales that send digits right to left, Setup.Reverse restores the order
                ' before parsing.
                If Setup.IsRightToLeft Then Value = Setup.Reverse(Value)

                Dim dValue As Double
                ' Unparsable text sets gross to 0, which BefSave then rejects.
                If Double.TryParse(Value, dValue) Then
                    nudKgGross.Value = dValue
                Else
                    nudKgGross.Value = 0D
                End If
            Else
                ' A closed port also forces gross to 0.
                nudKgGross.Value = 0D
            End If
        End With


    End Sub

    ''' <summary>
    ''' Tính toán trọng lượng
    ''' </summary>
    Private Sub NetWeight()
        ' E.g. gross 50 with packs 1.2 and 0.8 gives pack 2 and net 48, written into every
        ' quantity labelled KG.
        nudKgPack.Value = nudKgPack1.Value + nudKgPack2.Value
        Dim nudKgNet As Decimal = nudKgGross.Value - nudKgPack.Value
        If lblUMID1.Text.ToUpper.Equals("KG") Then nudQtyUM1.Value = nudKgNet
        If lblUMID2.Text.ToUpper.Equals("KG") Then nudQtyUM2.Value = nudKgNet
        If lblUMID3.Text.ToUpper.Equals("KG") Then nudQtyUM3.Value = nudKgNet

        SaveEnable()
        ' QtyQC is net times 1000 divided by Quantitative, e.g. 48 and 80 give 600; a zero
        ' Quantitative yields 0 instead of dividing by zero.
        If nudQuantitative.Value <> 0D Then nudQtyQC.Value = (nudKgNet * 1000D) / nudQuantitative.Value Else nudQtyQC.Value = 0D
    End Sub

End Class
