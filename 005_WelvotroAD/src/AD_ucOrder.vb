' Builds a dashboard of seven DevExpress widget documents laid out on a five-column, two-row grid,
' each hosting a different child control. When the control loads outside the designer, LayoutLoad
' adds the documents to WidgetView1, attaches QueryControl, and gives each document its grid cell,
' caption, image, a locked close setting and one image-only header button wired to its own click
' handler. The view calls QueryControl to get content, which creates a new instance of the
' matching child control. Each header-button handler casts that hosted control back to its
' concrete type and calls its DataLoad or ShowOption method.
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraBars.Docking2010.Views.Widget

Public Class AD_ucOrder
    ''' <summary>
    ''' The seven documents live as long as this control and serve as identity keys. QueryControl
    ''' compares against them by reference, and the click handlers read each one's Control to reach
    ''' the child instance created for it.
    ''' </summary>
    Dim DocOO As New Document, DocPO As New Document, DocSO As New Document, DocMO As New Document, DocUS As New Document, DocCR As New Document, DocOP As New Document

    ''' <summary>
    ''' The same recipe is repeated for every document: build an image-only header button, set the
    ''' grid cell and span, set captions and names, lock closing, attach the button, then route the
    ''' document's CustomButtonClick to its own handler.
    ''' </summary>
    Private Sub LayoutLoad()
        WidgetView1.Documents.AddRange({DocOO, DocPO, DocSO, DocMO, DocUS, DocCR, DocOP})
        AddHandler WidgetView1.QueryControl, AddressOf QueryControl

        ' UseCaption False with an empty caption leaves only the image on the header. Each
        ' document gets its own button instance, so a click raises CustomButtonClick only on the
        ' document that owns it.
        Dim CustomHeaderSO As New CustomHeaderButton
        With CustomHeaderSO
            .Caption = ""
            .UseCaption = False
            .ImageOptions.Image = My.Resources.Apply_16x16
        End With

        ' The top row fills columns 0 through 4 from left to right: SO 0, PO 1, MO 2, OO 3 and OP
        ' 4, each with RowSpan 1 except OP.
        With DocSO
            .ColumnIndex = 0
            .ColumnSpan = 1
            .RowIndex = 0
            .RowSpan = 1

            .Caption = "Đơn hàng"
            .ControlName = "AD_ucOrderSO"
            .ControlTypeName = "Welvotro.AD.AD_ucOrderSO"
            .Image = My.Resources.switchtimescalesto_16x16
            ' With closing disabled the widget stays on the dashboard, so its header button and
            ' hosted control stay reachable.
            .Properties.AllowClose = DevExpress.Utils.DefaultBoolean.False
            .CustomHeaderButtons.AddRange({CustomHeaderSO})
        End With
        AddHandler DocSO.CustomButtonClick, AddressOf DocSO_CustomButtonClick

        Dim CustomHeaderPO As New CustomHeaderButton
        With CustomHeaderPO
            .Caption = ""
            .UseCaption = False
            .ImageOptions.Image = My.Resources.Apply_16x16
        End With

        With DocPO
            .ColumnIndex = 1
            .ColumnSpan = 1
            .RowIndex = 0
            .RowSpan = 1

            .Caption = "Đơn đặt hàng"
            .ControlName = "AD_ucOrderPO"
            .ControlTypeName = "Welvotro.AD.AD_ucOrderPO"
            .Image = My.Resources.switchtimescalesto_16x16
            .Properties.AllowClose = DevExpress.Utils.DefaultBoolean.False
            .CustomHeaderButtons.AddRange({CustomHeaderPO})
        End With
        AddHandler DocPO.CustomButtonClick, AddressOf DocPO_CustomButtonClick

        Dim CustomHeaderMO As New CustomHeaderButton
        With CustomHeaderMO
            .Caption = ""
            .UseCaption = False
            .ImageOptions.Image = My.Resources.Apply_16x16
        End With

        With DocMO
            .ColumnIndex = 2
            .ColumnSpan = 1
            .RowIndex = 0
            .RowSpan = 1

            .Caption = "Lệnh sản xuất"
            .ControlName = "AD_ucOrderMO"
            .ControlTypeName = "Welvotro.AD.AD_ucOrderMO"
            .Image = My.Resources.switchtimescalesto_16x16
            .Properties.AllowClose = DevExpress.Utils.DefaultBoolean.False
            .CustomHeaderButtons.AddRange({CustomHeaderMO})
        End With
        AddHandler DocMO.CustomButtonClick, AddressOf DocMO_CustomButtonClick

        Dim CustomHeaderOO As New CustomHeaderButton
        With CustomHeaderOO
            .Caption = ""
            .UseCaption = False
            .ImageOptions.Image = My.Resources.Apply_16x16
        End With

        With DocOO
            .ColumnIndex = 3
            .ColumnSpan = 1
            .RowIndex = 0
            .RowSpan = 1

            .Caption = "Đơn đặt hàng GC"
            .ControlName = "AD_ucOrderOO"
            .ControlTypeName = "Welvotro.AD.AD_ucOrderOO"
            .Image = My.Resources.switchtimescalesto_16x16
            .Properties.AllowClose = DevExpress.Utils.DefaultBoolean.False
            .CustomHeaderButtons.AddRange({CustomHeaderOO})
        End With
        AddHandler DocOO.CustomButtonClick, AddressOf DocOO_CustomButtonClick

        Dim CustomHeaderUS As New CustomHeaderButton
        With CustomHeaderUS
            .Caption = ""
            .UseCaption = False
            .ImageOptions.Image = My.Resources.Apply_16x16
        End With

        ' The bottom row is split into two halves: US covers columns 0 and 1 (ColumnSpan 2), and
        ' CR covers columns 2 and 3.
        With DocUS
            .ColumnIndex = 0
            .ColumnSpan = 2
            .RowIndex = 1
            .RowSpan = 1

            .Caption = "Thống kê sử dụng"
            .ControlName = "AD_ucOrderOO"
            .ControlTypeName = "Welvotro.AD.AD_ucOrderOO"
            .Image = My.Resources.switchtimescalesto_16x16
            .Properties.AllowClose = DevExpress.Utils.DefaultBoolean.False
            .CustomHeaderButtons.AddRange({CustomHeaderUS})
        End With
        AddHandler DocUS.CustomButtonClick, AddressOf DocUS_CustomButtonClick

        Dim CustomHeaderCR As New CustomHeaderButton
        With CustomHeaderCR
            .Caption = ""
            .UseCaption = False
            .ImageOptions.Image = My.Resources.Apply_16x16
        End With

        With DocCR
            .ColumnIndex = 2
            .ColumnSpan = 2
            .RowIndex = 1
            .RowSpan = 1

            .Caption = "Lịch xe giao nhận"
            .ControlName = "AD_ucOrderOO"
            .ControlTypeName = "Welvotro.AD.AD_ucOrderOO"
            .Image = My.Resources.switchtimescalesto_16x16
            .Properties.AllowClose = DevExpress.Utils.DefaultBoolean.False
            .CustomHeaderButtons.AddRange({CustomHeaderCR})
        End With
        AddHandler DocCR.CustomButtonClick, AddressOf DocCR_CustomButtonClick

        Dim CustomHeaderOP As New CustomHeaderButton
        With CustomHeaderOP
            .Caption = ""
            .UseCaption = False
            .ImageOptions.Image = My.Resources.Apply_16x16
        End With

        ' OP sits in column 4 with RowSpan 2, so it runs down the full right edge beside both
        ' rows. Rows 0 and 1 together give five columns by two rows.
        With DocOP
            .ColumnIndex = 4
            .ColumnSpan = 1
            .RowIndex = 0
            .RowSpan = 2

            .Caption = "Chứng từ chưa đóng"
            .ControlName = "AD_ucOpening"
            .ControlTypeName = "Welvotro.AD.AD_ucOpening"
            .Image = My.Resources.switchtimescalesto_16x16
            .Properties.AllowClose = DevExpress.Utils.DefaultBoolean.False
            .CustomHeaderButtons.AddRange({CustomHeaderOP})
        End With
        AddHandler DocOP.CustomButtonClick, AddressOf DocOP_CustomButtonClick

    End Sub

    ''' <summary>
    ''' The Ifs are independent checks rather than ElseIf, but the seven documents are distinct
    ''' instances, so at most one can match. A matching document gets a freshly constructed child
    ''' control each time the view raises this event.
    ''' </summary>
    Sub QueryControl(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.Views.QueryControlEventArgs)
        If CType(e, DevExpress.XtraBars.Docking2010.Views.DocumentEventArgs).Document Is DocOO Then e.Control = New AD_ucOrderOO
        If CType(e, DevExpress.XtraBars.Docking2010.Views.DocumentEventArgs).Document Is DocPO Then e.Control = New AD_ucOrderPO
        If CType(e, DevExpress.XtraBars.Docking2010.Views.DocumentEventArgs).Document Is DocSO Then e.Control = New AD_ucOrderSO
        If CType(e, DevExpress.XtraBars.Docking2010.Views.DocumentEventArgs).Document Is DocMO Then e.Control = New AD_ucOrderMO
        If CType(e, DevExpress.XtraBars.Docking2010.Views.DocumentEventArgs).Document Is DocUS Then e.Control = New AD_ucUser
        If CType(e, DevExpress.XtraBars.Docking2010.Views.DocumentEventArgs).Document Is DocCR Then e.Control = New AD_ucCarry
        If CType(e, DevExpress.XtraBars.Docking2010.Views.DocumentEventArgs).Document Is DocOP Then e.Control = New AD_ucOpening
        ' A document that matches none of the seven still receives an empty Control, so the view
        ' is never handed Nothing.
        If e.Control Is Nothing Then e.Control = New Control
    End Sub
    ''' <summary>
    ''' Visual Basic relaxed delegates let this parameterless method handle CustomButtonClick.
    ''' TryCast recovers the concrete type that QueryControl placed in DocSO so that DataLoad can be
    ''' called on it. The PO, MO, OO and OP handlers below repeat this for their own types.
    ''' </summary>
    Private Sub DocSO_CustomButtonClick()
        Dim ucOrder As AD_ucOrderSO = TryCast(DocSO.Control, AD_ucOrderSO)
        ucOrder.DataLoad()
    End Sub
    Private Sub DocPO_CustomButtonClick()
        Dim ucOrder As AD_ucOrderPO = TryCast(DocPO.Control, AD_ucOrderPO)
        ucOrder.DataLoad()
    End Sub
    Private Sub DocMO_CustomButtonClick()
        Dim ucOrder As AD_ucOrderMO = TryCast(DocMO.Control, AD_ucOrderMO)
        ucOrder.DataLoad()
    End Sub
    Private Sub DocOO_CustomButtonClick()
        Dim ucOrder As AD_ucOrderOO = TryCast(DocOO.Control, AD_ucOrderOO)
        ucOrder.DataLoad()
    End Sub
    ''' <summary>
    ''' Unlike the order handlers, the US and CR buttons call ShowOption on their hosted controls
    ''' instead of DataLoad.
    ''' </summary>
    Private Sub DocUS_CustomButtonClick()
        Dim ucUser As AD_ucUser = TryCast(DocUS.Control, AD_ucUser)
        ucUser.ShowOption()
    End Sub
    Private Sub DocCR_CustomButtonClick()
        Dim ucCarry As AD_ucCarry = TryCast(DocCR.Control, AD_ucCarry)
        ucCarry.ShowOption()
    End Sub
    Private Sub DocOP_CustomButtonClick()
        Dim ucOpening As AD_ucOpening = TryCast(DocOP.Control, AD_ucOpening)
        ucOpening.DataLoad()
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' In the designer the layout is skipped, so no resources are loaded, no handlers are
        ' attached and no child controls are constructed at design time.
        If Me.DesignMode Then Exit Sub
        LayoutLoad()
    End Sub

End Class
