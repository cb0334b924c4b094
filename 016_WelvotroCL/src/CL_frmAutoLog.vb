' Builds an entry ID from a list of auto-numbering parts. On load it fills the combo, lays out two
' grids and loads the detail rows for the given menu and auto ID. Double-clicking a type-2 row
' opens a text picker that writes its choice back into the row. Auto validates the rows, passes a
' pattern with "%" for type-3 parts through AutoLog's AutoLast, AutoCheck and AutoSet, then
' rebuilds the real ID. Save checks every row and the entry ID, then returns the ID with OK.
' AutoLog is the shared state, and its DataList backs the detail grid.
Option Compare Text

Imports Welvotro.Libs

Public Class CL_frmAutoLog

    Public Property AutoID As String
    Public Property MenuID As String
    Public Property MenuName As String
    Public Property EntryID As String

    ''' <summary>
    ''' Its DataList is read by validation and EntryGet, so AutoLoad must run first.
    ''' </summary>
    Private Property AutoLog As New CL_clsAutoLog

    Private Sub LoadCombo()

        With New CL_cmbAutoList
            .Combo = cmbAutoID
            .DataLoad()
        End With

        ' Set after the combo is filled; a text change fires cmbAutoID_TextChanged, which fills
        ' txtAutoName.
        cmbAutoID.Text = AutoID
        txtMenuName.Text = MenuName

    End Sub

    Private Sub GridView()

        With New JS_GridLayout
            .GridID = "CLW1L"
            .GridView = dgvDetail
            .GridLayout()
        End With
        ' EntryGet joins rows in DataList order, so an unsorted view keeps the shown order
        ' matching the ID order.
        dgvDetail.OptionsCustomization.AllowSort = False

        With New JS_GridLayout
            .GridID = "CLW1C"
            .GridView = dgvList
            .GridLayout()
        End With

    End Sub

    Private Sub AutoLoad()

        AutoLog.MenuID = MenuID
        AutoLog.AutoID = AutoID

        AutoLog.AutoGet()
        dgcDetail.DataSource = AutoLog.DataList

    End Sub

    Private Sub GetAutoText()

        Dim _Row As DataRow
        Dim _AutoType As Byte
        Dim _AutoText, _Remark As String
        Dim _iChar As Byte

        _Row = dgvDetail.GetDataRow(dgvDetail.FocusedRowHandle)
        _AutoType = CByte(_Row("AutoType"))

        ' Only type-2 rows open the picker; other types are ignored.
        If Not (_AutoType = 2) Then Exit Sub

        _AutoText = CStr(_Row("AutoText"))
        _Remark = CStr(_Row("Remark"))
        _iChar = CByte(_Row("iChar"))

        If _AutoText.Equals("") Then Exit Sub

        Dim _MenuAllow As New JS_MenuAllow

        With _MenuAllow
            .MenuID = "CLW1"
            .UserID = JS_Common.JS_LoginID
            .BranchID = JS_Common.JS_BranchID
            .AllowLoad()
        End With

        Dim _Form As New CL_frmAutoText
        With _Form
            .IsSelected = True
            .MenuAllow = _MenuAllow
            ' Adds "T" to this form's own menu ID, so a base ID of CLW1 would give CLW1T.
            .MenuAllow.MenuID = MyBase.MenuAllow.MenuID + "T"
            .AutoText = _AutoText
            .Remark = _Remark
            .iChar = _iChar
            If .ShowDialog = DialogResult.OK Then
                ' ListID is written back only on OK, and the row belongs to DataList.
                _Row("ListID") = .ListID
            End If
        End With

    End Sub

    ''' <summary>
    ''' Step 1 (Auto) checks only the detail rows and skips type-3 rows; step 0 (Save, Check) also
    ''' requires the entry ID.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean

        JS_Common.JS_ErrorPro.Clear()

        '== Thực hiện kiểm tra Valid ==
        If Not IsCheckDetail(_Step) Then Return False
        If _Step = 1 Then Return True

        If JS_Funs.JS_ErrorValidate(txtEntryID, "") Then Return False

        Return True

    End Function

    Private Function IsCheckDetail(ByVal _Step As Byte) As Boolean

        IsCheckDetail = True

        ' Commits pending row edits before the errors are reset and checked.
        AutoLog.DataList.AcceptChanges()
        With AutoLog.DataList

            For i As Integer = 0 To .Rows.Count - 1

                .Rows(i).ClearErrors()
                Select Case CByte(.Rows(i)("AutoType"))

                    Case 1, 2

                        If JS_Funs.JS_IsNull(.Rows(i)("ListID"), "").Equals("") Then
                            .Rows(i).SetColumnError("ListID", "Ô (Cell) này bắt buộc nhập.")
                            ' Shows the ListID column so the flagged cell can be seen.
                            dgvDetail.Columns("ListID").Visible = True
                        End If

                    ' At step 1, EntryGet puts "%" in place of a type-3 ListID, so an empty ListID
                    ' is allowed.
                    Case 3
                        If _Step = 1 Then Continue For

                        If JS_Funs.JS_IsNull(.Rows(i)("ListID"), "").Equals("") Then
                            .Rows(i).SetColumnError("ListID", "Ô (Cell) này bắt buộc nhập.")
                            dgvDetail.Columns("ListID").Visible = True
                        End If
                End Select

                If .Rows(i).HasErrors Then
                    .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End If
            Next
            If .HasErrors Then IsCheckDetail = False
        End With

    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        LoadCombo()
        GridView()
        AutoLoad()

    End Sub

    Private Sub cmbAutoID_TextChanged(sender As Object, e As EventArgs) Handles cmbAutoID.TextChanged
        txtAutoName.Text = cmbAutoID.GetColumnValue("AutoName1")
    End Sub

    Private Sub dgvDetail_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvDetail.RowCellClick
        ' Only a double (or further) click opens the picker.
        If Not e.Clicks > 1 Then Exit Sub
        GetAutoText()
    End Sub

    Private Sub btnAuto_Click(sender As Object, e As EventArgs) Handles btnAuto.Click

        If Not BefSave(1) Then Exit Sub

        ' With types 1,3,1 and ListIDs "A","","B", this gives "A%B".
        AutoLog.EntryID = EntryGet(True)
        AutoLog.AutoLast()
        AutoLog.AutoCheck()
        AutoLog.AutoSet()

        ' Rebuilds the ID with real ListIDs; if the type-3 row now holds "07", the text becomes
        ' "A07B".
        txtEntryID.Text = EntryGet(False)
        AutoLog.EntryID = txtEntryID.Text

        dgcList.DataSource = AutoLog.DataChk

    End Sub

    Private Function EntryGet(ByVal _IsTemp As Boolean) As String

        EntryGet = ""
        With AutoLog.DataList
            For Each _Row As DataRow In .Rows
                Select Case _Row("AutoType")
                    Case 3
                        EntryGet &= IIf(_IsTemp, "%", _Row("ListID"))
                    Case Else
                        EntryGet &= _Row("ListID")
                End Select
            Next
        End With

    End Function

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If Not BefSave(0) Then Exit Sub

        ' If DataSave fails, the form stays open and EntryID is left unchanged.
        If AutoLog.DataSave Then
            EntryID = txtEntryID.Text
            DialogResult = DialogResult.OK
        End If

    End Sub

    Private Sub btnCheck_Click(sender As Object, e As EventArgs) Handles btnCheck.Click

        If Not BefSave(0) Then Exit Sub

        ' Runs the check again on the current rows without AutoSet.
        AutoLog.AutoCheck()
        dgcList.DataSource = AutoLog.DataChk

    End Sub
End Class
