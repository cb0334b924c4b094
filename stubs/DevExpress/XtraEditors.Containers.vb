' Stand-in for DevExpress XtraEditors: forms, user controls, panels, group boxes, split containers, labels, buttons, message box.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraEditors
    Partial Public Class FormIconOptions
        Public Property Image As Image
        Public Property SvgImage As Object
        Public Property Icon As Icon
        Public Property ShowIcon As Boolean = True
        Public Property LargeImage As Image
    End Class

    Partial Public Class XtraForm
        Inherits Form
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel(Me)
        Public ReadOnly Property IconOptions As New FormIconOptions
        Public Property FormBorderEffect As Integer
        Public Property AllowFormGlass As DefaultBoolean
        Public Property ShowMdiChildCaptionInParentTitle As Boolean
        Public Property MdiChildCaptionFormatString As String = ""
        Public Property HtmlText As String
        Public Property InactiveGlowColor As Color
        Public Property ActiveGlowColor As Color
        Public Property SvgImageSize As Size
        Public Sub New()
            AddHandler Appearance.Changed, Sub() Appearance.ApplyTo(Me)
        End Sub
        Public Shared Property SuppressDeactivation As Boolean
        Public Shared Property AllowFormSkin As Boolean
    End Class

    Partial Public Class XtraUserControl
        Inherits UserControl
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel(Me)
        Public Sub New()
            AddHandler Appearance.Changed, Sub() Appearance.ApplyTo(Me)
        End Sub
    End Class

    Partial Public Class XtraScrollableControl
        Inherits ScrollableControl
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel(Me)
        Public Property AlwaysScrollActiveControlIntoView As Boolean = True
        Public Property FireScrollEventOnMouseWheel As Boolean
        Public Property InvertTouchScroll As Boolean
        Public Property ScrollBarSmallChange As Integer = 5
        Public Sub New()
            AutoScroll = True
            AddHandler Appearance.Changed, Sub() Appearance.ApplyTo(Me)
        End Sub
    End Class

    Partial Public Class XtraPanel
        Inherits Panel
    End Class

    ''' A panel; BorderStyle takes the editors' border styles.
    Partial Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize
        Private _border As BorderStyles = BorderStyles.Default
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel(Me)
        Public Property ContentImage As Image
        Public Property ContentImageAlignment As ContentAlignment
        Public Property AllowTouchScroll As Boolean
        Public Property InvertTouchScroll As Boolean
        Public Property AutoSizeMode As AutoSizeMode
        Public Sub New()
            AddHandler Appearance.Changed, Sub() Appearance.ApplyTo(Me)
            MyBase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        End Sub
        Public Shadows Property BorderStyle As BorderStyles
            Get
                Return _border
            End Get
            Set(value As BorderStyles)
                _border = value
                MyBase.BorderStyle = If(value = BorderStyles.NoBorder, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' A panel with a caption bar (Text) and optional header buttons that raise CustomButtonClick.
    Partial Public Class GroupControl
        Inherits PanelControl
        Private _showCaption As Boolean = True
        Private ReadOnly _header As New FlowLayoutPanel With {.AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink, .WrapContents = False, .BackColor = SystemColors.ControlLight, .Margin = Padding.Empty, .Padding = Padding.Empty}
        Public ReadOnly Property AppearanceCaption As New AppearanceObject
        Public ReadOnly Property CaptionImageOptions As New Controls.EditorButtonImageOptions
        Public Property CaptionImage As Image
        Public Property CaptionImageLocation As GroupElementLocation
        Public Property CaptionImagePadding As Padding
        Public Property CaptionLocation As Locations
        Public Property CustomHeaderButtonsLocation As GroupElementLocation
        Public Property GroupStyle As GroupStyle
        Public Property AllowBorderColorBlending As Boolean
        Public ReadOnly Property CustomHeaderButtons As New ButtonPanel.BaseButtonCollection
        Public Event CustomButtonClick As XtraBars.Docking2010.BaseButtonEventHandler
        Public Event CustomButtonChecked As XtraBars.Docking2010.BaseButtonEventHandler
        Public Event CustomButtonUnchecked As XtraBars.Docking2010.BaseButtonEventHandler
        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
            Padding = New Padding(2, 22, 2, 2)
            Controls.Add(_header)
            AddHandler CustomHeaderButtons.Changed, AddressOf BuildHeader
        End Sub
        Public Property ShowCaption As Boolean
            Get
                Return _showCaption
            End Get
            Set(value As Boolean)
                _showCaption = value
                Padding = New Padding(2, If(value, 22, 2), 2, 2)
                _header.Visible = value
                Invalidate()
            End Set
        End Property
        Private Sub BuildHeader(sender As Object, e As EventArgs)
            DisposeControls(_header)
            For Each b In CustomHeaderButtons
                Dim gb = TryCast(b, ButtonsPanelControl.GroupBoxButton)
                If gb IsNot Nothing AndAlso Not gb.Visible Then Continue For
                Dim btn As New Label With {.Text = b.Properties.Caption, .Tag = b, .AutoSize = True, .Padding = New Padding(3, 2, 3, 2), .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle, .BackColor = SystemColors.Control, .Cursor = Cursors.Hand, .Margin = New Padding(1, 0, 1, 0)}
                If gb IsNot Nothing Then btn.Enabled = gb.Enabled
                Dim bb = b
                AddHandler btn.Click, Sub()
                                          If gb IsNot Nothing AndAlso gb.Style = XtraBars.Docking2010.ButtonStyle.CheckButton Then
                                              gb.Checked = Not gb.Checked
                                              btn.BackColor = If(gb.Checked, SystemColors.ControlDark, SystemColors.Control)
                                              ' This stub raises CustomButtonChecked on every
                                              ' toggle, both checking and unchecking, and never
                                              ' raises CustomButtonUnchecked. DevExpress raises
                                              ' CustomButtonUnchecked when a check button is
                                              ' turned off, so handlers that listen for that event
                                              ' never run here.
                                              RaiseEvent CustomButtonChecked(Me, New XtraBars.Docking2010.BaseButtonEventArgs(bb))
                                          End If
                                          RaiseEvent CustomButtonClick(Me, New XtraBars.Docking2010.BaseButtonEventArgs(bb))
                                      End Sub
                _header.Controls.Add(btn)
            Next
            LayoutHeader()
        End Sub
        Private Sub LayoutHeader()
            _header.Location = New Point(Math.Max(0, Width - _header.Width - 4), 1)
            _header.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        End Sub
        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            LayoutHeader()
        End Sub
        Public Sub PerformCustomButtonClick(button As ButtonPanel.IBaseButton)
            RaiseEvent CustomButtonClick(Me, New XtraBars.Docking2010.BaseButtonEventArgs(button))
        End Sub
        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Not _showCaption Then Return
            Dim r As New Rectangle(0, 0, Width, 20)
            Using b As New SolidBrush(If(AppearanceCaption.BackColor.IsEmpty, SystemColors.ControlLight, AppearanceCaption.BackColor))
                e.Graphics.FillRectangle(b, r)
            End Using
            TextRenderer.DrawText(e.Graphics, Text, If(AppearanceCaption.IsFontSet, AppearanceCaption.Font, Font), New Rectangle(4, 0, Width - 8, 20),
                                  If(AppearanceCaption.ForeColor.IsEmpty, ForeColor, AppearanceCaption.ForeColor), TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
        End Sub
    End Class

    Partial Public Class SplitGroupPanel
        Inherits GroupControl
        Public Sub New()
            ShowCaption = False
            BorderStyle = BorderStyles.NoBorder
        End Sub
    End Class

    ''' Two panels with a movable splitter between them.
    Partial Public Class SplitContainerControl
        Inherits GroupControl
        Private ReadOnly _splitter As New Splitter
        Private _horizontal As Boolean = True, _position As Integer = 100, _fixed As SplitFixedPanel = SplitFixedPanel.Panel1, _visibility As SplitPanelVisibility
        Public ReadOnly Property Panel1 As New SplitGroupPanel With {.Name = "Panel1"}
        Public ReadOnly Property Panel2 As New SplitGroupPanel With {.Name = "Panel2"}
        Private _collapsePanel As SplitCollapsePanel
        Public Property CollapsePanel As SplitCollapsePanel
            Get
                Return _collapsePanel
            End Get
            Set(value As SplitCollapsePanel)
                Dim wasCollapsed = Collapsed
                _collapsePanel = value
                If wasCollapsed Then Collapsed = True
            End Set
        End Property
        ''' <summary>
        ''' Setting IsSplitterFixed only stores the value. The splitter's Enabled state picks it up
        ''' on the next ArrangePanels call, which a change of Horizontal, SplitterPosition,
        ''' FixedPanel or PanelVisibility triggers. DevExpress locks or unlocks the splitter as soon
        ''' as the value is set.
        ''' </summary>
        Public Property IsSplitterFixed As Boolean
        Public Property SplitterBounds As Rectangle
        Public Event SplitterPositionChanged As EventHandler
        Public Event SplitterMoved As EventHandler
        Public Sub New()
            ShowCaption = False
            BorderStyle = BorderStyles.NoBorder
            Padding = Padding.Empty
            _splitter.MinSize = 0
            _splitter.MinExtra = 0
            Panel2.Dock = DockStyle.Fill
            Controls.Add(Panel2)
            Controls.Add(_splitter)
            Controls.Add(Panel1)
            AddHandler _splitter.SplitterMoved, Sub()
                                                    _position = If(_horizontal, Panel1.Width, Panel1.Height)
                                                    RaiseEvent SplitterPositionChanged(Me, EventArgs.Empty)
                                                    RaiseEvent SplitterMoved(Me, EventArgs.Empty)
                                                End Sub
            ArrangePanels()
        End Sub
        ''' True: the panels sit side by side.
        Public Property Horizontal As Boolean
            Get
                Return _horizontal
            End Get
            Set(value As Boolean)
                _horizontal = value : ArrangePanels()
            End Set
        End Property
        Public Property SplitterPosition As Integer
            Get
                Return _position
            End Get
            Set(value As Integer)
                _position = value : ArrangePanels()
                RaiseEvent SplitterPositionChanged(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property FixedPanel As SplitFixedPanel
            Get
                Return _fixed
            End Get
            Set(value As SplitFixedPanel)
                _fixed = value : ArrangePanels()
            End Set
        End Property
        Public Property PanelVisibility As SplitPanelVisibility
            Get
                Return _visibility
            End Get
            Set(value As SplitPanelVisibility)
                _visibility = value : ArrangePanels()
            End Set
        End Property
        Public Property Collapsed As Boolean
            Get
                Return _visibility <> SplitPanelVisibility.Both
            End Get
            Set(value As Boolean)
                If Not value Then
                    PanelVisibility = SplitPanelVisibility.Both
                Else
                    PanelVisibility = If(CollapsePanel = SplitCollapsePanel.Panel2, SplitPanelVisibility.Panel1, SplitPanelVisibility.Panel2)
                End If
            End Set
        End Property
        Private Sub ArrangePanels()
            If Panel1 Is Nothing Then Return
            SuspendLayout()
            Dim fixed2 = _fixed = SplitFixedPanel.Panel2
            Panel1.Dock = If(_horizontal, If(fixed2, DockStyle.Fill, DockStyle.Left), If(fixed2, DockStyle.Fill, DockStyle.Top))
            Panel2.Dock = If(fixed2, If(_horizontal, DockStyle.Right, DockStyle.Bottom), DockStyle.Fill)
            _splitter.Dock = If(_horizontal, If(fixed2, DockStyle.Right, DockStyle.Left), If(fixed2, DockStyle.Bottom, DockStyle.Top))
            Dim sized = If(fixed2, CType(Panel2, Control), Panel1)
            If _horizontal Then sized.Width = Math.Max(0, _position) Else sized.Height = Math.Max(0, _position)
            Controls.SetChildIndex(If(fixed2, Panel1, Panel2), 0)
            Controls.SetChildIndex(_splitter, 1)
            Controls.SetChildIndex(sized, 2)
            Panel1.Visible = _visibility <> SplitPanelVisibility.Panel2
            Panel2.Visible = _visibility <> SplitPanelVisibility.Panel1
            _splitter.Visible = _visibility = SplitPanelVisibility.Both
            _splitter.Enabled = Not IsSplitterFixed
            If _visibility = SplitPanelVisibility.Panel1 Then Panel1.Dock = DockStyle.Fill
            If _visibility = SplitPanelVisibility.Panel2 Then Panel2.Dock = DockStyle.Fill
            ResumeLayout()
        End Sub
        Public Sub SetPanelCollapsed(collapsed As Boolean)
            Me.Collapsed = collapsed
        End Sub
        ''' <summary>
        ''' SwapPanels is empty in this stub, so Panel1 and Panel2 keep their places. In DevExpress
        ''' the call swaps the two panels.
        ''' </summary>
        Public Sub SwapPanels()
        End Sub
        Public Function GetPanelByName(name As String) As SplitGroupPanel
            Return If(name = "Panel2", Panel2, Panel1)
        End Function
    End Class

    Partial Public Class SplitterControl
        Inherits Splitter
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel(Me)
        Public Property ShowSplitGlyph As DefaultBoolean
    End Class

    Partial Public Class LabelControl
        Inherits Label
        Private _mode As LabelAutoSizeMode = LabelAutoSizeMode.Default
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceDisabled As New AppearanceObject
        Public ReadOnly Property AppearanceHovered As New AppearanceObject
        Public ReadOnly Property AppearancePressed As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel(Me)
        Public ReadOnly Property ImageOptions As New LabelImageOptions
        ''' <summary>
        ''' AllowHtmlString and the Line properties are only stored here: the text is drawn by the
        ''' plain Label, so HTML tags show as literal text and no line is drawn. DevExpress renders
        ''' HTML markup and the line when these are set.
        ''' </summary>
        Public Property AllowHtmlString As Boolean
        Public Property LineVisible As Boolean
        Public Property LineLocation As LineLocation
        Public Property LineOrientation As LabelLineOrientation
        Public Property LineColor As Color
        Public Property LineStyle As Drawing2D.DashStyle
        Public Property ShowLineShadow As Boolean
        Public Property ImageAlignToText As ImageAlignToText
        Public Property IndentBetweenImageAndText As Integer
        Public Property UseMnemonic As Boolean
        Public Property ToolTip As String
        Public Property SuperTip As SuperToolTip
        Public Property HtmlImages As Object
        Public Event HyperlinkClick As HyperlinkClickEventHandler
        Public Sub New()
            AutoSize = True
            AddHandler Appearance.Changed, AddressOf Appearance_Changed
        End Sub
        Private Sub Appearance_Changed(sender As Object, e As EventArgs)
            Appearance.ApplyTo(Me)
            If Appearance.Image IsNot Nothing Then Image = Appearance.Image
            Select Case Appearance.TextOptions.HAlignment
                Case HorzAlignment.Center : TextAlign = If(Appearance.TextOptions.VAlignment = VertAlignment.Top, ContentAlignment.TopCenter, ContentAlignment.MiddleCenter)
                Case HorzAlignment.Far : TextAlign = If(Appearance.TextOptions.VAlignment = VertAlignment.Top, ContentAlignment.TopRight, ContentAlignment.MiddleRight)
                Case HorzAlignment.Near : TextAlign = If(Appearance.TextOptions.VAlignment = VertAlignment.Top, ContentAlignment.TopLeft, ContentAlignment.MiddleLeft)
            End Select
        End Sub
        Public Shadows Property AutoSizeMode As LabelAutoSizeMode
            Get
                Return _mode
            End Get
            Set(value As LabelAutoSizeMode)
                _mode = value
                AutoSize = value <> LabelAutoSizeMode.None
            End Set
        End Property
        Protected Sub RaiseHyperlinkClick(e As HyperlinkClickEventArgs)
            RaiseEvent HyperlinkClick(Me, e)
        End Sub
    End Class

    Partial Public Class LabelImageOptions
        Public Property Image As Image
        Public Property SvgImage As Object
        Public Property SvgImageSize As Size
        Public Property Alignment As ContentAlignment
        Public Property ImageList As Object
        Public Property ImageIndex As Integer = -1
    End Class

    Public Class HyperlinkClickEventArgs
        Inherits EventArgs
        Public Property Link As String
        Public Property Text As String
        Public Property MouseArgs As MouseEventArgs
    End Class
    Public Delegate Sub HyperlinkClickEventHandler(sender As Object, e As HyperlinkClickEventArgs)

    ''' A label that acts as a link: a click raises HyperlinkClick.
    Partial Public Class HyperlinkLabelControl
        Inherits LabelControl
        Public Sub New()
            Cursor = Cursors.Hand
            ForeColor = Color.Blue
        End Sub
        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            ' Any click on the label raises HyperlinkClick, with both Link and Text set to the
            ' whole label text and MouseArgs left null. DevExpress raises it only for a click on a
            ' hyperlink in the HTML text, and takes Link from that link's target.
            RaiseHyperlinkClick(New HyperlinkClickEventArgs With {.Text = Text, .Link = Text})
        End Sub
    End Class

    Partial Public Class SimpleButtonImageOptions
        Public Property Image As Image
        Public Property SvgImage As Object
        Public Property SvgImageSize As Size
        Public Property Location As ImageLocation
        Public Property ImageToTextAlignment As ImageAlignToText
        Public Property ImageToTextIndent As Integer
        Public Property ImageList As Object
        Public Property ImageIndex As Integer = -1
        Public Property AllowGlyphSkinning As DefaultBoolean
    End Class

    Partial Public Class SimpleButton
        Inherits Button
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceDisabled As New AppearanceObject
        Public ReadOnly Property AppearanceHovered As New AppearanceObject
        Public ReadOnly Property AppearancePressed As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel(Me)
        Public ReadOnly Property ImageOptions As New SimpleButtonImageOptions
        Public Property AllowFocus As Boolean = True
        Public Property AllowGlassOnAero As DefaultBoolean
        Public Property AllowHtmlDraw As DefaultBoolean
        Public Property ButtonStyle As BorderStyles
        Public Property PaintStyle As Integer
        Public Property ShowFocusRectangle As DefaultBoolean
        Public Property ToolTip As String
        Public Property SuperTip As SuperToolTip
        Public Property ImageLocation As ImageLocation
        Public Property ImageToTextAlignment As ImageAlignToText
        Public Property ImageToTextIndent As Integer
        Public Property AutoWidthInLayoutControl As Boolean
        Public Property AllowAllUp As Boolean
        Public Property GroupIndex As Integer
        Public Property Checked As Boolean
        Public Sub New()
            AddHandler Appearance.Changed, Sub() Appearance.ApplyTo(Me)
        End Sub
        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            ' ImageOptions.Image is copied to Image only once, when the control is created, and
            ' only if Image is still empty. Later changes to ImageOptions never appear, whereas
            ' DevExpress updates the glyph at once.
            If Image Is Nothing AndAlso ImageOptions.Image IsNot Nothing Then
                Image = ImageOptions.Image
                ImageAlign = ContentAlignment.MiddleLeft
                TextImageRelation = TextImageRelation.ImageBeforeText
            End If
            If Not AllowFocus Then SetStyle(ControlStyles.Selectable, False)
        End Sub
    End Class

    Partial Public Class CheckButton
        Inherits SimpleButton
        Public Event CheckedChanged As EventHandler
        Protected Overrides Sub OnClick(e As EventArgs)
            ' GroupIndex and AllowAllUp are ignored: each click just flips Checked. DevExpress
            ' unchecks the other CheckButtons with the same GroupIndex, so they act as a radio
            ' group.
            Checked = Not Checked
            RaiseEvent CheckedChanged(Me, EventArgs.Empty)
            MyBase.OnClick(e)
        End Sub
    End Class

    Partial Public Class DropDownButton
        Inherits SimpleButton
        Public Property DropDownControl As Object
        Public Property DropDownArrowStyle As DropDownArrowStyle
        Public Property ActAsDropDown As Boolean
        Public Property ShowArrowButton As Boolean = True
        Public Event ArrowButtonClick As EventHandler
        Private _arrowDown As Boolean
        ''' The arrow part at the right edge: a click there raises ArrowButtonClick instead of Click.
        Private ReadOnly Property ArrowBounds As Rectangle
            Get
                If Not ShowArrowButton OrElse DropDownArrowStyle = DropDownArrowStyle.Hide Then Return Rectangle.Empty
                Return New Rectangle(Width - 16, 0, 16, Height)
            End Get
        End Property
        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            If Not ArrowBounds.IsEmpty Then Padding = New Padding(Padding.Left, Padding.Top, Padding.Right + 14, Padding.Bottom)
        End Sub
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            _arrowDown = e.Button = MouseButtons.Left AndAlso ArrowBounds.Contains(e.Location)
            MyBase.OnMouseDown(e)
        End Sub
        Protected Overrides Sub OnClick(e As EventArgs)
            If _arrowDown Then
                _arrowDown = False
                If DropDownControl IsNot Nothing Then ShowDropDown()
                RaiseEvent ArrowButtonClick(Me, EventArgs.Empty)
                Return
            End If
            MyBase.OnClick(e)
        End Sub
        Protected Overrides Sub OnPaint(pe As PaintEventArgs)
            MyBase.OnPaint(pe)
            Dim r = ArrowBounds
            If r.IsEmpty Then Return
            Dim c = If(Enabled, ForeColor, SystemColors.GrayText)
            Using p As New Pen(SystemColors.ControlDark), b As New SolidBrush(c)
                pe.Graphics.DrawLine(p, r.X, 4, r.X, Height - 5)
                Dim x = r.X + r.Width \ 2, y = Height \ 2
                pe.Graphics.FillPolygon(b, {New Point(x - 4, y - 2), New Point(x + 4, y - 2), New Point(x, y + 2)})
            End Using
        End Sub
        Public Sub ShowDropDown()
            Dim m = TryCast(DropDownControl, ContextMenuStrip)
            If m IsNot Nothing Then m.Show(Me, New Point(0, Height)) Else CallByName(DropDownControl, "ShowPopup", CallType.Method, Control.MousePosition)
        End Sub
    End Class

    Partial Public Class SeparatorControl
        Inherits Control
        Implements ISupportInitialize
        Public Property LineColor As Color = SystemColors.ControlDark
        Public Property LineOrientation As Orientation
        Public Property LineThickness As Integer = 1
        Public Property LineStyle As Drawing2D.DashStyle
        Public Property LineAlignment As Alignment
        Public Property AutoSizeMode As Boolean
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            ' LineStyle and LineAlignment are not used here: the line is always solid and always
            ' centred in the control. DevExpress applies the dash style and alignment.
            Using p As New Pen(LineColor, LineThickness)
                If LineOrientation = Orientation.Horizontal Then e.Graphics.DrawLine(p, 0, Height \ 2, Width, Height \ 2) Else e.Graphics.DrawLine(p, Width \ 2, 0, Width \ 2, Height)
            End Using
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' Message box: shows a real MessageBox and returns its result.
    Public NotInheritable Class XtraMessageBox
        Public Shared Property AllowHtmlText As Boolean
        Public Shared Property SmartTextWrap As Boolean
        Public Shared Property AllowCustomLookAndFeel As Boolean
        Public Shared Property DefaultOwner As IWin32Window
        Public Shared Function Show(text As String) As DialogResult
            Return MessageBox.Show(text)
        End Function
        Public Shared Function Show(text As String, caption As String) As DialogResult
            Return MessageBox.Show(text, caption)
        End Function
        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons) As DialogResult
            Return MessageBox.Show(text, caption, buttons)
        End Function
        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon)
        End Function
        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon, defaultButton As MessageBoxDefaultButton) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon, defaultButton)
        End Function
        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon, allowHtml As DefaultBoolean) As DialogResult
            ' The allowHtml argument is dropped in this overload and in the others that take it,
            ' so HTML tags show as literal text. The same holds for the lookAndFeel argument of
            ' the overload taking UserLookAndFeel. DevExpress uses both.
            Return MessageBox.Show(text, caption, buttons, icon)
        End Function
        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon, defaultButton As MessageBoxDefaultButton, allowHtml As DefaultBoolean) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon, defaultButton)
        End Function
        Public Shared Function Show(owner As IWin32Window, text As String) As DialogResult
            Return MessageBox.Show(owner, text)
        End Function
        Public Shared Function Show(owner As IWin32Window, text As String, caption As String) As DialogResult
            Return MessageBox.Show(owner, text, caption)
        End Function
        Public Shared Function Show(owner As IWin32Window, text As String, caption As String, buttons As MessageBoxButtons) As DialogResult
            Return MessageBox.Show(owner, text, caption, buttons)
        End Function
        Public Shared Function Show(owner As IWin32Window, text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(owner, text, caption, buttons, icon)
        End Function
        Public Shared Function Show(owner As IWin32Window, text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon, defaultButton As MessageBoxDefaultButton) As DialogResult
            Return MessageBox.Show(owner, text, caption, buttons, icon, defaultButton)
        End Function
        Public Shared Function Show(owner As IWin32Window, text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon, allowHtml As DefaultBoolean) As DialogResult
            Return MessageBox.Show(owner, text, caption, buttons, icon)
        End Function
        Public Shared Function Show(lookAndFeel As LookAndFeel.UserLookAndFeel, text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon)
        End Function
        Public Shared Function Show(args As XtraMessageBoxArgs) As DialogResult
            ' Args.Buttons is reduced to one standard MessageBox set. Yes and No together give
            ' YesNo, or YesNoCancel if Cancel is present. Cancel without Yes and No gives
            ' OKCancel. Anything else gives OK. For example {Retry, Cancel} shows OK and Cancel.
            ' Icon, DefaultButtonIndex and AutoCloseOptions are not used. DevExpress shows exactly
            ' the buttons listed and honours the other options.
            Dim buttons = MessageBoxButtons.OK
            If args.Buttons IsNot Nothing Then
                Dim b = args.Buttons
                If b.Contains(DialogResult.Yes) AndAlso b.Contains(DialogResult.No) Then
                    buttons = If(b.Contains(DialogResult.Cancel), MessageBoxButtons.YesNoCancel, MessageBoxButtons.YesNo)
                ElseIf b.Contains(DialogResult.Cancel) Then
                    buttons = MessageBoxButtons.OKCancel
                End If
            End If
            Return MessageBox.Show(args.Owner, args.Text, args.Caption, buttons)
        End Function
    End Class

    Partial Public Class XtraMessageBoxArgs
        Public Property Owner As IWin32Window
        Public Property Text As String = ""
        Public Property Caption As String = ""
        Public Property Buttons As DialogResult()
        Public Property Icon As Icon
        Public Property DefaultButtonIndex As Integer
        Public Property AutoCloseOptions As New AutoCloseOptions
        Public Property AllowHtmlText As DefaultBoolean
        Public Sub New()
        End Sub
        Public Sub New(owner As IWin32Window, text As String, caption As String)
            Me.Owner = owner : Me.Text = text : Me.Caption = caption
        End Sub
        Public Sub New(owner As IWin32Window, text As String, caption As String, buttons As DialogResult(), icon As Icon, defaultButtonIndex As Integer)
            Me.New(owner, text, caption)
            Me.Buttons = buttons : Me.Icon = icon : Me.DefaultButtonIndex = defaultButtonIndex
        End Sub
    End Class

    Partial Public Class AutoCloseOptions
        Public Property Delay As Integer
        Public Property ShowTimerOnDefaultButton As Boolean
    End Class

    ''' Error icons beside controls: a plain ErrorProvider.
    Partial Public Class DXErrorProvider
        Inherits ErrorProvider
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub
        Public Sub New(parentControl As ContainerControl)
            MyBase.New(parentControl)
        End Sub
        Public Overloads Sub SetError(control As Control, errorText As String, errorType As ErrorType)
            ' The errorType argument is dropped, so every error shows the ordinary ErrorProvider
            ' icon. DevExpress picks a different icon for each ErrorType.
            SetError(control, errorText)
        End Sub
        Public ReadOnly Property HasErrors As Boolean
            Get
                ' HasErrors is fixed at False in this stub, even after SetError. DevExpress
                ' reports True while any control has an error set, so code that checks it before
                ' saving will always go ahead here.
                Return False
            End Get
        End Property
        Public Sub ClearErrors()
            Clear()
        End Sub
    End Class
    Public Enum ErrorType
        None = 0
        [Default] = 1
        Information = 2
        Warning = 3
        Critical = 4
        User1 = 5
    End Enum
End Namespace

Namespace DevExpress.XtraEditors.ButtonPanel
    Public Interface IBaseButton
        ReadOnly Property Properties As IButtonProperties
        Property IsChecked As Boolean
    End Interface
    Public Interface IButtonProperties
        Property Caption As String
        Property Tag As Object
        Property Checked As Boolean
        Property Enabled As Boolean
        Property Visible As Boolean
        Property ToolTip As String
    End Interface
    Public Enum ImageLocation
        [Default] = 0
        BeforeText = 1
        AfterText = 2
        AboveText = 3
        BelowText = 4
        MiddleRight = 5
    End Enum
    Partial Public Class BaseButtonCollection
        Inherits System.Collections.ObjectModel.Collection(Of IBaseButton)
        Public Event Changed As EventHandler
        Public Sub AddRange(buttons As IBaseButton())
            For Each b In buttons
                MyBase.Add(b)
            Next
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As IBaseButton)
            MyBase.InsertItem(index, item) : RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index) : RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems() : RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.ButtonsPanelControl
    Partial Public Class ButtonImageOptions
        Public Property Image As Image
        Public Property SvgImage As Object
        Public Property SvgImageSize As Size
        Public Property ImageList As Object
        Public Property ImageIndex As Integer = -1
        Public Property ImageUri As Object
        Public Property Location As ImageLocation
    End Class

    ''' A header button of a group box: caption, image, tag; its Properties hold what handlers read.
    Partial Public Class GroupBoxButton
        Implements ButtonPanel.IBaseButton, ButtonPanel.IButtonProperties
        Public Property Caption As String = "" Implements ButtonPanel.IButtonProperties.Caption
        Public Property Tag As Object Implements ButtonPanel.IButtonProperties.Tag
        Public Property Checked As Boolean Implements ButtonPanel.IButtonProperties.Checked
        Public Property Enabled As Boolean = True Implements ButtonPanel.IButtonProperties.Enabled
        Public Property Visible As Boolean = True Implements ButtonPanel.IButtonProperties.Visible
        Public Property ToolTip As String = "" Implements ButtonPanel.IButtonProperties.ToolTip
        Public Property ImageOptions As New ButtonImageOptions
        Public Property Style As XtraBars.Docking2010.ButtonStyle
        Public Property Width As Integer = -1
        Public Property SuperTip As SuperToolTip
        Public Property UseCaption As Boolean = True
        Public Property GroupIndex As Integer = -1
        Public Property IsLeft As Boolean
        Public Property IsChecked As Boolean Implements ButtonPanel.IBaseButton.IsChecked
            Get
                Return Checked
            End Get
            Set(value As Boolean)
                Checked = value
            End Set
        End Property
        Public Property Image As Image
            Get
                Return ImageOptions.Image
            End Get
            Set(value As Image)
                ImageOptions.Image = value
            End Set
        End Property
        Public Property Text As String
            Get
                Return Caption
            End Get
            Set(value As String)
                Caption = value
            End Set
        End Property
        ''' The designer's name for the tag that click handlers read.
        Public Property Value As Object
            Get
                Return Tag
            End Get
            Set(value As Object)
                Tag = value
            End Set
        End Property
        Public ReadOnly Property Properties As ButtonPanel.IButtonProperties Implements ButtonPanel.IBaseButton.Properties
            Get
                Return Me
            End Get
        End Property
        Public Sub New()
        End Sub
        Public Sub New(caption As String)
            Me.Caption = caption
        End Sub
        Public Sub New(caption As String, image As Image)
            Me.Caption = caption : ImageOptions.Image = image
        End Sub
        Public Sub New(caption As String, isLeft As Boolean, imageOptions As ButtonImageOptions, style As XtraBars.Docking2010.ButtonStyle, toolTip As String, width As Integer, enabled As Boolean, superTip As SuperToolTip, visible As Boolean, checked As Boolean, useCaption As Boolean, tag As Object, groupIndex As Integer)
            Me.Caption = caption : Me.IsLeft = isLeft : Me.ImageOptions = If(imageOptions, New ButtonImageOptions) : Me.Style = style : Me.ToolTip = toolTip
            Me.Width = width : Me.Enabled = enabled : Me.SuperTip = superTip : Me.Visible = visible : Me.Checked = checked : Me.UseCaption = useCaption : Me.Tag = tag : Me.GroupIndex = groupIndex
        End Sub
        Public Sub New(caption As String, image As Image, imageIndex As Integer, imageLocation As ButtonPanel.ImageLocation, style As XtraBars.Docking2010.ButtonStyle, toolTip As String, useCaption As Boolean, visibleIndex As Integer, enabled As Boolean, superTip As SuperToolTip, visible As Boolean, checked As Boolean, toggle As Boolean, appearance As Object, tag As Object, groupIndex As Integer)
            Me.New(caption, False, New ButtonImageOptions With {.Image = image}, style, toolTip, -1, enabled, superTip, visible, checked, True, tag, groupIndex)
        End Sub
    End Class
End Namespace
