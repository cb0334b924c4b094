' Provides a lookup field where the user either types one code or picks a list of entries in a
' dialog, under a group header with a toggle button. The shared Listed object records the mode in
' iSelected: 1 means a single code, 2 means a list. Typing, Find and TextSelected all read or set
' that mode. Text hands the code out with "*" wildcards turned into "%", and DataSave writes the
' current code through Listed.
Option Compare Text

Imports Welvotro.Libs

Partial Public Class AP_PrintListed
    Inherits DevExpress.XtraEditors.XtraUserControl

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Property IsAllowListed() As Boolean
        Get
            ' The first button of txtID opens Find, so disabling it blocks that path, but F3 still
            ' calls Find.
            Return txtID.Properties.Buttons(0).Enabled
        End Get
        Set(ByVal value As Boolean)
            txtID.Properties.Buttons(0).Enabled = value
        End Set
    End Property
    Public Property IsAllowEdit() As DevExpress.XtraEditors.Controls.TextEditStyles
        Get
            Return txtID.Properties.TextEditStyle
        End Get
        Set(ByVal value As DevExpress.XtraEditors.Controls.TextEditStyles)
            txtID.Properties.TextEditStyle = value
        End Set
    End Property

    Public Property Text1Title() As String
        Get
            Return grb.Text
        End Get
        Set(ByVal Value As String)
            grb.Text = Value
        End Set
    End Property

    Public Property Text2Title() As String
        Get
            Return grb.Text2
        End Get
        Set(ByVal Value As String)
            grb.Text2 = Value
        End Set
    End Property

    Public Property Text1Name() As String
        Get
            Return lbl.Text
        End Get
        Set(ByVal Value As String)
            lbl.Text = Value
        End Set
    End Property

    Public Property Text2Name() As String
        Get
            Return lbl.Text2
        End Get
        Set(ByVal Value As String)
            lbl.Text2 = Value
        End Set
    End Property

    Public Property Text() As String
        Get
            Dim str As String = txtID.Text
            ' An empty box means match everything: "" becomes "*" and then "%", while "AB*"
            ' returns "AB%".
            If str.Equals("") Then str = "*"
            str = Replace(str, "*", "%")
            Return str
        End Get
        Set(ByVal Value As String)
            ' Reverses the getter's mapping, so "%" or a lone "*" clears the box and "AB%" shows
            ' as "AB*".
            Value = Replace(Value, "%", "*")
            If Value Is Nothing Then Value = ""
            If Value.Equals("*") Then Value = ""
            txtID.Text = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property TextSelected() As String
        Get
            Dim str As String = ""
            ' Mode 1 gives "Title: code; ", or an empty string when no code is typed; any other
            ' mode reports the list marker instead of a code.
            If Listed.iSelected = 1 Then
                If Not txtID.Text.Equals("") Then str = Text1Title & ": " & txtID.Text & "; "
            Else
                str = Text1Title & ": <Listed>; "
            End If
            Return str
        End Get
    End Property

    Public Delegate Sub OnButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event ButtonClick As OnButtonClick
    Property ButtonChecked() As Boolean
        Get
            ' The group's Value holds the checked state as a byte, and any nonzero value reads
            ' back as True.
            Return CBool(grb.Value)
        End Get
        Set(ByVal Value As Boolean)
            grb.Value = CByte(Value)
        End Set
    End Property
    Property ButtonVisible() As Boolean
        Get
            Return btnCheck.Visible
        End Get
        Set(ByVal Value As Boolean)
            btnCheck.Visible = Value
        End Set
    End Property
    ''' <summary>
    ''' The state is flipped before ButtonClick is raised, so handlers see the new value; clicks are
    ''' ignored in design mode.
    ''' </summary>
    Private Sub btnCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheck.Click
        If DesignMode Then Exit Sub
        If ButtonChecked Then
            ButtonChecked = False
        Else
            ButtonChecked = True
        End If
        RaiseEvent ButtonClick(sender, e)
    End Sub


    ''' <summary>
    ''' This object is handed to the dialog in Find, so the dialog's selections land in the state
    ''' this control reads.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Property Listed() As CZ_clsPrintListed = New CZ_clsPrintListed

    Function DataSave() As Boolean
        With Listed
            ' Existing saved entries are deleted before the current text is saved, and only the
            ' result of the save is returned.
            .DataDel()
            Return .DataSave(txtID.Text)
        End With
    End Function

    Function IsErrorValidate() As Boolean
        Return JS_ErrorValidate(txtID, "")
    End Function

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load replaces the object created by the initializer, discarding anything set on Listed
        ' before the control loads.
        Listed = New CZ_clsPrintListed
        Me.Height = 56
    End Sub

    Private Sub txtID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtID.TextChanged
        ' Any text other than the list marker, typed or set, switches back to single-code mode.
        If Not txtID.Text.Equals("<Listed>") Then Listed.iSelected = 1
    End Sub

    Private Sub txtID_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtID.ButtonClick
        Find()
    End Sub

    Private Sub txtID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtID.KeyDown
        If e.KeyCode = Keys.F3 Then Find()
    End Sub

    Sub TextClear()
        txtID.Text = ""
    End Sub

    Private Sub Find()
        Using f As New AP_frmPrintListed
        With f
            .Listed = Listed
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                ' On OK, an empty EntryID means a list was chosen. Setting the marker text does
                ' not trigger the switch to single-code mode, so mode 2 is set explicitly
                ' afterwards.
                If .EntryID.Equals("") Then
                    txtID.Text = "<Listed>"
                    Listed.iSelected = 2
                Else
                    txtID.Text = .EntryID
                    Listed.iSelected = 1
                End If
            Else
                ' Cancelling the dialog keeps a chosen list; otherwise it falls back to single-code
                ' mode.
                If txtID.Text.Equals("<Listed>") Then Listed.iSelected = 2 Else Listed.iSelected = 1
            End If
        End With
        End Using
    End Sub

End Class
