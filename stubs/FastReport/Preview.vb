' Stand-in for the FastReport preview and its toolbar: the preview lists the prepared report's texts and the rows of
' its data bands; the toolbar's buttons print, export, edit and close. Styles are plain values.
Imports System.ComponentModel
Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms
Imports FastReport.DevComponents.DotNetBar

Namespace FastReport.Utils
    Public Enum UIStyle
        VisualStudio2005 = 0
        Office2003 = 1
        Office2007Blue = 2
        Office2007Silver = 3
        Office2007Black = 4
        VistaGlass = 5
        Office2010 = 6
    End Enum
End Namespace

Namespace FastReport.DevComponents.DotNetBar
    Public Enum eButtonStyle
        [Default] = 0
        TextOnlyAlways = 1
        ImageAndText = 2
    End Enum
    Public Enum eItemAlignment
        Near = 0
        Center = 1
        Far = 2
    End Enum
    ''' A key combination, by its Windows Forms keys.
    Public Enum eShortcut
        None = 0
        CtrlP = Keys.Control Or Keys.P
        CtrlS = Keys.Control Or Keys.S
        CtrlF = Keys.Control Or Keys.F
        CtrlO = Keys.Control Or Keys.O
        CtrlE = Keys.Control Or Keys.E
        F1 = Keys.F1
        F3 = Keys.F3
        Esc = Keys.Escape
    End Enum

    Partial Public Class ShortcutsCollection
        Inherits ObjectModel.Collection(Of eShortcut)
    End Class

    ''' An item of a bar; a change of what it shows redraws its bar.
    Partial Public Class BaseItem
        Inherits Component
        Private _text As String = "", _visible As Boolean = True, _enabled As Boolean = True, _image As Image
        Friend Event Changed As EventHandler
        Public Event Click As EventHandler
        Public Sub New()
            SubItems = New SubItemsCollection(Me)
        End Sub
        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property Tooltip As String = ""
        Public Property BeginGroup As Boolean
        Public Property ItemAlignment As eItemAlignment
        Public Property ImageFixedSize As Size
        Public Property AutoExpandOnClick As Boolean
        Public ReadOnly Property Shortcuts As New ShortcutsCollection
        Public ReadOnly Property SubItems As SubItemsCollection
        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = If(value, "") : OnChanged()
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value : OnChanged()
            End Set
        End Property
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value : OnChanged()
            End Set
        End Property
        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value : OnChanged()
            End Set
        End Property
        Friend Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        ''' Raises Click, as pressing the item does.
        Public Sub RaiseClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub
    End Class

    Partial Public Class ButtonItem
        Inherits BaseItem
        Public Sub New()
        End Sub
        Public Sub New(name As String, text As String)
            Me.Name = name : Me.Text = text
        End Sub
        Public Property ButtonStyle As eButtonStyle
    End Class

    Partial Public Class SubItemsCollection
        Inherits ObjectModel.Collection(Of BaseItem)
        Private ReadOnly _owner As BaseItem
        Friend Sub New(owner As BaseItem)
            _owner = owner
        End Sub
        Default Public Overloads ReadOnly Property Item(name As String) As BaseItem
            Get
                Return Me.FirstOrDefault(Function(i) String.Equals(i.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
        Public Overloads Sub Add(item As BaseItem, index As Integer)
            Insert(Math.Max(0, Math.Min(index, Count)), item)
        End Sub
        Public Sub AddRange(items As BaseItem())
            For Each i In items
                Add(i)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As BaseItem)
            MyBase.InsertItem(index, item)
            _owner?.OnChanged()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            _owner?.OnChanged()
        End Sub
    End Class

    ''' A tool strip showing its items: an item with sub-items drops them down.
    Partial Public Class Bar
        Inherits ToolStrip
        Private ReadOnly _root As New BaseItem
        Public Event ItemClick As EventHandler
        Public Sub New()
            MyBase.New(New ToolStripItem() {})
            AddHandler _root.Changed, Sub() Rebuild()
        End Sub
        Public Shadows ReadOnly Property Items As SubItemsCollection
            Get
                Return _root.SubItems
            End Get
        End Property

        Private Sub Watch(item As BaseItem)
            RemoveHandler item.Changed, AddressOf Item_Changed
            AddHandler item.Changed, AddressOf Item_Changed
            For Each s In item.SubItems
                Watch(s)
            Next
        End Sub

        Private Sub Item_Changed(sender As Object, e As EventArgs)
            Rebuild()
        End Sub

        Friend Sub Rebuild()
            SuspendLayout()
            DropItems(MyBase.Items)
            For Each item In Items
                Watch(item)
                If Not item.Visible Then Continue For
                If item.BeginGroup AndAlso MyBase.Items.Count > 0 Then MyBase.Items.Add(New ToolStripSeparator)
                Dim strip As ToolStripItem
                If item.SubItems.Count > 0 Then
                    Dim drop As New ToolStripDropDownButton
                    AddSubItems(drop.DropDownItems, item)
                    strip = drop
                Else
                    strip = New ToolStripButton
                    AddHandler strip.Click, Sub() Press(item)
                End If
                strip.Name = item.Name
                strip.Text = item.Text
                strip.Image = item.Image
                strip.ToolTipText = item.Tooltip
                strip.Enabled = item.Enabled
                strip.DisplayStyle = If(item.Image Is Nothing OrElse (TypeOf item Is ButtonItem AndAlso DirectCast(item, ButtonItem).ButtonStyle = eButtonStyle.ImageAndText), ToolStripItemDisplayStyle.ImageAndText, ToolStripItemDisplayStyle.Image)
                If item.Image IsNot Nothing AndAlso strip.DisplayStyle = ToolStripItemDisplayStyle.Image AndAlso strip.ToolTipText = "" Then strip.ToolTipText = item.Text
                strip.Alignment = If(item.ItemAlignment = eItemAlignment.Far, ToolStripItemAlignment.Right, ToolStripItemAlignment.Left)
                MyBase.Items.Add(strip)
            Next
            ResumeLayout()
        End Sub

        ' Mono keeps the window of a drop-down whose item is only cleared or disposed: each rebuild lets the old ones go.
        Private Shared Sub DropItems(items As ToolStripItemCollection)
            For Each old In items.Cast(Of ToolStripItem).ToArray()
                Dim drop = TryCast(old, ToolStripDropDownItem)
                If drop IsNot Nothing AndAlso drop.HasDropDownItems Then DropItems(drop.DropDownItems) : drop.DropDown.Dispose()
                old.Dispose()
            Next
        End Sub

        Private Sub AddSubItems(target As ToolStripItemCollection, parent As BaseItem)
            For Each s In parent.SubItems
                If Not s.Visible Then Continue For
                If s.BeginGroup AndAlso target.Count > 0 Then target.Add(New ToolStripSeparator)
                Dim m As New ToolStripMenuItem(s.Text, s.Image) With {.Name = s.Name, .Enabled = s.Enabled, .ToolTipText = s.Tooltip}
                Dim sub0 = s
                If s.SubItems.Count > 0 Then AddSubItems(m.DropDownItems, s) Else AddHandler m.Click, Sub() Press(sub0)
                target.Add(m)
            Next
        End Sub

        Friend Sub Press(item As BaseItem)
            item.RaiseClick()
            RaiseEvent ItemClick(item, EventArgs.Empty)
        End Sub

        ''' The visible, enabled item (or sub-item) that has the shortcut.
        Friend Function FindShortcut(keys As Keys) As BaseItem
            Dim stack As New Stack(Of BaseItem)(Items)
            Do While stack.Count > 0
                Dim i = stack.Pop()
                If i.Visible AndAlso i.Enabled AndAlso i.Shortcuts.Any(Function(s) CInt(s) = CInt(keys)) Then Return i
                For Each s In i.SubItems
                    stack.Push(s)
                Next
            Loop
            Return Nothing
        End Function
    End Class
End Namespace

Namespace FastReport.Preview
    ''' Shows a prepared report: its texts as lines and each data band's rows in a grid, under a toolbar.
    Partial Public Class PreviewControl
        Inherits UserControl
        Private ReadOnly _pages As New Panel With {.Dock = DockStyle.Fill, .AutoScroll = True, .BackColor = Color.White}
        Private _zoom As Single = 1
        Private _report As Report

        Public Sub New()
            ToolBar = New Bar With {.Dock = DockStyle.Top, .GripStyle = ToolStripGripStyle.Hidden}
            Controls.Add(_pages)
            Controls.Add(ToolBar)
            Dim save As New ButtonItem("btnSave", "Save")
            save.SubItems.AddRange({New ButtonItem("PreparedExport", "Prepared report (.fpx)"), New ButtonItem("PDFExport", "Adobe Acrobat (.pdf)"),
                                    New ButtonItem("RTFExport", "Rich Text (.rtf)"), New ButtonItem("Excel2003Document", "Excel 2003 XML (.xml)"),
                                    New ButtonItem("HTMLExport", "Web page (.html)"), New ButtonItem("CSVExport", "CSV (.csv)"), New ButtonItem("TextExport", "Text (.txt)")})
            ToolBar.Items.AddRange({New ButtonItem("btnPrint", "Print"), New ButtonItem("btnOpen", "Open"), save, New ButtonItem("btnEmail", "Email"),
                                    New ButtonItem("btnEmailMapi", "Email (MAPI)"), New ButtonItem("btnFind", "Find"), New ButtonItem("btnZoomIn", "Zoom in"),
                                    New ButtonItem("btnZoomOut", "Zoom out"), New ButtonItem("btnEdit", "Edit"), New ButtonItem("btnWatermark", "Watermark"),
                                    New ButtonItem("btnClose", "Close")})
            AddHandler ToolBar.ItemClick, AddressOf ToolBar_ItemClick
        End Sub

        Public ReadOnly Property ToolBar As Bar
        Public ReadOnly Property Report As Report
            Get
                Return _report
            End Get
        End Property
        ''' <summary>
        ''' Buttons is stored but never read, so every toolbar button stays shown, unlike
        ''' FastReport, where it picks which buttons the preview offers.
        ''' </summary>
        Public Property Buttons As PreviewButtons = PreviewButtons.All
        Public Property FastScrolling As Boolean
        Public Property PageOffset As Point
        Public Property SaveInitialDirectory As String
        ''' <summary>
        ''' UIStyle is stored but never applied to the control or its toolbar, unlike FastReport,
        ''' where it sets the preview's look.
        ''' </summary>
        Public Property UIStyle As Utils.UIStyle
        Public Property Zoom As Single
            Get
                Return _zoom
            End Get
            Set(value As Single)
                _zoom = Math.Max(0.25F, Math.Min(4, value))
                If _report IsNot Nothing Then ShowReport(_report)
            End Set
        End Property

        ''' Lists the prepared report in the control.
        Friend Sub ShowReport(report As Report)
            _report = report
            _pages.SuspendLayout()
            For Each c In _pages.Controls.Cast(Of Control).ToArray() : c.Dispose() : Next
            Dim font As New Font(Me.Font.FontFamily, Me.Font.Size * _zoom)
            Dim shown As New List(Of Control)
            For Each b In report.Prepared
                If b.Table Is Nothing Then
                    shown.Add(New Label With {.Text = b.Text, .AutoSize = True, .Font = If(b.Bold, New Font(font, FontStyle.Bold), font), .Padding = New Padding(PageOffset.X, 2, 0, 2)})
                Else
                    Dim grid As New DataGridView With {.DataSource = b.Table, .ReadOnly = True, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .RowHeadersVisible = False,
                        .Font = font, .Width = Math.Max(200, _pages.ClientSize.Width - 20), .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells,
                        .Height = Math.Min(600, CInt((b.Table.Rows.Count + 2) * font.Height * 1.6)), .BackgroundColor = Color.White, .Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right}
                    shown.Add(grid)
                End If
            Next
            Dim y = PageOffset.Y
            For Each c In shown
                c.Location = New Point(PageOffset.X, y)
                _pages.Controls.Add(c)
                y += c.Height + 4
            Next
            _pages.ResumeLayout()
        End Sub

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            Dim item = ToolBar.FindShortcut(keyData)
            If item IsNot Nothing Then
                ToolBar.Press(item)
                Return True
            End If
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

        ''' The built-in buttons: print and export write files, edit opens the designer, close closes the window.
        Private Sub ToolBar_ItemClick(sender As Object, e As EventArgs)
            Dim item = DirectCast(sender, BaseItem)
            ' Only the names below get a built-in action. Open, Email, Email (MAPI), Find and
            ' Watermark do nothing here beyond raising Click and ItemClick, unlike FastReport's
            ' preview, where they open a prepared report, send it by email, search its text and
            ' edit its watermark.
            Select Case item.Name
                Case "btnPrint" : _report?.PrintPrepared()
                Case "btnZoomIn" : Zoom *= 1.25F
                Case "btnZoomOut" : Zoom /= 1.25F
                Case "btnClose" : FindForm()?.Close()
                Case "btnEdit"
                    If _report IsNot Nothing AndAlso _report.Design() Then
                        _report.Prepare() : ShowReport(_report)
                    End If
                Case "PreparedExport" : SaveAs("Prepared report (*.fpx)|*.fpx", Sub(f) _report.Save(f))
                Case "PDFExport" : SaveAs("PDF (*.pdf)|*.pdf", Sub(f) _report.Export(New Export.Pdf.PDFExport, f))
                Case "RTFExport" : SaveAs("Rich Text (*.rtf)|*.rtf", Sub(f) _report.Export(New Export.RichText.RTFExport, f))
                Case "Excel2003Document" : SaveAs("Excel 2003 XML (*.xml)|*.xml", Sub(f) _report.Export(New Export.Xml.XMLExport, f))
                Case "HTMLExport" : SaveAs("Web page (*.html)|*.html", Sub(f) _report.Export(New Export.Html.HTMLExport, f))
                Case "CSVExport" : SaveAs("CSV (*.csv)|*.csv", Sub(f) _report.Export(New Export.Csv.CSVExport, f))
                Case "TextExport" : SaveAs("Text (*.txt)|*.txt", Sub(f) _report.Export(New Export.Text.TextExport, f))
            End Select
        End Sub

        Private Sub SaveAs(filter As String, write As Action(Of String))
            If _report Is Nothing Then Return
            Using dlg As New SaveFileDialog With {.Filter = filter, .FileName = _report.ReportName, .InitialDirectory = If(SaveInitialDirectory, "")}
                If dlg.ShowDialog(FindForm()) = DialogResult.OK Then write(dlg.FileName)
            End Using
        End Sub
    End Class
