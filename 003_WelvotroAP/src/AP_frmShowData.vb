' Dialog that shows the caller's message and data, then reports the user's choice in Result. Set
' GridID, Msg, Data and CanIgnore before showing it, because Load reads them only once. Result is
' set to 1 on load, and the edit action changes it to 2 while closing with Cancel.
Imports Welvotro.Libs

Public Class AP_frmShowData

#Region " Khai báo "
    Public Property GridID As String
    Public Property Msg As String
    Public Property Data As Object
    Public Property CanIgnore As Boolean
    ''' <summary>The name other screens give CanIgnore.</summary>
    Public Property CanCancel As Boolean
        Get
            Return CanIgnore
        End Get
        Set(value As Boolean)
            CanIgnore = value
        End Set
    End Property
    Public Property Result As Byte
#End Region

#Region " Private"
    Private Sub GridView()
        ' Lays out dgbData from GridID before Load binds Data to dgcData.
        With New JS_BandLayout
            .GridID = GridID
            .BandGrid = dgbData
            .Layout()
        End With
    End Sub
#End Region

#Region " Form"
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GridView()
        txtMsg.Text = Msg
        dgcData.DataSource = Data

        ' Default answer, so any close other than the edit action leaves 1.
        Me.Result = 1

        With JS_ActionBar1
            .AddEnable = True
            .CloseEnable = True
            ' The edit action acts as the ignore choice and is offered only when CanIgnore is
            ' true.
            .EditEnable = CanIgnore
        End With

    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        Me.Result = 2
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        Me.Result = 1
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
#End Region

End Class
