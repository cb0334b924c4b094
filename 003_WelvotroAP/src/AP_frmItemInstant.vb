' Shows the item instants of one session and transaction: a banded grid of the instant items, a
' second banded grid of the virtual data, and text and numeric boxes for the current item. On load
' the grids are laid out, the data is loaded, and then the boxes are bound. The Add button on the
' action bar only reloads the data.
Imports DevExpress.XtraBars
Imports Welvotro.Libs

Public Class AP_frmItemInstant
    Public Property SessionID As String
    Public Property TransID As String
    Private Property Instant As New IM_clsItemInstant

#Region "Defines"
    Private Sub GridB()
        dgcInst.Dock = DockStyle.Fill
        Dim oLayout As New JS_BandLayout
        With oLayout
            .GridID = "IVMIB"
            .BandGrid = dgvInst
            .Layout()
        End With
        oLayout = Nothing
    End Sub


    Private Sub GridV()
        dgcVirtual.Dock = DockStyle.Fill
        Dim oLayout As New JS_BandLayout
        With oLayout
            .GridID = "IVMIV"
            .BandGrid = dgvVirtual
            .Layout()
        End With
        oLayout = Nothing
    End Sub

    ''' <summary>
    ''' The True argument turns on formatting, so each field is converted to the control's Text or
    ''' Value type.
    ''' </summary>
    Private Sub DataBind()
        txtItemID.DataBindings.Add(New Binding("Text", Instant.ListBind, "ItemID", True))
        txtItemName.DataBindings.Add(New Binding("Text", Instant.ListBind, "ItemName1", True))
        txtUMID1.DataBindings.Add(New Binding("Text", Instant.ListBind, "UMID1", True))
        txtUMID2.DataBindings.Add(New Binding("Text", Instant.ListBind, "UMID2", True))
        txtUMID3.DataBindings.Add(New Binding("Text", Instant.ListBind, "UMID3", True))
        nudQtyUM1.DataBindings.Add(New Binding("Value", Instant.ListBind, "QtyUM1", True))
        nudQtyUM2.DataBindings.Add(New Binding("Value", Instant.ListBind, "QtyUM2", True))
        nudQtyUM3.DataBindings.Add(New Binding("Value", Instant.ListBind, "QtyUM3", True))
    End Sub

    ''' <summary>
    ''' The caller must set SessionID and TransID before the form loads, because they are copied
    ''' into Instant before ItemLoad and VirtLoad run.
    ''' </summary>
    Private Sub DataLoad()
        With Instant
            .SessionID = SessionID
            .TransID = TransID
            .ItemLoad()
            .VirtLoad()
            dgcInst.DataSource = .ListBind
            dgcVirtual.DataSource = .VirtData

            JS_ActionBar1.DataSource = .ListBind
        End With
    End Sub

#End Region
#Region "Handles"

    ''' <summary>
    ''' DataLoad runs before DataBind, so ListBind is already filled when the bindings are created.
    ''' </summary>
    Private Sub Me_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        GridB()
        GridV()
        DataLoad()
        DataBind()
        JS_ActionBar1.AddEnable = True
        JS_ActionBar1.CloseEnable = True
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        DataLoad()
    End Sub

#End Region

End Class
