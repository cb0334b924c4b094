' A user control that shows one document entry's number, dates, creator, closed and approval codes
' and approval log, with buttons that act on that entry. The host sets ParaFR, directly or through
' MenuID, BranchID and MRowID, then calls DataLoad. DataLoad prepares the grid and code combos
' once, reads the user's menu rights, reloads the entry and decides which buttons are enabled.
' Button handlers raise ButtonBefClick first, so the host can write "Deny" into the clicked
' button's Tag to cancel the action. They raise ButtonAftClick last, and a status change that
' succeeds reloads the entry and raises EntryStatusChanged between them.
Option Compare Text
Imports Welvotro.CL
Imports Welvotro.Libs
Public Class AP_EntryBar
    Public Event EntryStatusChanged As OnEntryStatusChanged
    Public Event ButtonBefClick As OnButtonBefClick
    Public Event ButtonAftClick As OnButtonAftClick
    ''' <summary>
    ''' Shares the OnButtonAftClick signature; the sender is btnMultiCL.
    ''' </summary>
    Public Event MultiCloseClick As OnButtonAftClick

    <System.ComponentModel.ToolboxItem(False), System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property ParaFR As New JS_ParaFR
    <System.ComponentModel.ToolboxItem(False), System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property Entry As New AP_clsEntryBar
    ''' <summary>
    ''' Holds the current user's rights for ParaFR's menu and branch, filled by DataLoad. EntryGet's
    ''' enable rules and every dialog read it, so DataLoad must run before the buttons are used.
    ''' </summary>
    Private Property MenuAllow As New JS_MenuAllow
    ''' <summary>The names other screens give ParaFR's MenuID, BranchID and MRowID.</summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property MenuID As String
        Get
            Return ParaFR.MenuID
        End Get
        Set(value As String)
            ParaFR.MenuID = value
        End Set
    End Property
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property BranchID As String
        Get
            Return ParaFR.BranchID
        End Get
        Set(value As String)
            ParaFR.BranchID = value
        End Set
    End Property
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property MRowID As String
        Get
            Return ParaFR.MRowID
        End Get
        Set(value As String)
            ParaFR.MRowID = value
        End Set
    End Property
    ''' <summary>The document's closed and approval codes now shown.</summary>
    Public ReadOnly Property iClosed As String
        Get
            Return cmbiClosed.Text
        End Get
    End Property
    Public ReadOnly Property iApp As String
        Get
            Return cmbiApp.Text
        End Get
    End Property
    ''' <summary>The host closes the checked rows of its own list: the multi-close button raises MultiCloseClick.</summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IsMultiClose As Boolean
    ''' <summary>
    ''' Set at the end of DataInit so that the grid layout and combo loading happen once per
    ''' control, however often DataLoad is called.
    ''' </summary>
    Private Property IsLoaded As Boolean = False

    Private Sub DataInit()
        If IsLoaded Then Exit Sub
        '-----------------------------------------------------
        Grid()
        '-----------------------------------------------------
        With New AP_cmbSystemList
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With
        With New AP_cmbSystemList
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With
        '
        cmbiClosed.Width = 0
        cmbiApp.Width = 0
        '
        IsLoaded = True
    End Sub

    Public Sub DataLoad()
        '
        DataInit()
        '
        With MenuAllow
            .MenuID = ParaFR.MenuID
            .UserID = JS_LoginID
            .BranchID = ParaFR.BranchID
            .AllowGet()
        End With


        EntryGet()
        '
        dgcApp.DataSource = Entry.ApprovedLoad
    End Sub

    Private Sub Grid()
        With New JS_GridLayout
            .GridID = "AppLog"
            .GridView = dgvApp
            .Layout()
        End With
    End Sub

    Private Sub EntryGet()
        ' A new object is built on each reload so it carries the current ParaFR.
        Entry = New AP_clsEntryBar With {.ParaFR = ParaFR}
        '
        With Entry.EntryGet
            txtDocumentID.Text = .Item("DocumentID")
            cldDocumentDate.DateTime = .Item("DocumentDate")
            '
            txtCreatorID.Text = .Item("CreatorID")
            cldCreatedDate.DateTime = .Item("CreatedDate")

            ' Setting Text fires the TextChanged handlers below, which refresh the description
            ' boxes.
            cmbiClosed.Text = .Item("iClosed")
            cmbiApp.Text = .Item("iApp")
            '
            btnCL.Enabled = IIf(.Item("iClosed") = 0, MenuAllow.IsCL, False)
            btnOP.Enabled = IIf(.Item("iClosed") > 0, MenuAllow.IsOP, False)
            ' Multi-close needs both rights and either host-handled mode or a non-empty SessionID.
            btnMultiCL.Enabled = MenuAllow.IsCL AndAlso MenuAllow.IsOP AndAlso (IsMultiClose OrElse Not ParaFR.SessionID.Equals(""))
            ' Approval is offered only while the entry is open.
            btnApproval.Enabled = .Item("iClosed") = 0
        End With
    End Sub

    Private Sub cmbiApp_TextChanged(sender As Object, e As EventArgs) Handles cmbiApp.TextChanged
        txtiAppText.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub
    Private Sub cmbiAP_cmbiClosed_TextChanged(sender As Object, e As EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedText.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub

    Private Sub btnCL_Click(sender As Object, e As EventArgs) Handles btnCL.Click
        btnCL.Tag = ""
        RaiseEvent ButtonBefClick(btnCL, e)
        ' When CheckMObalM returns True the close is skipped, but ButtonAftClick below still
        ' fires.
        If Not Entry.CheckMObalM() Then
            If Not btnCL.Tag.Equals("Deny") Then
                ' Closing writes code 2 and reopening writes 0, which are the values EntryGet's
                ' enable rules test.
                If Entry.SetClosed(2) Then
                    EntryGet()
                    RaiseEvent EntryStatusChanged(btnCL, e)
                Else
                End If
            End If
        Else
        End If
        ' Raised whether the action ran, was denied or failed.
        RaiseEvent ButtonAftClick(btnCL, e)
    End Sub

    Private Sub btnOP_Click(sender As Object, e As EventArgs) Handles btnOP.Click
        btnOP.Tag = ""
        RaiseEvent ButtonBefClick(btnOP, e)
        If Not btnOP.Tag.Equals("Deny") Then
            If Entry.SetClosed(0) Then
                EntryGet()
                RaiseEvent EntryStatusChanged(btnOP, e)
            Else
            End If
        End If
        RaiseEvent ButtonAftClick(btnOP, e)
    End Sub

    Private Sub btnFiles_Click(sender As Object, e As EventArgs) Handles btnFiles.Click
        btnFiles.Tag = ""
        RaiseEvent ButtonBefClick(btnFiles, e)
        If Not btnFiles.Tag.Equals("Deny") Then
            With New AP_frmFileAttach
                ' Each dialog gets its own clone of the rights rather than the bar's object.
                .MenuAllow = MenuAllow.Clone
                .MenuID = ParaFR.MenuID
                .MRowID = ParaFR.MRowID
                .TopLevel = True
                .ShowInTaskbar = True
                .ShowDialog()
            End With
        End If
        RaiseEvent ButtonAftClick(btnFiles, e)
    End Sub

    Private Sub btnMsg_Click(sender As Object, e As EventArgs) Handles btnMsg.Click
        OnMsgClicked()
    End Sub

    Private Sub btniApp_Click(sender As Object, e As EventArgs) Handles btniApp.Click
        btniApp.Tag = ""
        RaiseEvent ButtonBefClick(btniApp, e)
        If Not btniApp.Tag.Equals("Deny") Then
            If Entry.ReSetApp() Then
                EntryGet()
                RaiseEvent EntryStatusChanged(btniApp, e)
            Else
            End If
        End If
        RaiseEvent ButtonAftClick(btniApp, e)
    End Sub

    Private Sub btnMultiCL_Click(sender As Object, e As EventArgs) Handles btnMultiCL.Click
        ' This handler neither clears nor checks the Tag, so "Deny" has no effect here.
        RaiseEvent ButtonBefClick(btnMultiCL, e)
        ' With IsMultiClose the host closes its own checked rows; otherwise the bar opens its own
        ' close dialog on ParaFR.
        If IsMultiClose Then
            RaiseEvent MultiCloseClick(btnMultiCL, e)
        Else
            With New AP_frmEntryClose
                .MenuAllow = MenuAllow.Clone
                .ParaFR = ParaFR
                .ShowDialog()
            End With
        End If

        RaiseEvent ButtonAftClick(btnMultiCL, e)
    End Sub

    ''' <summary>
    ''' Public so a host screen can open the message dialog itself, not only through btnMsg.
    ''' </summary>
    Public Sub OnMsgClicked()
        btnMsg.Tag = ""
        RaiseEvent ButtonBefClick(btnMsg, New EventArgs)
        ' With no MRowID the sub leaves after ButtonBefClick, and ButtonAftClick is not raised.
        If ParaFR.MRowID.Equals("") Then Exit Sub
        If Not btnMsg.Tag.Equals("Deny") Then
            ' Screens set MenuID, BranchID and MRowID and call this straight after a save: the bar loads that entry first.
            DataLoad()
            With New AP_frmMsg
                .PRowID = ""
                .MenuID = ParaFR.MenuID
                .RMRowID = ParaFR.MRowID
                '
                .EntryID = txtDocumentID.Text
                ' Memo1 comes from the entry row loaded by the DataLoad call above.
                .SubjText = Entry.EntryRow("Memo1")
                .CreatorID = txtCreatorID.Text
                .ShowDialog()
            End With
        End If
        RaiseEvent ButtonAftClick(btnMsg, New EventArgs)
    End Sub

    Private Sub btnApproval_Click(sender As Object, e As EventArgs) Handles btnApproval.Click
        ' As with multi-close, the Tag is not consulted, so the host cannot cancel approval from
        ' ButtonBefClick.
        RaiseEvent ButtonBefClick(btnApproval, New EventArgs)
        With New AP_frmApproval
            .MenuAllow = MenuAllow.Clone
            .Entry = Entry
            Call EntryGet()
            ' When the dialog's result converts to True, the entry is reloaded so the bar shows
            ' changes made in the dialog.
            If .ShowDialog Then
                Call EntryGet()
            End If
        End With
        RaiseEvent ButtonAftClick(btnApproval, New EventArgs)
    End Sub

    ''' <summary>
    ''' All three events use (sender, EventArgs), with the clicked button as sender, so one host
    ''' handler can tell the actions apart and set that button's Tag.
    ''' </summary>
    Public Delegate Sub OnButtonAftClick(sender As Object, e As EventArgs)
    Public Delegate Sub OnButtonBefClick(sender As Object, e As EventArgs)
    Public Delegate Sub OnEntryStatusChanged(sender As Object, e As EventArgs)
End Class
