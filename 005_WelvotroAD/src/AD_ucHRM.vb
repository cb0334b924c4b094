' Builds a widget dashboard of three fixed tiles: two side by side in row 0 and one spanning both
' columns in row 1. Each tile hosts an HRM user control created on demand. LayoutLoad adds the
' documents and hooks QueryControl, which creates the control for whichever document the view asks
' about. Each tile has an icon-only header button whose click calls ShowOption on the control that
' tile hosts. The layout is built only at run time, from Me_Load.
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraBars.Docking2010.Views.Widget

Public Class AD_ucHRM
    ''' <summary>
    ''' The HRM dashboard: one tile for each of AD_ucHRM1 (staff structure), AD_ucHRM2 (staff changes)
    ''' and AD_ucHRM3 (attendance), each with a header button that opens the tile's options.
    ''' </summary>
    Dim DocH1 As New Document, DocH2 As New Document, DocH3 As New Document

    Private Sub LayoutLoad()
        WidgetView1.Documents.AddRange({DocH1, DocH2, DocH3})
        ' The view raises QueryControl when it needs a tile's content, so each tile's control is
        ' built then rather than here.
        AddHandler WidgetView1.QueryControl, AddressOf QueryControl

        Dim CustomHeaderH1 As New CustomHeaderButton
        With CustomHeaderH1
            .Caption = ""
            .UseCaption = False
            .ImageOptions.Image = My.Resources.Apply_16x16
        End With
        With DocH1
            .ColumnIndex = 0
            .ColumnSpan = 1
            .RowIndex = 0
            .RowSpan = 1
            .Caption = "Cơ cấu nhân sự"
            .ControlName = "AD_ucHRM1"
            .ControlTypeName = "Welvotro.AD.AD_ucHRM1"
            .Image = My.Resources.switchtimescalesto_16x16
            ' Tiles cannot be closed by the user.
            .Properties.AllowClose = DevExpress.Utils.DefaultBoolean.False
            .CustomHeaderButtons.AddRange({CustomHeaderH1})
        End With
        AddHandler DocH1.CustomButtonClick, AddressOf DocH1_CustomButtonClick

        Dim CustomHeaderH2 As New CustomHeaderButton
        With CustomHeaderH2
            .Caption = ""
            .UseCaption = False
            .ImageOptions.Image = My.Resources.Apply_16x16
        End With
        With DocH2
            .ColumnIndex = 1
            .ColumnSpan = 1
            .RowIndex = 0
            .RowSpan = 1
            .Caption = "Biến động nhân sự"
            .ControlName = "AD_ucHRM2"
            .ControlTypeName = "Welvotro.AD.AD_ucHRM2"
            .Image = My.Resources.switchtimescalesto_16x16
            .Properties.AllowClose = DevExpress.Utils.DefaultBoolean.False
            .CustomHeaderButtons.AddRange({CustomHeaderH2})
        End With
        AddHandler DocH2.CustomButtonClick, AddressOf DocH2_CustomButtonClick

        Dim CustomHeaderH3 As New CustomHeaderButton
        With CustomHeaderH3
            .Caption = ""
            .UseCaption = False
            .ImageOptions.Image = My.Resources.Apply_16x16
        End With
        With DocH3
            .ColumnIndex = 0
            ' The attendance tile spans both columns of the second row.
            .ColumnSpan = 2
            .RowIndex = 1
            .RowSpan = 1
            .Caption = "Chấm công"
            .ControlName = "AD_ucHRM3"
            .ControlTypeName = "Welvotro.AD.AD_ucHRM3"
            .Image = My.Resources.switchtimescalesto_16x16
            .Properties.AllowClose = DevExpress.Utils.DefaultBoolean.False
            .CustomHeaderButtons.AddRange({CustomHeaderH3})
        End With
        AddHandler DocH3.CustomButtonClick, AddressOf DocH3_CustomButtonClick
    End Sub

    Sub QueryControl(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.Views.QueryControlEventArgs)
        ' Documents are matched by reference; the event args are cast to read which document is
        ' asked for.
        If CType(e, DevExpress.XtraBars.Docking2010.Views.DocumentEventArgs).Document Is DocH1 Then e.Control = New AD_ucHRM1
        If CType(e, DevExpress.XtraBars.Docking2010.Views.DocumentEventArgs).Document Is DocH2 Then e.Control = New AD_ucHRM2
        If CType(e, DevExpress.XtraBars.Docking2010.Views.DocumentEventArgs).Document Is DocH3 Then e.Control = New AD_ucHRM3
        ' Any other document gets an empty Control, so the view is not left without content.
        If e.Control Is Nothing Then e.Control = New Control
    End Sub
    ''' <summary>
    ''' Takes no parameters, which VB's relaxed delegate conversion allows. It reads the control
    ''' DocH1 hosts at the time of the click.
    ''' </summary>
    Private Sub DocH1_CustomButtonClick()
        Dim uc As AD_ucHRM1 = TryCast(DocH1.Control, AD_ucHRM1)
        uc.ShowOption()
    End Sub
    Private Sub DocH2_CustomButtonClick()
        Dim uc As AD_ucHRM2 = TryCast(DocH2.Control, AD_ucHRM2)
        uc.ShowOption()
    End Sub
    Private Sub DocH3_CustomButtonClick()
        Dim uc As AD_ucHRM3 = TryCast(DocH3.Control, AD_ucHRM3)
        uc.ShowOption()
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Skipped in the designer so no documents or controls are created there.
        If Me.DesignMode Then Exit Sub
        LayoutLoad()
    End Sub

End Class
