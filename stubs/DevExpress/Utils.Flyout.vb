' Stand-in for DevExpress Utils FlyoutPanel and Utils.Win: a panel that shows beside its owner control on ShowPopup and
' hides on HidePopup (or on a click outside when the options say so).
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevExpress.Utils.Win
    Public Enum PopupToolWindowAnchor
        Manual = 0
        Top = 1
        TopLeft = 2
        TopCenter = 3
        TopRight = 4
        Left = 5
        Center = 6
        Right = 7
        RightTop = 8
        Bottom = 9
        BottomLeft = 10
        BottomRight = 11
        BottomRightLeft = 12
    End Enum
    Public Enum PopupToolWindowAnimation
        [Default] = 3
        None = 0
        Slide = 1
        Fade = 2
    End Enum
    Public Interface IPopupControlEx
        ReadOnly Property PopupWindow As Form
    End Interface
End Namespace

Namespace DevExpress.Utils
    Partial Public Class FlyoutPanelOptions
        Public Property AnchorType As Win.PopupToolWindowAnchor = Win.PopupToolWindowAnchor.TopRight
        Public Property AnimationType As Win.PopupToolWindowAnimation
        Public Property CloseOnOuterClick As Boolean = True
        Public Property CloseOnHidingOwner As Boolean = True
        Public Property HorzIndent As Integer
        Public Property VertIndent As Integer
        Public Property Location As Point
    End Class

    Partial Public Class FlyoutPanelBeakPanelOptions
        Public Property CloseOnOuterClick As Boolean = True
        Public Property BeakLocation As BeakPanelBeakLocation
        Public Property BackColor As Color
        Public Property BorderColor As Color
        Public Property Opacity As Double = 1
    End Class

    Public Class FlyoutPanelEventArgs
        Inherits EventArgs
        Public Property Cancel As Boolean
        Public Property Reason As Integer
    End Class
    Public Delegate Sub FlyoutPanelEventHandler(sender As Object, e As FlyoutPanelEventArgs)

    Partial Public Class FlyoutPanel
        Inherits Panel
        Implements ISupportInitialize, IMessageFilter
        Private _filtering As Boolean
        Public ReadOnly Property Options As New FlyoutPanelOptions
        Public ReadOnly Property OptionsBeakPanel As New FlyoutPanelBeakPanelOptions
        Public ReadOnly Property OptionsButtonPanel As New FlyoutPanelButtonOptions
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel(Me)
        Public Property OwnerControl As Control
        Public Property ParentForm As Form
        Public Event Showing As FlyoutPanelEventHandler
        Public Event Shown As FlyoutPanelEventHandler
        Public Event Hiding As FlyoutPanelEventHandler
        Public Event Hidden As FlyoutPanelEventHandler
        Public Event ButtonClick As EventHandler
        Public Sub New()
            Visible = False
            BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            AddHandler Appearance.Changed, Sub() Appearance.ApplyTo(Me)
        End Sub
        Public ReadOnly Property IsPopupOpen As Boolean
            Get
                Return Visible
            End Get
        End Property
        ''' Places the panel on its owner's form (over a designer parent that may be hidden), at the owner's anchor corner, on top.
        Public Sub ShowPopup()
            ShowPopup(False)
        End Sub
        ''' <summary>
        ''' The immediate flag and Options.AnimationType are ignored here, so the panel shows and
        ''' hides at once, while DevExpress animates the flyout unless told to skip it.
        ''' </summary>
        Public Sub ShowPopup(immediate As Boolean)
            Dim a As New FlyoutPanelEventArgs
            RaiseEvent Showing(Me, a)
            If a.Cancel Then Return
            ' Unlike DevExpress, which shows the flyout in its own popup window, this stub moves
            ' the panel into the owner's form (or ParentForm, or its current parent), converting
            ' its location through screen coordinates so it stays where it was on screen.
            Dim host = If(CType(OwnerControl?.FindForm(), Control), If(ParentForm, Parent))
            If host IsNot Nothing AndAlso Parent IsNot host Then
                If Parent IsNot Nothing Then Location = host.PointToClient(Parent.PointToScreen(Location))
                host.Controls.Add(Me)
            End If
            If OwnerControl IsNot Nothing AndAlso Parent IsNot Nothing AndAlso Options.AnchorType <> Win.PopupToolWindowAnchor.Manual Then
                Dim r = Parent.RectangleToClient(OwnerControl.RectangleToScreen(OwnerControl.ClientRectangle))
                Dim x = r.Left, y = r.Top
                Select Case Options.AnchorType
                    Case Win.PopupToolWindowAnchor.TopRight, Win.PopupToolWindowAnchor.RightTop, Win.PopupToolWindowAnchor.Right, Win.PopupToolWindowAnchor.BottomRight, Win.PopupToolWindowAnchor.BottomRightLeft
                        x = r.Right - Width
                    Case Win.PopupToolWindowAnchor.TopCenter, Win.PopupToolWindowAnchor.Center, Win.PopupToolWindowAnchor.Top, Win.PopupToolWindowAnchor.Bottom
                        x = r.Left + (r.Width - Width) \ 2
                End Select
                Select Case Options.AnchorType
                    Case Win.PopupToolWindowAnchor.Bottom, Win.PopupToolWindowAnchor.BottomLeft, Win.PopupToolWindowAnchor.BottomRight, Win.PopupToolWindowAnchor.BottomRightLeft
                        y = r.Bottom - Height
                    Case Win.PopupToolWindowAnchor.Center, Win.PopupToolWindowAnchor.Left, Win.PopupToolWindowAnchor.Right
                        y = r.Top + (r.Height - Height) \ 2
                End Select
                Location = New Point(Math.Max(0, x + Options.HorzIndent), Math.Max(0, y + Options.VertIndent))
            ElseIf Options.AnchorType = Win.PopupToolWindowAnchor.Manual AndAlso Not Options.Location.IsEmpty Then
                Location = Options.Location
            End If
            Visible = True
            BringToFront()
            If Options.CloseOnOuterClick AndAlso Not _filtering Then
                Application.AddMessageFilter(Me) : _filtering = True
            End If
            RaiseEvent Shown(Me, New FlyoutPanelEventArgs)
        End Sub
        Public Sub HidePopup()
            HidePopup(False)
        End Sub
        Public Sub HidePopup(immediate As Boolean)
            If _filtering Then Application.RemoveMessageFilter(Me) : _filtering = False
            If Not Visible Then Return
            Dim a As New FlyoutPanelEventArgs
            RaiseEvent Hiding(Me, a)
            If a.Cancel Then Return
            Visible = False
            RaiseEvent Hidden(Me, New FlyoutPanelEventArgs)
        End Sub
        ''' A mouse press outside the panel closes it.
        Private Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            Const WM_LBUTTONDOWN = &H201, WM_RBUTTONDOWN = &H204
            If (m.Msg = WM_LBUTTONDOWN OrElse m.Msg = WM_RBUTTONDOWN) AndAlso Visible AndAlso IsHandleCreated Then
                If Not RectangleToScreen(ClientRectangle).Contains(Control.MousePosition) Then BeginInvoke(New Action(Sub() HidePopup()))
            End If
            Return False
        End Function
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Protected Overrides Sub Dispose(disposing As Boolean)
            If _filtering Then Application.RemoveMessageFilter(Me) : _filtering = False
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Partial Public Class FlyoutPanelButtonOptions
        Public Property ShowButtonPanel As Boolean
        Public Property ButtonPanelLocation As Integer
        Public Property ButtonPanelHeight As Integer
    End Class

    Partial Public Class FlyoutPanelControl
        Inherits XtraEditors.PanelControl
        Public Property FlyoutPanel As FlyoutPanel
    End Class
End Namespace
