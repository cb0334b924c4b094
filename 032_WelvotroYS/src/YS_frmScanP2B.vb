' Scanning form for packing boxes. Entering a pack ID loads that pack through Cls, starts a new
' session ID and fills the grid with its box rows. Each scanned barcode is then passed to
' Cls.BoxScan, and the grid is reloaded after every scan. Saving goes through only when every
' row's QtyPair equals its QtyBox. iStatus sets which field is enabled: 1 for pack entry and 2 for
' barcode scanning. BoxLoad reads MenuAllow.ParaFR.SessionID, so each path sets the session before
' it reloads the grid.
Imports DevExpress.Utils
Imports Welvotro.Libs
Public Class YS_frmScanP2B
    Inherits JS_Form
    ''' <summary>
    ''' Holds the pack and box data that every handler shares; the header text boxes bind to its
    ''' ListBind.
    ''' </summary>
    Private Cls As New YS_clsScanPB

    Private Sub IniGrid()
        dgcBox.Dock = DockStyle.Fill
        Dim Layout As New JS_GridLayout
        With Layout
            .GridID = "YSTB"
            .GridView = dgvBox
            .Layout()
        End With
        ' The grid is read-only, so box rows change only through scans.
        dgvBox.OptionsBehavior.Editable = False
    End Sub

    Private Function PackScan() As Boolean
        ' Returning to status 1 keeps the pack field active if the lookup fails; the Enter handler
        ' moves to status 2 only on success.
        MyBase.iStatus = 1
        PackScan = False
        Dim msg As String = ""
        With Cls
            .PackID = txtPackID.Text
            .PONo = MyBase.MenuAllow.ParaFR.POID
            .StoreID2 = MyBase.MenuAllow.ParaFR.StoreID
            .Remark = MyBase.MenuAllow.ParaFR.OptionText
            msg = .PackGet
        End With
        ' The session is renewed before BoxLoad, because BoxLoad copies this value into Cls.
        MenuAllow.ParaFR.SessionID = JS_NewID()
        Call BoxLoad()

        ' An empty ListBind replaces any message from PackGet, so a pack that returns no rows
        ' fails even when PackGet itself returned an empty message.
        If Cls.ListBind.Count <= 0 Then
            msg = String.Format("Mã thùng {0} không tồn tại.", txtPackID.Text)
        End If

        Call JS_Common.JS_ErrorPro.SetError(txtPackID, msg)
        If msg.Equals("") Then PackScan = True
        ' Bindings are added only on the first successful lookup, because binding the same control
        ' property twice raises an exception.
        If txtObjectName1.DataBindings.Count >= 1 Then Exit Function

        'Them de lien ket du lieu moi
        txtObjectName1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Cls.ListBind, "ObjectName1", True))
        txtSOno.DataBindings.Add(New System.Windows.Forms.Binding("Text", Cls.ListBind, "SOno", True))
        txtPOno.DataBindings.Add(New System.Windows.Forms.Binding("Text", Cls.ListBind, "POno", True))
        nudPackNo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Cls.ListBind, "PackNo", True))
    End Function

    Private Function BoxScan() As Boolean

        BoxScan = False
        ' An empty message means the barcode was accepted; the grid is reloaded either way so the
        ' latest state shows.
        Dim msg As String = Cls.BoxScan(txtBarcode.Text)

        Call JS_Common.JS_ErrorPro.SetError(txtBarcode, msg)
        If msg.Equals("") Then BoxScan = True

        Call BoxLoad()
        txtBarcode.Text = ""
        txtBarcode.Focus()
    End Function

    Private Sub BoxLoad()
        With Cls
            ' Relies on SessionID having already been set by PackScan, Save or Undo.
            .SessionID = MyBase.MenuAllow.ParaFR.SessionID
            .PackID = txtPackID.Text
            .BoxLoad()
        End With
        dgcBox.DataSource = Cls.BoxBind
    End Sub

    Private Function BefSave() As Boolean
        BefSave = True
        dgvBox.ErrorReset()
        Cls.BoxData.AcceptChanges()

        If dgvBox.RowCount <= 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Không có gì để lưu."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If

        For Each dr As DataRow In Cls.BoxData.Rows
            With dr
                .ClearErrors()
                ' For example, QtyPair 12 with QtyBox 10 flags the QtyBox cell, marks the row and
                ' makes BefSave return False.
                If .Item("QtyPair") <> .Item("QtyBox") Then
                    .SetColumnError("QtyBox", "Dữ liệu đóng thùng không đúng.")
                End If

                If .HasErrors = True Then
                    .RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End If
            End With
        Next
        If Cls.BoxData.HasErrors = True Then BefSave = False
    End Function

    Private Function Save() As Boolean
        ' When validation or PackSave fails, Save returns its default False and leaves the current
        ' pack and its scans on screen.
        If BefSave() = False Then Exit Function
        If Cls.PackSave() = False Then Exit Function
        ' After saving, a new session, status 1 and a reload with an empty pack ID prepare the
        ' form for the next pack.
        MenuAllow.ParaFR.SessionID = JS_NewID()
        MyBase.iStatus = 1
        txtPackID.Text = ""
        txtPackID.Focus()
        Call BoxLoad()

        Return True
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call IniGrid()
        iStatus = 1
        txtPackID.Focus()
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F2, Keys.F6
                txtPackID.Focus()

            Case Keys.F3, Keys.F4
                txtBarcode.Focus()

            Case Keys.F5
                Call Save()
        End Select
    End Sub

    Private Sub txtPackID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPackID.KeyDown
        If Not e.KeyCode = Keys.Enter Then Return
        If Not PackScan() Then Exit Sub
        txtBarcode.Text = ""
        txtBarcode.Focus()
        iStatus = 2
    End Sub

    Private Sub txtBarcode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtBarcode.KeyDown
        If Not e.KeyCode = Keys.Enter Then Return
        If Not BoxScan() Then Exit Sub
        txtBarcode.Text = ""
        txtBarcode.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        Call Save()
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' Status 1 or below enables only the pack field, and any higher status enables only the
        ' barcode field.
        txtPackID.Enabled = (iStatus <= 1)
        txtBarcode.Enabled = (iStatus > 1)
        JS_ActionBar1.CloseEnable = True

        If txtPackID.Enabled Then
            txtPackID.Focus()
        Else
            txtBarcode.Focus()
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undo reloads the current pack's boxes under a fresh session and stays in barcode mode.
        MenuAllow.ParaFR.SessionID = JS_NewID()
        Call BoxLoad()
        iStatus = 2
    End Sub
End Class
