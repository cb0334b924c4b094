' Fills a lookup editor with objects from the YS_spObject_Find procedure, filtered by Where.
' DataLoad fetches the data and DataSet binds it, using the JS_Search editor when Search is set
' and otherwise SearchX. The refresh, find and menu events route back to DataLoad and ShowFind,
' and ShowFind opens a list dialog whose chosen ID is written back into the editor.
Imports DevExpress.XtraEditors
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.Libs

Public Class YS_slkObject

#Region " Property "
    Public Property Search() As JS_Search
    Public Property SearchX As JS_SearchX
    Public Property Where As String = ""
    Public Property GridID As String = "LK.YSO"
    Private Property MenuID As String = "YSO"
    ''' <summary>
    ''' Lets DataSet attach the event handlers only on its first call, so later refreshes do not add
    ''' duplicate handlers and run DataLoad several times per event.
    ''' </summary>
    Private Property IsCreated As Boolean = False
#End Region

#Region " Sub & Function "

    '@DataGet
    Public Function DataGet() As DataTable
        With JS_Common.JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spObject_Find"
            .SqlParaAdd("@Where", Where)
            Return .ReturnDataTable
        End With
    End Function

    '@DataSet
    Public Sub DataSet(data As DataTable)
        ' Search takes precedence; SearchX is used only when Search is Nothing.
        If Not Search Is Nothing Then
            With Search
                .GridID = GridID
                .MenuID = MenuID
                ' Display and value both use ObjectID, so the editor shows and returns the same
                ' code.
                .Properties.DisplayMember = "ObjectID"
                .Properties.ValueMember = "ObjectID"

                .DataSource = data
            End With

            If Not IsCreated Then
                IsCreated = True
                AddHandler Search.DataRefresh, AddressOf DataLoad
                AddHandler Search.DataFind, AddressOf ShowFind
                AddHandler Search.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With SearchX
                .GridID = GridID
                .MenuID = MenuID
                .DisplayMember = "ObjectID"
                .ValueMember = "ObjectID"

                .DataSource = data
            End With

            If Not IsCreated Then
                IsCreated = True
                AddHandler SearchX.DataRefresh, AddressOf DataLoad
                AddHandler SearchX.DataFind, AddressOf ShowFind
                AddHandler SearchX.MenuItemClick, AddressOf MenuItemClick
            End If
        End If
    End Sub

    '@DataLoad
    Public Overridable Sub DataLoad()
        Dim dt As DataTable = DataGet()
        DataSet(dt)
    End Sub

    '@MenuItemClick
    Private Sub MenuItemClick(sender As Object, e As EventArgs)
        ' Late-bound on the sender's Name; items with other names do nothing.
        Select Case sender.Name
            Case "mnuData" : DataLoad()
            Case "mnuFind" : ShowFind()
        End Select
    End Sub

    '@ShowFind
    Private Sub ShowFind()
        'PrintList Form
        Dim frm As New AP_frmPrintList
        With frm
            .Listed.IsMultiSelect = False
            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID
            ' Replace is case-sensitive here, so " WHERE (IsLocked=0)" becomes "  (IsLocked=0)",
            ' but a lowercase "where" would stay in the text.
            .Listed.Except = Replace(Where, "WHERE", "")   'Chuỗi bỏ
        End With

        ' The chosen EntryID is written back only on OK; cancelling leaves the editor unchanged.
        If frm.ShowDialog() = DialogResult.OK Then
            If Not Search Is Nothing Then
                Search.Text = frm.EntryID
            Else
                SearchX.EditValue = frm.EntryID
            End If
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        frm.Dispose()

    End Sub

#End Region

End Class
