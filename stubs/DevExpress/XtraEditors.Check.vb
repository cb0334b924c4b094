' Stand-in for DevExpress XtraEditors: check box, toggle, radio group, picture, progress and track bar editors.
Imports System.ComponentModel
Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors
    ''' A check box; EditValue is ValueChecked / ValueUnchecked / ValueGrayed.
    Partial Public Class CheckEdit
        Inherits BaseEdit
        Private ReadOnly _box As CheckBox
        Public Event CheckedChanged As EventHandler
        Public Event CheckStateChanged As EventHandler
        Public Sub New()
            _box = New CheckBox With {.Dock = DockStyle.Fill, .AutoSize = False}
            Controls.Add(_box)
            InnerControl = _box
            AddHandler _box.CheckStateChanged, AddressOf Box_Changed
            Size = New Size(75, 19)
            MyBase.EditValue = Properties.ValueUnchecked
            OnPropertiesChanged()
        End Sub
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemCheckEdit()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemCheckEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemCheckEdit)
            End Get
        End Property
        Protected Overrides Sub ApplyProperties()
            If _box Is Nothing Then Return
            _box.Text = Properties.Caption
            _box.AutoCheck = Not Properties.ReadOnly
            _box.ThreeState = Properties.AllowGrayed
            If Properties.CheckStyle = CheckStyles.Radio Then _box.Appearance = System.Windows.Forms.Appearance.Normal
        End Sub
        Public Overrides Sub UpdateDisplay()
            If _box Is Nothing Then Return
            Updating += 1
            Try
                _box.CheckState = Properties.CheckStateOf(EditValue)
            Finally
                Updating -= 1
            End Try
        End Sub
        Private Sub Box_Changed(sender As Object, e As EventArgs)
            If Updating > 0 Then Return
            SetEditValueCore(Properties.ValueOf(_box.CheckState), True)
            RaiseModified()
        End Sub
        Protected Overrides Sub OnEditValueChanged()
            MyBase.OnEditValueChanged()
            Properties.RaiseCheckedChanged(Me, EventArgs.Empty)
            RaiseEvent CheckedChanged(Me, EventArgs.Empty)
            RaiseEvent CheckStateChanged(Me, EventArgs.Empty)
        End Sub
        Public Property Checked As Boolean
            Get
                Return Properties.CheckStateOf(EditValue) = CheckState.Checked
            End Get
            Set(value As Boolean)
                EditValue = If(value, Properties.ValueChecked, Properties.ValueUnchecked)
            End Set
        End Property
        Public Property CheckState As CheckState
            Get
                Return Properties.CheckStateOf(EditValue)
            End Get
            Set(value As CheckState)
                EditValue = Properties.ValueOf(value)
            End Set
        End Property
        Public Overrides Property Text As String
            Get
                Return Properties.Caption
            End Get
            Set(value As String)
                Properties.Caption = value
            End Set
        End Property
        Public Property [ReadOnly] As Boolean
            Get
                Return Properties.ReadOnly
            End Get
            Set(value As Boolean)
                Properties.ReadOnly = value
            End Set
        End Property
        Public Sub Toggle()
            Checked = Not Checked
        End Sub
    End Class

    Partial Public Class ToggleSwitch
        Inherits CheckEdit
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemToggleSwitch()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemToggleSwitch
            Get
                Return CType(MyBase.Properties, RepositoryItemToggleSwitch)
            End Get
        End Property
        Public Property IsOn As Boolean
            Get
                Return Checked
            End Get
            Set(value As Boolean)
                Checked = value
            End Set
        End Property
        Public Event Toggled As EventHandler
        Protected Overrides Sub OnEditValueChanged()
            MyBase.OnEditValueChanged()
            RaiseEvent Toggled(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' Radio buttons made from Properties.Items; EditValue is the chosen item's value.
    Partial Public Class RadioGroup
        Inherits BaseEdit
        Private ReadOnly _panel As TableLayoutPanel
        Private _lastIndex As Integer = -1
        Public Event SelectedIndexChanged As EventHandler
        Public Sub New()
            _panel = New TableLayoutPanel With {.Dock = DockStyle.Fill}
            Controls.Add(_panel)
            Size = New Size(100, 96)
            OnPropertiesChanged()
        End Sub
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemRadioGroup()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemRadioGroup
            Get
                Return CType(MyBase.Properties, RepositoryItemRadioGroup)
            End Get
        End Property
        Private _built As New List(Of RadioGroupItem)
        Protected Overrides Sub ApplyProperties()
            If _panel Is Nothing Then Return
            Dim items = Properties.Items.ToList()
            If items.SequenceEqual(_built) Then
                For Each rb As RadioButton In _panel.Controls
                    Dim it = CType(rb.Tag, RadioGroupItem)
                    rb.AutoCheck = Not Properties.ReadOnly : rb.Text = it.Description : rb.Enabled = it.Enabled : rb.Visible = it.Visible
                Next
                Return
            End If
            _built = items
            _panel.SuspendLayout()
            DisposeControls(_panel)
            _panel.ColumnStyles.Clear()
            _panel.RowStyles.Clear()
            Dim n = Math.Max(1, items.Count)
            Dim cols = If(Properties.Columns > 0, Properties.Columns, If(Properties.ItemsLayout = RadioGroupItemsLayout.Column, 1, n))
            Dim rows = CInt(Math.Ceiling(n / cols))
            _panel.ColumnCount = cols : _panel.RowCount = rows
            For c = 1 To cols
                _panel.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0F / cols))
            Next
            For r = 1 To rows
                _panel.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0F / rows))
            Next
            For i = 0 To items.Count - 1
                Dim it = items(i)
                Dim rb As New RadioButton With {.Text = it.Description, .Tag = it, .Enabled = it.Enabled, .Visible = it.Visible, .AutoCheck = Not Properties.ReadOnly, .Dock = DockStyle.Fill, .Margin = New Padding(2, 0, 2, 0)}
                AddHandler rb.CheckedChanged, AddressOf Radio_Changed
                AddHandler rb.KeyDown, Sub(s, e) OnKeyDown(e)
                AddHandler rb.Click, Sub(s, e) OnClick(e)
                AddHandler rb.MouseUp, Sub(s, e) OnMouseUp(e)
                _panel.Controls.Add(rb, i Mod cols, i \ cols)
            Next
            _panel.ResumeLayout()
        End Sub
        Public Overrides Sub UpdateDisplay()
            If _panel Is Nothing Then Return
            Updating += 1
            Try
                Dim idx = SelectedIndex
                For Each rb As RadioButton In _panel.Controls
                    rb.Checked = Properties.Items.IndexOf(CType(rb.Tag, RadioGroupItem)) = idx AndAlso idx >= 0
                Next
            Finally
                Updating -= 1
            End Try
        End Sub
        Private Sub Radio_Changed(sender As Object, e As EventArgs)
            If Updating > 0 Then Return
            Dim rb = CType(sender, RadioButton)
            If Not rb.Checked Then Return
            SetEditValueCore(CType(rb.Tag, RadioGroupItem).Value, True)
            RaiseModified()
        End Sub
        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            Dim rb = _panel.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)
            If rb Is Nothing Then rb = _panel.Controls.OfType(Of RadioButton).FirstOrDefault()
            If rb IsNot Nothing Then rb.Focus()
        End Sub
        ''' Where item i sits, in this control's coordinates.
        Public Function GetItemRectangle(index As Integer) As Rectangle
            For Each rb As RadioButton In _panel.Controls
                If Properties.Items.IndexOf(CType(rb.Tag, RadioGroupItem)) = index Then Return RectangleToClient(rb.RectangleToScreen(rb.ClientRectangle))
            Next
            Return Rectangle.Empty
        End Function
        Public Property SelectedIndex As Integer
            Get
                Return Properties.Items.GetItemIndexByValue(EditValue)
            End Get
            Set(value As Integer)
                EditValue = If(value >= 0 AndAlso value < Properties.Items.Count, Properties.Items(value).Value, Nothing)
            End Set
        End Property
        Protected Overrides Sub OnEditValueChanged()
            MyBase.OnEditValueChanged()
            Dim i = SelectedIndex
            If i <> _lastIndex Then
                _lastIndex = i
                Properties.RaiseSelectedIndexChanged(Me, EventArgs.Empty)
                RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
            End If
        End Sub
        Public Property [ReadOnly] As Boolean
            Get
                Return Properties.ReadOnly
            End Get
            Set(value As Boolean)
                Properties.ReadOnly = value
            End Set
        End Property
    End Class

    ''' A picture; EditValue is an Image or the image's bytes (as the bound field holds it).
    Partial Public Class PictureEdit
        Inherits BaseEdit
        Private ReadOnly _pic As PictureBox
        Public Event ImageChanged As EventHandler
        ' Mono's Binding ignores formattingEnabled, so a NULL picture column bound to Image would throw: DBNull converts to Nothing.
        Shared Sub New()
            TypeDescriptor.AddAttributes(GetType(DBNull), New TypeConverterAttribute(GetType(DBNullImageConverter)))
        End Sub
        Private Class DBNullImageConverter
            Inherits TypeConverter
            Public Overrides Function CanConvertTo(context As ITypeDescriptorContext, destinationType As Type) As Boolean
                Return GetType(Image).IsAssignableFrom(destinationType) OrElse MyBase.CanConvertTo(context, destinationType)
            End Function
            Public Overrides Function ConvertTo(context As ITypeDescriptorContext, culture As Globalization.CultureInfo, value As Object, destinationType As Type) As Object
                If GetType(Image).IsAssignableFrom(destinationType) Then Return Nothing
                Return MyBase.ConvertTo(context, culture, value, destinationType)
            End Function
        End Class
        Public Sub New()
            _pic = New PictureBox With {.Dock = DockStyle.Fill, .SizeMode = PictureBoxSizeMode.Zoom}
            Controls.Add(_pic)
            InnerControl = _pic
            Size = New Size(100, 96)
            ' This menu offers only Load and Clear, while the DevExpress picture editor's built-in
            ' menu also has Cut, Copy, Paste and Save.
            Dim menu As New ContextMenuStrip
            menu.Items.Add("Load...", Nothing, Sub() LoadImage())
            menu.Items.Add("Clear", Nothing, Sub()
                                                  If Not Properties.ReadOnly Then EditValue = Nothing
                                              End Sub)
            _pic.ContextMenuStrip = menu
            OnPropertiesChanged()
        End Sub
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemPictureEdit()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemPictureEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemPictureEdit)
            End Get
        End Property
        Protected Overrides Sub ApplyProperties()
            If _pic Is Nothing Then Return
            Select Case Properties.SizeMode
                Case PictureSizeMode.Clip : _pic.SizeMode = PictureBoxSizeMode.Normal
                Case PictureSizeMode.Stretch, PictureSizeMode.StretchHorizontal, PictureSizeMode.StretchVertical : _pic.SizeMode = PictureBoxSizeMode.StretchImage
                Case Else : _pic.SizeMode = PictureBoxSizeMode.Zoom
            End Select
        End Sub
        Public Shared Function ToImage(v As Object) As Image
            If TypeOf v Is Image Then Return CType(v, Image)
            If TypeOf v Is Byte() AndAlso CType(v, Byte()).Length > 0 Then
                Try
                    Return Image.FromStream(New MemoryStream(CType(v, Byte())))
                Catch ex As Exception
                    Return Nothing
                End Try
            End If
            Return Nothing
        End Function
        Public Overrides Sub UpdateDisplay()
            If _pic IsNot Nothing Then _pic.Image = ToImage(EditValue)
        End Sub
        Protected Overrides Sub OnEditValueChanged()
            MyBase.OnEditValueChanged()
            Properties.RaiseImageChanged(Me, EventArgs.Empty)
            RaiseEvent ImageChanged(Me, EventArgs.Empty)
        End Sub
        Public Property Image As Image
            Get
                Return ToImage(EditValue)
            End Get
            Set(value As Image)
                EditValue = value
            End Set
        End Property
        Public Sub LoadImage()
            If Properties.ReadOnly Then Return
            Using d As New OpenFileDialog With {.Filter = "Images|*.bmp;*.jpg;*.jpeg;*.png;*.gif|All|*.*"}
                If d.ShowDialog() = DialogResult.OK Then LoadImage(d.FileName)
            End Using
        End Sub
        Public Sub LoadImage(fileName As String)
            EditValue = Image.FromStream(New MemoryStream(File.ReadAllBytes(fileName)))
        End Sub
        Public Sub SaveImage()
            If Image Is Nothing Then Return
            Using d As New SaveFileDialog With {.Filter = "PNG|*.png"}
                If d.ShowDialog() = DialogResult.OK Then Image.Save(d.FileName)
            End Using
        End Sub
        Public Sub CutImage()
            CopyImage() : EditValue = Nothing
        End Sub
        Public Sub CopyImage()
            If Image IsNot Nothing Then Clipboard.SetImage(Image)
        End Sub
        Public Sub PasteImage()
            If Clipboard.ContainsImage() Then EditValue = Clipboard.GetImage()
        End Sub
        Public Property [ReadOnly] As Boolean
            Get
                Return Properties.ReadOnly
            End Get
            Set(value As Boolean)
                Properties.ReadOnly = value
            End Set
        End Property
    End Class

    Partial Public Class ProgressBarControl
        Inherits BaseEdit
        Private ReadOnly _bar As ProgressBar
        Public Sub New()
            _bar = New ProgressBar With {.Dock = DockStyle.Fill}
            Controls.Add(_bar)
            Size = New Size(100, 18)
            OnPropertiesChanged()
        End Sub
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemProgressBar()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemProgressBar
            Get
                Return CType(MyBase.Properties, RepositoryItemProgressBar)
            End Get
        End Property
        Protected Overrides Sub ApplyProperties()
            If _bar Is Nothing Then Return
            _bar.Minimum = Properties.Minimum
            _bar.Maximum = Math.Max(Properties.Minimum, Properties.Maximum)
            _bar.Step = Properties.Step
            If TypeOf Properties Is RepositoryItemMarqueeProgressBar Then _bar.Style = ProgressBarStyle.Marquee
        End Sub
        Public Property Position As Integer
            Get
                Dim v = EditValue
                Return If(v Is Nothing OrElse IsDBNull(v), 0, CInt(v))
            End Get
            Set(value As Integer)
                EditValue = value
            End Set
        End Property
        Public Overrides Sub UpdateDisplay()
            If _bar Is Nothing Then Return
            _bar.Value = Math.Max(_bar.Minimum, Math.Min(_bar.Maximum, Position))
            _bar.Refresh()
        End Sub
        Public Sub PerformStep()
            Position = Math.Min(Properties.Maximum, Position + Properties.Step)
        End Sub
        Public Sub Increment(value As Integer)
            Position = Math.Min(Properties.Maximum, Position + value)
        End Sub
        Public Sub Decrement(value As Integer)
            Position = Math.Max(Properties.Minimum, Position - value)
        End Sub
    End Class

    Partial Public Class MarqueeProgressBarControl
        Inherits ProgressBarControl
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemMarqueeProgressBar()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemMarqueeProgressBar
            Get
                Return CType(MyBase.Properties, RepositoryItemMarqueeProgressBar)
            End Get
        End Property
    End Class

    Partial Public Class TrackBarControl
        Inherits BaseEdit
        Private ReadOnly _bar As TrackBar
        Public Event ValueChanged As EventHandler
        Public Sub New()
            _bar = New TrackBar With {.Dock = DockStyle.Fill}
            Controls.Add(_bar)
            InnerControl = _bar
            AddHandler _bar.ValueChanged, Sub()
                                              If Updating = 0 Then SetEditValueCore(_bar.Value, True)
                                          End Sub
            Size = New Size(100, 45)
            OnPropertiesChanged()
        End Sub
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemTrackBar()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemTrackBar
            Get
                Return CType(MyBase.Properties, RepositoryItemTrackBar)
            End Get
        End Property
        Protected Overrides Sub ApplyProperties()
            If _bar Is Nothing Then Return
            _bar.Minimum = Properties.Minimum : _bar.Maximum = Math.Max(Properties.Minimum, Properties.Maximum)
            _bar.SmallChange = Properties.SmallChange : _bar.LargeChange = Properties.LargeChange : _bar.TickFrequency = Properties.TickFrequency
            _bar.Enabled = Not Properties.ReadOnly
        End Sub
        Public Property Value As Integer
            Get
                Dim v = EditValue
                Return If(v Is Nothing OrElse IsDBNull(v), 0, CInt(v))
            End Get
            Set(value As Integer)
                EditValue = value
            End Set
        End Property
        Public Overrides Sub UpdateDisplay()
            If _bar Is Nothing Then Return
            Updating += 1
            Try
                _bar.Value = Math.Max(_bar.Minimum, Math.Min(_bar.Maximum, Value))
            Finally
                Updating -= 1
            End Try
        End Sub
        Protected Overrides Sub OnEditValueChanged()
            MyBase.OnEditValueChanged()
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    Partial Public Class ZoomTrackBarControl
        Inherits TrackBarControl
    End Class
End Namespace
