' Gives a report a branch filter that holds either one typed branch ID or a list picked in a
' dialog. The text box and the shared Listed object carry the choice together: editing the box
' marks single mode (iSelected 1), and an empty dialog result shows "<Listed>" and marks list mode
' (iSelected 2). Text turns the box into a pattern with % as wildcard, and DataSave stores the
' choice through Listed.
Option Compare Text

Imports DevExpress.XtraEditors.Controls
Imports Welvotro.Libs

Public Class AP_Branch

#Region " Properties "
    Public Property TextTitle() As String
        Get
            Return grb.Text
        End Get
        Set(ByVal Value As String)
            grb.Text = Value
        End Set
    End Property
    Public Property TextName() As String
        Get
            Return lbl.Text
        End Get
        Set(ByVal Value As String)
            lbl.Text = Value
        End Set
    End Property

    Public Property TextCheck() As String
        Get
            Return chkIsBranch.Text
        End Get
        Set(ByVal Value As String)
            chkIsBranch.Text = Value
        End Set
    End Property

    Public Property IsBranchEnable() As Boolean
        Get
            Return chkIsBranch.Enabled
        End Get
        Set(ByVal Value As Boolean)
            chkIsBranch.Enabled = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False), ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property TextSelected() As String
        Get
            Dim strSelected As String = ""
            ' Single mode lists the typed ID, or nothing when the box is empty; any other mode
            ' gives "<Listed>", e.g. "Title: B01; ".
            If Listed.iSelected = 1 Then
                If Not txtID.Text.Equals("") Then
                    strSelected = TextTitle & ": " & txtID.Text & "; "
                End If
            Else
                strSelected = TextTitle & ": <Listed>; "
            End If
            Return strSelected
        End Get
    End Property

    Public Property Text() As String
        Get
            Dim m_return As String = txtID.Text
            ' An empty box means every branch: it becomes "*" and then "%", and a typed "*" also
            ' becomes "%", so "B*" returns "B%".
            If m_return.Equals("") Then
                m_return = "*"
            End If
            m_return = Replace(m_return, "*", "%")
            Return m_return
        End Get
        Set(ByVal Value As String)
            ' This reverses the getter: "%" maps back to "*", and a lone "*" shows as an empty
            ' box.
            Value = Replace(Value, "%", "*")
            If Value Is Nothing Then
                Value = ""
            End If
            If Value.Equals("*") Then
                Value = ""
            End If
            txtID.Text = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False), ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property Listed() As CZ_clsPrintListed = New CZ_clsPrintListed

    Public Property IsBranch() As Boolean
        Get
            Return chkIsBranch.Checked
        End Get
        Set(ByVal Value As Boolean)
            chkIsBranch.Checked = Value
        End Set
    End Property

    Public Function DataSave() As Boolean
        ' Listed's stored data is cleared first, then the current box text is saved; the result is
        ' whatever Listed.DataSave returns.
        Listed.DataDel()
        Return Listed.DataSave(txtID.Text)
    End Function
#End Region

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If DesignMode Then Exit Sub
        ' The control shows only in multi-branch setups, and its check box starts checked only
        ' when shown and SetupAP.IsDepend is false.
        Me.Visible = SetupAD.IsMultiBranch
        chkIsBranch.Checked() = (Not SetupAP.IsDepend) AndAlso Me.Visible
        Me.Height = 80
    End Sub

    Private Sub txtID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtID.TextChanged
        ' Any text change, including writes made by txtID_ButtonClick, switches to single mode, so
        ' that handler sets iSelected after it writes the text.
        Listed.iSelected = 1
    End Sub

    Private Sub txtID_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtID.ButtonClick
        With New AP_frmPrintListed
            .Listed = Listed
            If .ShowDialog = DialogResult.OK Then
                If .EntryID.Equals("") Then
                    Me.txtID.Text = "<Listed>"
                    Listed.iSelected = 2
                Else
                    Me.txtID.Text = .EntryID
                    Listed.iSelected = 1
                End If
            Else
                ' On cancel the mode is read back from the box text: "<Listed>" keeps list mode,
                ' and any other text keeps single mode.
                If Me.txtID.Text.Equals("<Listed>") Then Listed.iSelected = 2 Else Listed.iSelected = 1
            End If
            .Dispose()
        End With
    End Sub
End Class
