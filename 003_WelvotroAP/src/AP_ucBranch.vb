' A branch filter control with a label, a text editor and a checkbox that groups results by
' branch. The editor holds either a typed branch ID or the marker "<Listed>" after several entries
' are picked in a list dialog. Those picked entries live in the Listed object, and DataSave stores
' them together with the typed text. The Text property turns the editor value into a SQL-style
' wildcard pattern, and TextSelected builds a readable summary of the current filter.
Option Compare Text

Imports DevExpress.XtraEditors.Controls
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common

Public Class AP_ucBranch
#Region "Property"
    'Hiển thị button "LISTED"
    Public Property IsAllowListed As Boolean
        Get
            ' Only the editor's first button, at index 0, is toggled, so the editor must have at
            ' least one button.
            Return txtID.Properties.Buttons(0).Enabled
        End Get
        Set(ByVal value As Boolean)
            txtID.Properties.Buttons(0).Enabled = value
        End Set
    End Property
    'Có cho sửa trên nút 3 chấm này hay ko
    Public Property IsAllowEdit As TextEditStyles
        Get
            Return txtID.Properties.TextEditStyle
        End Get
        Set(ByVal value As TextEditStyles)
            txtID.Properties.TextEditStyle = value
        End Set
    End Property
    Public Property TextTitle As String
        Get
            Return lbl.Text
        End Get
        Set(ByVal value As String)
            lbl.Text = value
        End Set
    End Property

    Public Property TextCheck As String
        Get
            Return chkIsBranch.Text
        End Get
        Set(ByVal value As String)
            chkIsBranch.Text = value
        End Set
    End Property

    ''' <summary>
    ''' (Server) On/Off đơn vị (Phòng/Trung tâm)
    ''' </summary>
    Public Property TextEnable As Boolean
        Get
            Return txtID.Enabled
        End Get
        Set(ByVal value As Boolean)
            txtID.Enabled = value
        End Set
    End Property

    ''' <summary>
    ''' On/Off checkbox đơn vị (Phòng/Trung tâm
    ''' </summary>
    Public Property IsBranchEnable As Boolean
        Get
            Return chkIsBranch.Enabled
        End Get
        Set(ByVal value As Boolean)
            chkIsBranch.Enabled = value
        End Set
    End Property
    'Giá trị chọn lựa (nếu combo (rdo)) lưu dưới dạng chuổi ngăn cách bởi ";" và có tiêu đề.
    ''' <summary>
    ''' Giá trị chọn lựa (nếu combo (rdo)) lưu dưới dạng chuổi ngăn cách bởi ";" và có tiêu đề.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
Public ReadOnly Property TextSelected As String
        Get
            Dim vRes As String = ""
            ' The marker is matched case-insensitively through ToLower and always shown as
            ' "<Listed>"; any other non-empty ID is shown as typed, for example "Branch: B01; ".
            ' An empty editor gives an empty string.
            If txtID.Text.ToLower.Equals("<listed>") Then
                vRes = TextTitle & ": " & "<Listed>" & "; "
            ElseIf Not txtID.Text.Equals("") Then
                vRes = TextTitle & ": " & txtID.Text & "; "
            End If
            Return vRes
        End Get
    End Property
    Public Property Text As String
        Get
            ' An empty editor means "all branches": "" becomes "*" and then "%", while "B0*"
            ' becomes "B0%".
            Dim vRes As String = txtID.Text
            If vRes.Equals("") Then vRes = "*"
            vRes = Replace(vRes, "*", "%")
            Return vRes
        End Get
        Set(ByVal value As String)
            ' This reverses the getter, so "%" first turns into "*" and then back to an empty
            ' editor. This keeps a value read from Text and written back stable, and a null value
            ' is also shown as empty.
            value = Replace(value, "%", "*")
            If value Is Nothing Then value = ""
            If value.Equals("*") Then value = ""
            txtID.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Starts as a new instance so that DataSave and the dialog never see Nothing unless a caller
    ''' assigns it.
    ''' </summary>
    Private _Listed As New CZ_clsPrintList
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property Listed As CZ_clsPrintList
        Get
            Return _Listed
        End Get
        Set(ByVal value As CZ_clsPrintList)
            _Listed = value
        End Set
    End Property

    Public Property IsBranch As Boolean
        Get
            Return chkIsBranch.Checked
        End Get
        Set(ByVal value As Boolean)
            chkIsBranch.Checked = value
        End Set
    End Property
#End Region

    Public Function DataSave() As Boolean
        ' SelectedDel runs before BranchSave, which gets the raw editor text rather than the
        ' wildcard form from Text; BranchSave's result is the return value.
        With Listed
            .SelectedDel()
            Return .BranchSave(txtID.Text)
        End With
    End Function

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The height is fixed before the DesignMode exit, so it also applies in the designer,
        ' while the runtime setup below is skipped there.
        Height = 40
        If DesignMode Then Exit Sub
        Visible = AP_Shared.SetupAD.IsMultiBranch
        ' The box is checked only when the control is visible, which requires multi-branch mode,
        ' and IsDepend is off; only then is the current branch ID prefilled.
        chkIsBranch.Checked = Not JS_SetupAP.IsDepend AndAlso Visible 'Nhóm theo đơn vị -> Check
        If chkIsBranch.Checked Then txtID.Text = JS_BranchID
    End Sub

    'Chuyển từ tự nhập sang chọn danh mục
    Private Sub txtID_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtID.ButtonClick
        Using vfrm As New AP_frmPrintList
        With vfrm
            ' The dialog edits a clone, so cancelling leaves Listed untouched; on OK the result is
            ' cloned back.
            .Listed = Listed.Clone
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Listed = .Listed.Clone
                ' The number of saved rows picks the display: more than one shows the marker,
                ' exactly one shows that entry's ID, and none clears the editor.
                If .Listed.DataSaved.Rows.Count > 1 Then
                    txtID.Text = "<Listed>"
                ElseIf .Listed.DataSaved.Rows.Count = 1 Then
                    txtID.Text = .EntryID
                Else
                    txtID.Text = ""
                End If
            End If
        End With
        End Using
    End Sub
End Class
