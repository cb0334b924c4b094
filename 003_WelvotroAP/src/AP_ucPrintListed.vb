' Wraps a titled lookup box holding one entry, a wildcard pattern or the marker <Listed>, which
' stands for a multi-row selection kept in Listed. Find edits a clone of Listed in AP_frmPrintList
' and, on OK, copies it back and sets the box. Text converts the box's * wildcards to % for
' callers. DataSave stores the selection only while the marker shows.
Option Compare Text
Imports Welvotro.Libs
Imports DevExpress.XtraEditors.Controls
Imports System.ComponentModel

Public Class AP_ucPrintListed
#Region "Parameters, Properties"
    Public Delegate Sub OnBefFind(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Delegate Sub OnButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)

    Private Property BtnChecked As Boolean

    Public Property IsAllowListed() As Boolean
        Get
            Return txtID.Properties.Buttons(0).Enabled
        End Get
        Set(ByVal value As Boolean)
            txtID.Properties.Buttons(0).Enabled = value
        End Set
    End Property

    Public Property IsAllowEdit() As TextEditStyles
        Get
            Return txtID.Properties.TextEditStyle
        End Get
        Set(ByVal value As TextEditStyles)
            txtID.Properties.TextEditStyle = value
        End Set
    End Property

    Public Property TextTitle() As String
        Get
            Return lbl.Text
        End Get
        Set(ByVal value As String)
            lbl.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Callers see % where the box shows *: an empty box reads "%", "AB**" reads "AB%" (the box
    ''' collapses to "AB*"), and setting "%" or "*" clears the box.
    ''' </summary>
    Public Property Text() As String
        Get
            Return RemoveStars(txtID.Text, True)
        End Get
        Set(ByVal value As String)
            value = Replace(value, "%", "*")
            If value Is Nothing Then value = ""
            If value.Equals("*") Then value = ""
            txtID.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Returns "" for an empty box, otherwise a fragment such as "Title: ABC; ", with the marker
    ''' always written as &lt;Listed&gt;.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property TextSelected() As String
        Get
            Dim rt As String = ""
            If txtID.Text.ToLower.Equals("<listed>") Then
                rt = TextTitle & ": <Listed>; "
            ElseIf Not txtID.Text.Equals("") Then
                rt = TextTitle & ": " & txtID.Text & "; "
            End If
            Return rt
        End Get
    End Property

    Public Event ButtonClick As OnButtonClick
    Public Event BefFind As OnBefFind

    Public Property ButtonChecked() As Boolean
        Get
            Return BtnChecked
        End Get
        Set(ByVal value As Boolean)
            BtnChecked = value
        End Set
    End Property

    Public Property ButtonVisible() As Boolean
        Get
            Return btnCheck.Visible
        End Get
        Set(ByVal value As Boolean)
            btnCheck.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' Design-time clicks are ignored, and the flag flips before ButtonClick is raised, so handlers
    ''' read the new state.
    ''' </summary>
    Private Sub btnCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheck.Click
        If Me.DesignMode Then Exit Sub

        If ButtonChecked Then
            ButtonChecked = False
        Else
            ButtonChecked = True
        End If

        RaiseEvent ButtonClick(sender, e)

    End Sub

    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property Listed() As New CZ_clsPrintList

#End Region

#Region "Functions"
    ''' <summary>
    ''' Replaces each ** with * and recurses until none remain, writing each step into txtID, so
    ''' "A****" becomes "A**" then "A*". With isStar, an empty result becomes "*" and every *
    ''' becomes %, so "A*" returns "A%".
    ''' </summary>
    Private Function RemoveStars(ByVal val As String, ByVal isStar As Boolean) As String
        Dim str As String = val

        If val.Length >= 2 Then
            If val.Contains("**") Then
                val = Replace(val, "**", "*")
                txtID.Text = val
                str = RemoveStars(val, isStar)
            End If
        End If

        If isStar Then
            If str.Equals("") Then str = "*"
            Return Replace(str, "*", "%")
        Else
            Return str
        End If

    End Function

    ''' <summary>
    ''' SelectedDel runs first, so the stored selection is removed even when the box holds a single
    ''' entry. SelectedSave runs only for the marker, and any other text returns True.
    ''' </summary>
    Public Function DataSave() As Boolean
        With Listed
            .SelectedDel()

            If txtID.Text.ToLower.Equals("<listed>") Then
                Return .SelectedSave
            Else
                Return True
            End If
        End With
    End Function

    ''' <summary>
    ''' Normalises without the % conversion and blanks a lone * or %, so a bare wildcard counts as
    ''' empty when JS_ErrorValidate checks the box.
    ''' </summary>
    Public Function IsErrorValidate(Optional ByVal msg As String = "") As Boolean
        txtID.Text = RemoveStars(txtID.Text, False)
        If txtID.Text.Equals("*") Then txtID.Text = ""
        If txtID.Text.Equals("%") Then txtID.Text = ""

        Return JS_Funs.JS_ErrorValidate(txtID, msg)
    End Function

#End Region

#Region "Control Events"
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Listed = New CZ_clsPrintList
        Me.Height = 40
    End Sub

    ''' <summary>
    ''' BefFind fires before the dialog opens, while F3 opens it without raising BefFind.
    ''' </summary>
    Private Sub txtID_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtID.ButtonClick
        RaiseEvent BefFind(sender, e)
        Find()
    End Sub

    Private Sub txtID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtID.KeyDown
        If e.KeyCode = Keys.F3 Then Call Find()
    End Sub

    Public Sub TextClear()
        txtID.Text = ""
    End Sub

#End Region

#Region "Sub Functions Controls"
    ''' <summary>
    ''' Cancelling leaves Listed unchanged. Two or more saved rows show the marker, one row shows
    ''' EntryID, and none clears the box.
    ''' </summary>
    Private Sub Find()
        Dim frm As New AP_frmPrintList
        With (frm)
            .Listed = Listed.Clone

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Listed = .Listed.Clone

                If .Listed.DataSaved.Rows.Count > 1 Then
                    txtID.Text = "<Listed>"
                ElseIf .Listed.DataSaved.Rows.Count = 1 Then
                    txtID.Text = .EntryID
                Else
                    txtID.Text = ""
                End If
            End If
        End With
    End Sub

#End Region

End Class
