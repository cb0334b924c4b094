' Shows support threads in a list tab and the posts of the focused thread in a card-style detail
' tab, all fetched through the Supports_* stored procedures over one JS_SqlSvr connection. Me_Load
' connects, then SupportsLoad fills ListData through ListBind. Because txtMRowID is bound to the
' list's MRowID, moving the list focus changes its text and SupportsGet reloads DetailData for
' that thread. Adding, editing and replying go through AD_frmSupports, and deleting goes through
' Supports_Del; each then reloads the list or the detail. Option Compare Text makes = tests on
' strings case-insensitive, as in the "CL" header button check.
Option Compare Text

Imports Welvotro.CL
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base

Public Class AD_ucSupports
    ''' <summary>
    ''' Replaced in Me_Load by a fresh connection; that same instance is then handed to every
    ''' AD_frmSupports dialog, so the dialogs write through the connection this control opened.
    ''' </summary>
    Private Property AD_SVR As New JS_SqlSvr
    Private Property ListData As New DataTable
    Private Property DetailData As New DataTable
    ''' <summary>
    ''' Created in Me_Load before SupportsLoad, which sets its DataSource; the list grid, the action
    ''' bar and both text boxes all follow the focused thread through it.
    ''' </summary>
    Private Property ListBind As BindingSource

    ''' <summary>
    ''' Stays False when neither SVR1 nor SVR2 answers, and most handlers then return at once.
    ''' </summary>
    Private Property IsConnected As Boolean = False
    Private Sub DataBind()
        ' Adding this binding writes the focused thread's MRowID into txtMRowID, which fires
        ' TextChanged and loads that thread's posts; each later focus move in ListBind does the
        ' same.
        txtMRowID.DataBindings.Add(new Binding("Text", ListBind, "MRowID", true))
        txtSubjects.DataBindings.Add(new Binding("Text", ListBind, "Subjects", true))

        dgcDetail.Dock= DockStyle.Fill

        Dim m As New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
        dgvDetail.Columns("Remark").ColumnEdit  = m
        ' Single selection keeps the selected post and the focused post the same, which the edit
        ' and delete checks depend on.
        dgvDetail.OptionsSelection.MultiSelect = false

        ' Zero width hides the key box while it still carries the binding that drives the detail
        ' reload.
        txtMRowID.Width  =0
    End Sub
    Private Sub GridView()
        dgcList.Dock = DockStyle.Fill
        Dim zGrid As New JS_GridLayout
        With zGrid
            .GridID = "ADSP"
            .GridView  = dgvList 
            .Layout 
        End With
        zGrid = Nothing
        With dgvList
            .OptionsView.ShowGroupPanel  = true
            .OptionsView.ShowAutoFilterRow  = true
        End With
    End Sub

    ''' <summary>
    ''' Reply, attach, edit and delete are enabled only when at least one thread came back; with an
    ''' empty result they all stay off.
    ''' </summary>
    Private Sub SupportsLoad()
        If Not IsConnected  Then Exit Sub
        With AD_SVR
            .SqlCmdType  = CommandType.StoredProcedure
            .SqlText  = "Supports_Load"
            .SqlParaClear 
            .SqlParaAdd("@CustomerID", Libs.JS_Common.JS_CustomerID)
            .SqlParaAdd("@IsWelvotro", Libs.JS_Common.JS_IsWelvotro)
            ListData = .ReturnDataTable
        End With

        ListBind.DataSource = ListData
        dgcList.DataSource  = ListBind
        JS_ActionBar1.DataSource = ListBind 

        btnReply.Enabled  = ListBind.Count >0
        btnFile.Enabled  = btnReply.Enabled 

        JS_ActionBar1.EditEnable   = btnReply.Enabled 
        JS_ActionBar1.DelEnable   = btnReply.Enabled 

    End Sub

    ''' <summary>
    ''' Takes the thread key from txtMRowID rather than a parameter, so it always loads the thread
    ''' focused in the list.
    ''' </summary>
    Private Sub SupportsGet() 
        If Not IsConnected  Then Exit Sub

        With AD_SVR
            .SqlCmdType  = CommandType.StoredProcedure
            .SqlText  = "Supports_Get"
            .SqlParaClear 
            .SqlParaAdd("@MRowID", txtMRowID.Text)
            DetailData = .ReturnDataTable
        End With

        dgcDetail.DataSource   = DetailData 
    End Sub

    ''' <summary>
    ''' Callers reload the list afterwards so the new iClosed value and the grey painting show.
    ''' </summary>
    Private Sub SupportsClosed()
        If Not IsConnected  Then Exit Sub
        With AD_SVR
            .SqlCmdType  = CommandType.StoredProcedure
            .SqlText  = "Supports_Closed"
            .SqlParaClear 
            .SqlParaAdd("@MRowID", txtMRowID.Text)
            .ExecNonTrans
        End With
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        AD_SVR = new JS_SqlSvr 
        With AD_SVR 
            .Svr.IsShowEx  = False 
            .Svr.LoginID  = JS_Common.JS_LoginID 
            .CustomerID  = "SVR1" 
            ' Falls back to the second server only when the first one does not connect.
            If not .IsConnected  Then
                .CustomerID  = "SVR2" 
                ' Leaving here skips InstantCreated and the action bar setup, and IsConnected
                ' stays False, so the control does nothing further.
                If not .IsConnected  Then Exit Sub
            End If
            .InstantCreated 
        End With
        IsConnected  = AD_SVR.IsConnected 
        If Not IsConnected  Then Exit Sub

        With JS_ActionBar1
            .ResizeWidth 
            .AddVisible  = True
            .EditVisible  = True
            .DelVisible  = True
            .NaviVisible  = True
        End With
        
        ListData = New DataTable
        DetailData = New DataTable

        ' Must exist before SupportsLoad assigns its DataSource, and DataBind runs after the load
        ' so the first binding already has rows to show.
        ListBind  = new BindingSource
        GridView 

        SupportsLoad 
        DataBind  

        XtraTabControl1.SelectedTabPage   = pageList  
    End Sub

    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        XtraTabControl1.SelectedTabPage   = pageDetail  
    End Sub

    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        SupportsGet 
    End Sub
    Private Sub JS_ActionBar1_ClickAdd(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        If Not IsConnected  Then Exit Sub
        With New AD_frmSupports
            .AD_SVR  = AD_SVR 
            ' An opening post uses its own new RowID as MRowID; ClickDel later relies on this to
            ' tell an opener from a reply.
            .RowID  = JS_Funs.JS_NewID() 
            .MRowID  = .RowID 
            .Subjects   = "" 
            .Remark   = "" 
            If .ShowDialog  = DialogResult.OK Then
                SupportsLoad 
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If Not IsConnected  Then Exit Sub

        Dim zDr As DataRow 
        zDr = dgvList.GetDataRow(dgvList.FocusedRowHandle )
        ' A thread with iClosed above zero is read-only, so its posts cannot be edited.
        If zDr ("iClosed") > 0  Then Exit Sub

        If dgvDetail.SelectedRowsCount  < 1 Then Exit Sub
        Dim zDrDetail As DataRow 
        zDrDetail = dgvDetail.GetFocusedDataRow
        ' Only the author of the focused post may edit it, with no exception for Welvotro users as
        ' there is for delete.
        If Not zDrDetail("CreatorID").Equals ( JS_Common.JS_LoginID ) Then Exit Sub

        With New AD_frmSupports
            .AD_SVR  = AD_SVR 
            .RowID  = zDrDetail ("RowID") 
            .MRowID  = zDrDetail ("MRowID") 
            ' The subject comes from the focused thread in the list, not from the post row.
            .Subjects  = txtSubjects.Text
            .Remark  = zDrDetail ("Remark")

            If .ShowDialog  = DialogResult.OK Then
                SupportsGet 
            End If
        End With
    End Sub

    ''' <summary>
    ''' Runs before ClickDel. Leaving sender.Tag untouched lets the delete go ahead, which happens
    ''' only when connected, the thread is open, and the user is a Welvotro user or wrote the
    ''' focused post. Every other path falls through to "Deny".
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDelBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        If IsConnected Then
            Dim zDr As DataRow 
            zDr = dgvList.GetDataRow(dgvList.FocusedRowHandle )
            If Not (zDr("iClosed") > 0) Then
                If Not (dgvDetail.SelectedRowsCount < 1) Then
                    Dim zDrDetail As DataRow 
                    zDrDetail = dgvDetail.GetFocusedDataRow

                    If JS_Common.JS_IsWelvotro Then Exit Sub
                    If zDrDetail("CreatorID").Equals(JS_Common.JS_LoginID) Then Exit Sub
                End If
            End If
        End If

        sender.Tag = "Deny"
    End Sub
    
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' Relies on ClickDelBef having run first and set the Tag whenever the delete is not
        ' allowed.
        If sender.Tag.Equals("Deny") Then Exit Sub
        
        Dim zDr As DataRow 
        zDr = dgvDetail.GetFocusedDataRow

        With AD_SVR
            .SqlCmdType  = CommandType.StoredProcedure
            .SqlText  = "Supports_Del"
            .SqlParaClear 
            .SqlParaAdd("@RowID", zDr("RowID"))
            .SqlParaAdd("@MRowID", zDr("MRowID"))
            If .ExecNonTrans  Then
                ' Example: deleting post A whose MRowID is also A removes the thread opener, so
                ' the list is reloaded. Deleting reply B inside thread A refreshes only the posts
                ' of A.
                If zDr("RowID").Equals(zDr("MRowID")) Then
                    SupportsLoad 
                Else
                    SupportsGet 
                End If
            End If
        End With
    End Sub

    Private Sub btnReply_Click(sender As Object, e As EventArgs) Handles btnReply.Click
        If Not IsConnected  Then Exit Sub

        Dim zDr As DataRow 
        zDr = dgvList.GetDataRow(dgvList.FocusedRowHandle )
        If zDr ("iClosed") > 0  Then Exit Sub

        With New AD_frmSupports
            .AD_SVR  = AD_SVR 
            ' A reply gets a fresh RowID but keeps the focused thread's MRowID, so Supports_Get
            ' returns it with the rest of that thread.
            .RowID  = JS_Funs.JS_NewID() 
            .MRowID  = txtMRowID.Text
            .Subjects  = txtSubjects.Text
            .Remark  = "" 

            If .ShowDialog  = DialogResult.OK Then
                SupportsGet 
            End If
        End With
    End Sub

    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles XtraTabControl1.CustomHeaderButtonClick
        If Not IsConnected  Then Exit Sub
        Dim zTag As Object
        zTag = e.Button.Tag 
        ' The "CL" button closes the focused thread unless it is already closed; any other header
        ' button simply refreshes both the list and the detail.
        If zTag = "CL" Then
            Dim zDr As DataRow 
            zDr = dgvList.GetDataRow(dgvList.FocusedRowHandle )
            If zDr ("iClosed") > 0  Then Exit Sub
            
            SupportsClosed 
            SupportsLoad 
        Else
            SupportsLoad 
            SupportsGet 
        End If
    End Sub

    Private Sub dgvDetail_CustomDrawCardCaption(sender As Object, e As DevExpress.XtraGrid.Views.Card.CardCaptionCustomDrawEventArgs) Handles dgvDetail.CustomDrawCardCaption
        If Not IsConnected  Then Exit Sub
        Dim zDr As DataRow 
        zDr = dgvDetail.GetDataRow( e.RowHandle  )
        if zDr is nothing then
        Else
            ' Caption is the author then the 1-based position, for example row handle 0 gives
            ' "creator | 1".
            e.CardCaption = zDr ("CreatorID") & " | " & (e.RowHandle +1).ToString
        End If
    End Sub

    Private Sub btnFile_Click(sender As Object, e As EventArgs) Handles btnFile.Click
        If Not IsConnected  Then Exit Sub
        
        If dgvDetail.SelectedRowsCount  < 0 Then Exit Sub

        Dim zDrMaster As DataRow 
        zDrMaster = dgvList.GetDataRow(dgvList.FocusedRowHandle )
        
        With New AP.AP_frmFileAttach
            .IsSupports = true
            .MenuID = ""
            .MenuAllow.IsAdd = true
            .MenuAllow.IsEdit = true
            .MenuAllow.IsDel = true
            .MenuAllow.IsPrt = true 

            ' Attachments are keyed by the focused thread's MRowID, not by the focused post, so
            ' every post in a thread shares one set of files.
            .MRowID = zDrMaster("MRowID")
                
            .TopLevel  = true
            .ShowInTaskbar   = true
            .ShowDialog  
        End With
    End Sub

    Private Sub dgvList_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgvList.CustomDrawCell
        if e.Column  is nothing then
        Else
            ' Negative handles belong to group and auto-filter rows, which have no data row to
            ' test for iClosed.
            If e.RowHandle < 0 Then
            Else

                Dim zDataRow As DataRow
                zDataRow = dgvList.GetDataRow(e.RowHandle)
                If zDataRow("iClosed")>0 Then
                    e.Appearance.BackColor = System.Drawing.Color.Gray
                    ' Both colours are set so that any gradient stays plain grey on closed
                    ' threads.
                    e.Appearance.BackColor2 = System.Drawing.Color.Gray 
                End If
            End If
        End If
    End Sub
End Class