End Namespace

Namespace FastReport
    ''' The plain designer: every text of the report in a grid, its text editable, and Save / Save as for the file.
    Friend Class DesignerForm
        Inherits Form
        Private ReadOnly _report As Report
        Private ReadOnly _texts As New DataTable
        Public Saved As Boolean

        Public Sub New(report As Report)
            _report = report
            Text = "Design: " & report.ReportName
            Width = 800 : Height = 600 : StartPosition = FormStartPosition.CenterScreen
            _texts.Columns.Add("Name", GetType(String)).ReadOnly = True
            _texts.Columns.Add("Band", GetType(String)).ReadOnly = True
            _texts.Columns.Add("Text", GetType(String))
            For Each t In report.AllObjects.OfType(Of TextObject)()
                Dim band = t.Parent
                Do While band IsNot Nothing AndAlso TypeOf band IsNot BandBase
                    band = band.Parent
                Loop
                _texts.Rows.Add(t.Name, If(band?.Name, ""), t.Text)
            Next
            _texts.AcceptChanges()
            Dim grid As New DataGridView With {.Dock = DockStyle.Fill, .DataSource = _texts, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False,
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
            Dim bar As New ToolStrip
            bar.Items.Add("Save", Nothing, Sub() SaveTo(report.FileName))
            bar.Items.Add("Save as...", Nothing, Sub() SaveTo(""))
            bar.Items.Add("Close", Nothing, Sub() Close())
            Controls.Add(grid)
            Controls.Add(bar)
        End Sub

        Private Sub SaveTo(fileName As String)
            Validate()
            If fileName = "" Then
                Using dlg As New SaveFileDialog With {.Filter = "Report file (*.frx)|*.frx", .FileName = _report.ReportName & ".frx"}
                    If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
                    fileName = dlg.FileName
                End Using
            End If
            For Each r As DataRow In _texts.Rows
                Dim t = TryCast(_report.FindObject(CStr(r("Name"))), TextObject)
                If t IsNot Nothing Then t.Text = Convert.ToString(r("Text"))
            Next
            _report.Save(fileName)
            _texts.AcceptChanges()
            Saved = True
        End Sub
    End Class
End Namespace
