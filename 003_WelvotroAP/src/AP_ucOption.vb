' Wraps a radio group, a title label and a check box in one user control, and exposes their
' settings through pass-through properties. Callers fill the radio group with ItemAdd, read or set
' the selected Byte through Value, and listen to ValueChanged. A tooltip handler hit-tests the
' mouse against each item's rectangle to show that item's own tip text.
Imports DevExpress.Utils
Imports Welvotro.Libs

Public Class AP_ucOption
#Region "Members"
    Public Sub ItemClear()
        optGroup.Properties.Items.Clear()
    End Sub
    ''' <summary>
    ''' Each item carries a Byte value that Value reads back, plus tip text that the tooltip handler
    ''' later finds by the item's position in the list.
    ''' </summary>
    Public Sub ItemAdd(ByVal value As Byte, ByVal desc As String, ByVal tips As String)
        Dim oGroupItem As New Libs.JS_RadioGroupItem(value, desc, tips)
        optGroup.Properties.Items.Add(oGroupItem)
    End Sub
#End Region

#Region "Properties"
    Public Property Columns() As Integer
        Set(ByVal value As Integer)
            optGroup.Properties.Columns = value
        End Set
        Get
            Return optGroup.Properties.Columns
        End Get
    End Property
    Public Property ItemsLayout() As DevExpress.XtraEditors.RadioGroupItemsLayout
        Set(ByVal value As DevExpress.XtraEditors.RadioGroupItemsLayout)
            optGroup.Properties.ItemsLayout = value
        End Set
        Get
            Return optGroup.Properties.ItemsLayout
        End Get
    End Property
    Public Property TextTitle() As String
        Set(ByVal value As String)
            lblTitle.Text = value
        End Set
        Get
            Return lblTitle.Text
        End Get
    End Property
    Public Property Value() As Byte
        Set(ByVal value As Byte)
            optGroup.EditValue = value
        End Set
        Get
            ' CByte turns a Nothing EditValue (no item selected) into 0, so 0 cannot be told apart
            ' from an item whose value is 0.
            Return CByte(optGroup.EditValue)
        End Get
    End Property
    Public Property TextCheck() As String
        Set(ByVal value As String)
            chkCheck.Text = value
        End Set
        Get
            Return chkCheck.Text
        End Get
    End Property
    Public Property TooltipCheck() As String
        Set(ByVal value As String)
            chkCheck.ToolTip = value
        End Set
        Get
            Return chkCheck.ToolTip
        End Get
    End Property
    Public Property IsChecked() As Boolean
        Set(ByVal value As Boolean)
            chkCheck.Checked = value
        End Set
        Get
            Return chkCheck.Checked
        End Get
    End Property
    Public Property EnabledChk() As Boolean
        Set(ByVal value As Boolean)
            chkCheck.Enabled = value
        End Set
        Get
            Return chkCheck.Enabled
        End Get
    End Property
    Public Property VisibleChk() As Boolean
        Set(ByVal value As Boolean)
            chkCheck.Visible = value
        End Set
        Get
            Return chkCheck.Visible
        End Get
    End Property
#End Region

#Region "Events"
    Public Delegate Sub OnValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Public Event ValueChanged As OnValueChanged
    ''' <summary>
    ''' Setting Value in code also changes EditValue, so ValueChanged fires for programmatic changes
    ''' too.
    ''' </summary>
    Private Sub optGroup_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optGroup.EditValueChanged
        ' The sender is the user control rather than the inner radio group, so handlers see this
        ' control.
        RaiseEvent ValueChanged(Me, New System.EventArgs)
    End Sub
    Private Sub ToolTipController1_GetActiveObjectInfo(ByVal sender As Object, ByVal e As ToolTipControllerGetActiveObjectInfoEventArgs) Handles ToolTipController1.GetActiveObjectInfo

        ' Controls other than the radio group get no Info, so they show no tooltip.
        If Not TypeOf e.SelectedControl Is JS_RadioGroup Then Return
        Dim oGroup As JS_RadioGroup = CType(e.SelectedControl, JS_RadioGroup)
        If oGroup Is Nothing Then Return
        For i As Integer = 0 To oGroup.Properties.Items.Count - 1
            Dim r As Rectangle = oGroup.GetItemRectangle(i)
            ' Only the first item whose rectangle holds the mouse position supplies the tip. For
            ' example, with the pointer over the third item, i is 2 and that item's ItemTips is
            ' shown.
            If r.Contains(e.ControlMousePosition) Then
                Dim oVal As Libs.JS_RadioGroupItem = TryCast(oGroup.Properties.Items(i), Libs.JS_RadioGroupItem)
                ' Passing the item index as the tooltip's object ties the tip to that item, so
                ' moving to another item gives its own tip.
                e.Info = New ToolTipControlInfo(i, oVal.ItemTips)
                Exit For
            End If
        Next
    End Sub

#End Region

End Class
