' Shows the current user's messages in a grid on the first page of a three-page tab pane, and
' hands the other two pages to embedded controls that load their own data. Messages are reloaded
' on load, when the first page is selected again, on each timer tick and after marking or
' replying, each time through MsgLoad, which rebinds the grid and alerts on unread messages.
' IsLoading blocks the page-change and timer reloads while Load runs. The host must call Added and
' Removed to start and stop the timer. Option Compare Text makes the Select Case matches on column
' names and tags case-insensitive.
Option Compare Text

Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Public Class AD_ucSch

    Private Property Msg As New AP.AP_clsMsg
    Private Property IsLoading As Boolean = False

    Public Sub Added()
        Timer1.Enabled = True
        ' 25 * 60 * 1000 = 1,500,000 ms, so the timer reloads messages every 25 minutes.
        Timer1.Interval = 25 * 60 * 1000
    End Sub

    Public Sub Removed()
        Timer1.Enabled = False
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If Me.DesignMode Then Return
        ' Selecting page1 below raises SelectedPageChanged, and this flag stops that event from
        ' calling MsgLoad a second time.
        IsLoading = True
        TabPane1.SelectedPage = page1

        GridMsg()
        MsgLoad()

        IsLoading = False
        TabPane1.Height = 250

    End Sub

    Private Sub SelectedPageChanged(sender As Object, e As DevExpress.XtraBars.Navigation.SelectedPageChangedEventArgs) Handles TabPane1.SelectedPageChanged

        If IsLoading Then Return
        ' Each page reloads every time it is selected. Page1 reloads here, and the other two ask
        ' their embedded controls to reload.
        If e.Page.Equals(page1) Then MsgLoad()
        If e.Page.Equals(page2) Then
            AD_ucOnline1.DataLoad()
        End If

        If e.Page.Equals(page3) Then
            AD_ucNoted1.DataLoad()
        End If

    End Sub


    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If IsLoading Then Return
        ' No reload happens while JS_InActived is set.
        If Libs.JS_Common.JS_InActived Then Return
        MsgLoad()

    End Sub

    ''' <summary>
    ''' The layout is restored under the grid ID "MsgA". Checkbox row selection lets the mark
    ''' actions in MenuItemClick act on several rows at once.
    ''' </summary>
    Private Sub GridMsg()

        dgcMsg.Dock = DockStyle.Fill

        Dim Layout As New Libs.JS_GridLayout
        With Layout
            .GridID = "MsgA"
            .GridView = dgvMsg
            .Layout()
        End With

        dgvMsg.OptionsBehavior.AutoExpandAllGroups = True
        With dgvMsg
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
        End With
    End Sub

    ''' <summary>
    ''' The alert is raised on every reload that finds unread messages, including the 25-minute
    ''' timer reloads. The text reads "You have {0} new unread notifications."
    ''' </summary>
    Private Sub MsgLoad()
        Msg.MsgLoad()
        dgcMsg.DataSource = Msg.MsgBind

        Dim Count As Integer = Msg.MsgCount

        If Count > 0 Then
            Dim Msg1 = String.Format("Anh/Chị có {0} thông báo mới chưa đọc.", Count)
            Libs.JS_Funs.JS_ShowAlert(ParentForm, Msg1, "Thông báo . . .")
        End If

    End Sub

    Private Sub dgvMsg_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgvMsg.CustomDrawCell

        If e.Cell.Column Is Nothing Then Return
        ' Negative row handles are group or other non-data rows, which have no DataRow to read.
        If e.Cell.RowHandle < 0 Then Return
        ' Only the EntryID cell is tinted, so unread rows stand out without colouring the whole
        ' row.
        If e.Cell.Column.Name.Equals("EntryID") Then

            Dim Row As DataRow = dgvMsg.GetDataRow(e.Cell.RowHandle)

            If Not Row.Item("IsReaded") Then

                e.Cell.Appearance.BackColor = Color.Tomato
                e.Cell.Appearance.BackColor2 = Color.Tomato

            End If

        End If

    End Sub

    ''' <summary>
    ''' Acts only on a double-click on a data row. The row is read from the focused handle, not from
    ''' e.RowHandle.
    ''' </summary>
    Private Sub dgvMsg_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvMsg.RowCellClick
        If e.Clicks > 1 Then
            If e.RowHandle >= 0 Then

                Dim Row As DataRow = dgvMsg.GetDataRow(dgvMsg.FocusedRowHandle)
                If Row Is Nothing Then Return

                Select Case e.Column.Name

                    Case "MsgText"
                        ' Edits the message text in a dialog. On OK the new text is written to the
                        ' grid cell and the DataRow. No write to Msg is made here.
                        Using f As New Libs.AP_Remark
                        With f
                            .Remark = Row.Item(dgvMsg.FocusedColumn.Name)
                            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                                dgvMsg.SetFocusedValue(.Remark)
                                Row.Item(dgvMsg.FocusedColumn.Name) = .Remark
                            End If
                        End With
                        End Using

                    ' Opens the document that the message refers to, using the row's MenuID and
                    ' EntryID.
                    Case "EntryID"

                        Dim Menu As New Libs.JS_MenuAllow
                        With Menu
                            .MenuID = Row.Item("MenuID")
                            .EntryID = Row.Item("EntryID")
                        End With

                        AP.AP_Menu.MenuMdi(Menu)
                End Select

            End If
        End If

    End Sub

    ''' <summary>
    ''' The four items are rebuilt on every popup. Each stores the clicked row handle in RowIndex
    ''' and an action key in Tag, and MenuItemClick dispatches on those. BeginGroup on the Readed
    ''' item separates the two mark actions from the first two items.
    ''' </summary>
    Private Sub dgvMsg_PopupMenuShowingAdd(e As PopupMenuShowingEventArgs) Handles dgvMsg.PopupMenuShowingAdd

        Dim MenuItem_Entry As New Libs.JS_DXMenuItem
        Dim MenuItem_Remind As New Libs.JS_DXMenuItem
        Dim MenuItem_Readed As New Libs.JS_DXMenuItem
        Dim MenuItem_Deleted As New Libs.JS_DXMenuItem

        With MenuItem_Entry
            .Visible = True
            .Caption = "Mở chứng từ/dữ liệu liên quan."
            .Image = My.Resources.Notes2
            .RowIndex = e.HitInfo.RowHandle
            .Tag = "EntryID"
        End With

        With MenuItem_Remind
            .Visible = True
            .Caption = "Gửi thông báo phản hồi."
            .Image = My.Resources.Notes2
            .RowIndex = e.HitInfo.RowHandle
            .Tag = "Reply"
        End With

        With MenuItem_Readed
            .BeginGroup = True
            .Visible = True
            .Caption = "Đánh dấu: Đã đọc"
            .Image = My.Resources.Notes2
            .RowIndex = e.HitInfo.RowHandle
            .Tag = "Readed"
        End With

        With MenuItem_Deleted
            .Visible = True
            .Caption = "Đánh dấu: Đã thực hiện"
            .Image = My.Resources.Notes2
            .RowIndex = e.HitInfo.RowHandle
            .Tag = "Deleted"
        End With

        AddHandler MenuItem_Entry.Click, AddressOf MenuItemClick
        AddHandler MenuItem_Remind.Click, AddressOf MenuItemClick
        AddHandler MenuItem_Readed.Click, AddressOf MenuItemClick
        AddHandler MenuItem_Deleted.Click, AddressOf MenuItemClick

        e.Menu.Items.Add(MenuItem_Entry)
        e.Menu.Items.Add(MenuItem_Remind)
        e.Menu.Items.Add(MenuItem_Readed)
        e.Menu.Items.Add(MenuItem_Deleted)
    End Sub

    Private Sub MenuItemClick(sender As Object, e As EventArgs)

        ' Members are read late-bound from sender. A negative RowIndex means the menu was opened
        ' outside a data row, so no action runs.
        If sender.RowIndex < 0 Then Return
        Select Case sender.Tag
            Case "EntryID"
                Dim MenuAllow As New Libs.JS_MenuAllow
                With MenuAllow
                    .MenuID = dgvMsg.GetRowCellValue(sender.RowIndex, "MenuID")
                    .EntryID = dgvMsg.GetRowCellValue(sender.RowIndex, "EntryID")
                End With
                AP.AP_Menu.MenuMdi(MenuAllow)

            Case "Readed", "Deleted"

                ' Readed sends flag 1 and Deleted sends flag 3. A confirmed reply sends flag 2.
                Dim Flag As Byte = IIf(sender.Tag.Equals("Readed"), 1, 3)

                ' With no rows checked, only the focused row is updated. Otherwise each checked
                ' row is updated; for example, three checked rows give three MsgUp calls followed
                ' by a single reload.
                If dgvMsg.GetSelectedRows.Count <= 0 Then

                    Dim Row As DataRow = dgvMsg.GetDataRow(dgvMsg.FocusedRowHandle)
                    If Row IsNot Nothing Then Msg.MsgUp(Row!iRowID, Flag)

                Else

                    For i = 0 To dgvMsg.GetSelectedRows.Count - 1

                        Dim Row As DataRow = dgvMsg.GetDataRow(dgvMsg.GetSelectedRows(i))
                        If Row Is Nothing Then Continue For
                        Msg.MsgUp(Row!iRowID, Flag)

                    Next

                End If

                ' The grid is reloaded once, after all updates, so it shows the new flags.
                MsgLoad()

            Case "Reply"

                Using f As New AP.AP_frmMsg
                With f
                    .PRowID = dgvMsg.GetRowCellValue(sender.RowIndex, "MRowID")
                    .MenuID = dgvMsg.GetRowCellValue(sender.RowIndex, "MenuID")
                    .RMRowID = dgvMsg.GetRowCellValue(sender.RowIndex, "RMRowID")
                    .EntryID = dgvMsg.GetRowCellValue(sender.RowIndex, "EntryID")
                    .CreatorID = dgvMsg.GetRowCellValue(sender.RowIndex, "SenderID")
                    ' With an empty RMRowID the dialog is never shown. The Using block still
                    ' disposes the form on this early Return.
                    If .RMRowID.Equals("") Then Return
                    If .ShowDialog(ParentForm) = DialogResult.OK Then

                        Dim iRowID As Integer = dgvMsg.GetRowCellValue(sender.RowIndex, "iRowID")
                        ' After a reply dialog closes with OK, the message row gets flag 2, and
                        ' the grid is reloaded only when MsgUp returns True.
                        If Msg.MsgUp(iRowID, 2) Then

                            MsgLoad()

                        End If
                    End If
                End With
                End Using

        End Select

    End Sub

End Class
