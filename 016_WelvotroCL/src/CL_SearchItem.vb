' Binds DevExpress-based lookup editors (JS_Search or JS_SearchX) to ID lists that stored
' procedures return through the shared JS_Common.JS_SVR. The size and Abc lookups cache their
' tables in shared JS_Common fields, filled by the constructor only when still empty. The series
' and plan lookups re-query on every load, using a caller-set Where clause. Callers set Search or
' SearchX, then call DataSet or DataLoad; that first call attaches the refresh, find and menu
' handlers, and the find handler opens a pick-list dialog. Option Compare Text makes the menu-name
' Select Case and the Replace of "WHERE" case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports Welvotro.AP

Imports System.Windows.Forms
Imports Welvotro.Libs

''' <summary>
''' Size lookup whose rows live in JS_Common.JS_dtSize, so every instance shares one table.
''' </summary>
Public Class CL_slkItemSize
    ''' <summary>
    ''' When Search is set it wins; SearchX is used only while Search is Nothing, in every method
    ''' below.
    ''' </summary>
    Public Property Search As JS_Search
    Public Property SearchX As JS_SearchX
    Private Property GridID As String
    Private Property MenuID As String

    ''' <summary>
    ''' Guards handler wiring so repeated DataSet calls attach each handler once; attaching twice
    ''' would run a handler twice per event.
    ''' </summary>
    Private Property IsCreated As Boolean = False

    Public Sub New()

        Me.GridID = "LK.CLIZ"
        Me.MenuID = "CLIZ"

        ' The first instance pays for the query; later instances reuse the cached table, but the
        ' caller must still pass it to DataSet.
        If JS_Common.JS_dtSize Is Nothing Then
            DataLoad()
        End If

    End Sub

    Public Sub DataLoad()
        Dim sWhere As String

        ' Only unlocked rows are listed; the clause goes to the procedure as text, WHERE keyword
        ' included.
        sWhere = " WHERE (IsLocked=0)"

        With JS_Common.JS_SVR
            ' JS_SVR is shared, so parameters left from an earlier call are cleared before this
            ' one is built.
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemSize_Find"
            .SqlParaAdd("@Where", sWhere)

            ' Replaces the shared table; other instances keep their old binding until their own
            ' DataSet runs.
            JS_Common.JS_dtSize = .ReturnDataTable()
        End With

    End Sub

    ''' <summary>
    ''' Display and value members are both SizeID, so the shown text and the stored value are the
    ''' same ID.
    ''' </summary>
    Public Sub DataSet(data As DataTable)
        ' Thay ?i giá tr? c?a ??i t??ng này
        ' = Tham s? truy?n vào ??i t??ng

        If Me.Search IsNot Nothing Then
            With Me.Search
                .GridID = Me.GridID
                .MenuID = Me.MenuID

                .Properties.DisplayMember = "SizeID"
                .Properties.ValueMember = "SizeID"

                ' The source is reassigned on every call, so a refresh rebinds the new table.
                .DataSource = CType(data, Object)

            End With
            If Not IsCreated Then
                IsCreated = True

                AddHandler Me.Search.DataRefresh, AddressOf Me.DataRefresh
                AddHandler Me.Search.DataFind, AddressOf Me.ShowFind
                AddHandler Me.Search.MenuItemClick, AddressOf Me.MenuItemClick
            End If
        Else
            With Me.SearchX
                .GridID = Me.GridID
                .MenuID = Me.MenuID

                .DisplayMember = "SizeID"
                .ValueMember = "SizeID"

                .DataSource = CType(data, Object)
            End With
            If Not IsCreated Then
                IsCreated = True

                AddHandler Me.SearchX.DataRefresh, AddressOf Me.DataRefresh
                AddHandler Me.SearchX.DataFind, AddressOf Me.ShowFind
                AddHandler Me.SearchX.MenuItemClick, AddressOf Me.MenuItemClick
            End If
        End If
    End Sub
    ''' <summary>
    ''' Works with the editor's IsRefresh flag: when it is already set, the reload is skipped;
    ''' otherwise the cache is reloaded, rebound and the flag set, so later refresh events do
    ''' nothing until the flag is cleared again.
    ''' </summary>
    Private Sub DataRefresh()
        ' Không refresh d? li?u n?u ?ã Refresh / Find
        ' Các hành ??ng dán liên quan ??n thao tác d? li?u: Find / Save / Delete s? ??t thu?c tính Reresh = False
        If Me.Search IsNot Nothing Then
            If Me.Search.IsRefresh Then Exit Sub
        Else
            If Me.SearchX.IsRefresh Then Exit Sub
        End If


        DataLoad()
        ' Rebinds only this instance's editor, though the shared cache changed for all.
        DataSet(JS_Common.JS_dtSize)
        If Me.Search IsNot Nothing Then
            Me.Search.IsRefresh = True
        Else
            Me.SearchX.IsRefresh = True
        End If

    End Sub
    ''' <summary>
    ''' sender is late-bound, so any object with a Name works; names other than the two below are
    ''' ignored.
    ''' </summary>
    Private Sub MenuItemClick(sender As Object, e As EventArgs)

        Select Case sender.Name
            Case "mnuData"
                ' Goes through DataRefresh, so the menu reload is also skipped while IsRefresh is
                ' set.
                Call DataRefresh()
            Case "mnuFind"
                Call ShowFind()
        End Select
    End Sub
    ''' <summary>
    ''' Opens a modal single-select list keyed by MenuID for ListID, FilterID and MenuID alike.
    ''' </summary>
    Private Sub ShowFind()
        Dim oFrm As New AP_frmPrintList

        With oFrm
            .Listed.IsMultiSelect = False
            .Listed.ListID = Me.MenuID
            .Listed.FilterID = Me.MenuID
            .Listed.MenuID = Me.MenuID

            If .ShowDialog() = DialogResult.OK Then
                If Me.Search IsNot Nothing Then
                    ' Search takes the chosen ID as Text, SearchX as EditValue; on Cancel nothing
                    ' changes.
                    Me.Search.Text = .EntryID
                Else
                    Me.SearchX.EditValue = .EntryID
                End If

            End If
        End With
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        oFrm.Dispose()
    End Sub
End Class
''' <summary>
''' Same pattern as the size lookup, with its cache in JS_Common.JS_dtAbc and AbcID as both members.
''' </summary>
Public Class CL_slkItemAbc
    Public Property Search As JS_Search
    Public Property SearchX As JS_SearchX
    Private Property GridID As String
    Private Property MenuID As String

    Private Property IsCreated As Boolean = False

    Public Sub New()

        Me.GridID = "LK.CLIA"
        Me.MenuID = "CLIA"


        If JS_Common.JS_dtAbc Is Nothing Then
            DataLoad()
        End If

    End Sub

    ''' <summary>
    ''' Private, so the Abc cache is reloaded only by the constructor and by DataRefresh.
    ''' </summary>
    Private Sub DataLoad()
        Dim sWhere As String

        sWhere = " WHERE (IsLocked=0)"

        With JS_Common.JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemAbc_Find"
            .SqlParaAdd("@Where", sWhere)

            ' Replaces the shared Abc table that every instance of this class reads.
            JS_Common.JS_dtAbc = .ReturnDataTable()
        End With
    End Sub

    Public Sub DataSet(data As DataTable)
        If Me.Search IsNot Nothing Then
            With Me.Search
                .GridID = Me.GridID
                .MenuID = Me.MenuID

                .Properties.DisplayMember = "AbcID"
                .Properties.ValueMember = "AbcID"

                .DataSource = CType(data, Object)
            End With
            If Not IsCreated Then
                IsCreated = True

                AddHandler Me.Search.DataRefresh, AddressOf Me.DataRefresh
                AddHandler Me.Search.DataFind, AddressOf Me.ShowFind
                AddHandler Me.Search.MenuItemClick, AddressOf Me.MenuItemClick
            End If
        Else
            With Me.SearchX
                .GridID = Me.GridID
                .MenuID = Me.MenuID

                .DisplayMember = "AbcID"
                .ValueMember = "AbcID"

                .DataSource = CType(data, Object)
            End With
            If Not IsCreated Then
                IsCreated = True

                AddHandler Me.SearchX.DataRefresh, AddressOf Me.DataRefresh
                AddHandler Me.SearchX.DataFind, AddressOf Me.ShowFind
                AddHandler Me.SearchX.MenuItemClick, AddressOf Me.MenuItemClick
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same IsRefresh gate as the size lookup: a reload happens only while the flag is clear.
    ''' </summary>
    Private Sub DataRefresh()
        ' Không refresh d? li?u n?u ?ã Refresh / Find
        ' Các hành ??ng dán liên quan ??n thao tác d? li?u: Find / Save / Delete s? ??t thu?c tính Reresh = False
        If Me.Search IsNot Nothing Then
            If Me.Search.IsRefresh Then Exit Sub
        Else
            If Me.SearchX.IsRefresh Then Exit Sub
        End If

        DataLoad()
        DataSet(JS_Common.JS_dtAbc)
        If Me.Search IsNot Nothing Then
            Me.Search.IsRefresh = True
        Else
            Me.SearchX.IsRefresh = True
        End If

    End Sub
    Private Sub MenuItemClick(sender As Object, e As EventArgs)

        Select Case sender.Name
            Case "mnuData"
                Call DataRefresh()
            Case "mnuFind"
                Call ShowFind()
        End Select
    End Sub
    Private Sub ShowFind()
        Dim oFrm As New AP_frmPrintList

        With oFrm
            .Listed.IsMultiSelect = False
            .Listed.ListID = Me.MenuID
            .Listed.FilterID = Me.MenuID
            .Listed.MenuID = Me.MenuID

            If .ShowDialog() = DialogResult.OK Then
                If Me.Search IsNot Nothing Then
                    Me.Search.Text = .EntryID
                Else
                    Me.SearchX.EditValue = .EntryID
                End If

            End If
        End With
        oFrm.Dispose()
    End Sub

End Class
''' <summary>
''' Series lookup with no cache: the constructor loads nothing, so the caller sets Where and then
''' calls DataLoad or DataSet.
''' </summary>
Public Class CL_slkItemSeries
    Public Property Search As JS_Search
    Public Property SearchX As JS_SearchX
    ''' <summary>
    ''' Full filter clause, WHERE keyword included, sent to the procedure; empty by default, which
    ''' passes an empty string.
    ''' </summary>
    Public Property Where As String
    Private Property GridID As String
    Private Property MenuID As String

    Private Property IsCreated As Boolean = False

    Public Sub New()

        Me.Where = ""
        Me.GridID = "LK.CLID"
        Me.MenuID = "CLID"


    End Sub
    ''' <summary>
    ''' Returns the table as Object; DataLoad casts it back to DataTable.
    ''' </summary>
    Public Function DataGet() As Object

        With JS_Common.JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemSeries_Find"
            .SqlParaAdd("@Where", Me.Where)

            Return .ReturnDataTable
        End With
    End Function

    Public Overridable Sub DataSet(data As DataTable)
        If Me.Search IsNot Nothing Then
            With Me.Search
                .GridID = Me.GridID
                .MenuID = Me.MenuID

                .Properties.DisplayMember = "SeriesID"
                .Properties.ValueMember = "SeriesID"

                .DataSource = CType(data, Object)
            End With
            If Not IsCreated Then
                IsCreated = True

                ' Refresh events go straight to DataLoad with no IsRefresh check, so every refresh
                ' re-queries with the current Where.
                AddHandler Me.Search.DataRefresh, AddressOf Me.DataLoad
                AddHandler Me.Search.DataFind, AddressOf Me.ShowFind
                AddHandler Me.Search.MenuItemClick, AddressOf Me.MenuItemClick
            End If
        Else
            With Me.SearchX
                .GridID = Me.GridID
                .MenuID = Me.MenuID

                .DisplayMember = "SeriesID"
                .ValueMember = "SeriesID"

                .DataSource = CType(data, Object)
            End With
            If Not IsCreated Then
                IsCreated = True

                AddHandler Me.SearchX.DataRefresh, AddressOf Me.DataLoad
                AddHandler Me.SearchX.DataFind, AddressOf Me.ShowFind
                AddHandler Me.SearchX.MenuItemClick, AddressOf Me.MenuItemClick
            End If
        End If
    End Sub
    ''' <summary>
    ''' Overridable, and the handlers bind Me.DataLoad, so an override in a derived class also runs
    ''' from the editor's events.
    ''' </summary>
    Overridable Sub DataLoad()

        Dim data As DataTable
        data = CType(DataGet(), DataTable)

        ' Goes through the overridable DataSet, which also wires the handlers on the first load.
        Call DataSet(data)
    End Sub

    Private Sub MenuItemClick(sender As Object, e As EventArgs)

        Select Case sender.Name
            Case "mnuData"
                Call DataLoad()
            Case "mnuFind"
                Call ShowFind()
        End Select
    End Sub
    Private Sub ShowFind()
        Dim oFrm As New AP_frmPrintList

        With oFrm
            .Listed.IsMultiSelect = False
            .Listed.ListID = Me.MenuID
            .Listed.FilterID = Me.MenuID
            .Listed.MenuID = Me.MenuID
            ' Strips the keyword for the dialog: " WHERE (IsLocked=0)" becomes "  (IsLocked=0)";
            ' text comparison also strips "where" in any case.
            .Listed.Except = Replace(Me.Where, "WHERE", "")

            If .ShowDialog() = DialogResult.OK Then
                If Me.Search IsNot Nothing Then
                    Me.Search.Text = .EntryID
                Else
                    Me.SearchX.EditValue = .EntryID
                End If

            End If
        End With
        oFrm.Dispose()
    End Sub
End Class
''' <summary>
''' Same pattern as the series lookup, with ItemPlanID as both members and CL_spItemPlan_Find as the
''' query.
''' </summary>
Public Class CL_slkItemPlan
    Public Property Search As JS_Search
    Public Property SearchX As JS_SearchX
    Public Property Where As String
    Private Property GridID As String
    Private Property MenuID As String

    Private Property IsCreated As Boolean = False

    Public Sub New()

        Me.Where = ""
        Me.GridID = "LK.CLIP"
        Me.MenuID = "CLIP"


    End Sub
    Public Function DataGet() As Object

        With JS_Common.JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemPlan_Find"
            .SqlParaAdd("@Where", Me.Where)

            Return .ReturnDataTable
        End With
    End Function

    Public Overridable Sub DataSet(data As DataTable)
        If Me.Search IsNot Nothing Then
            With Me.Search
                .GridID = Me.GridID
                .MenuID = Me.MenuID

                .Properties.DisplayMember = "ItemPlanID"
                .Properties.ValueMember = "ItemPlanID"

                .DataSource = CType(data, Object)
            End With
            If Not IsCreated Then
                IsCreated = True

                ' As in the series lookup, refresh calls DataLoad directly, so each event re-runs
                ' the query.
                AddHandler Me.Search.DataRefresh, AddressOf Me.DataLoad
                AddHandler Me.Search.DataFind, AddressOf Me.ShowFind
                AddHandler Me.Search.MenuItemClick, AddressOf Me.MenuItemClick
            End If
        Else
            With Me.SearchX
                .GridID = Me.GridID
                .MenuID = Me.MenuID

                .DisplayMember = "ItemPlanID"
                .ValueMember = "ItemPlanID"

                .DataSource = CType(data, Object)
            End With
            If Not IsCreated Then
                IsCreated = True

                AddHandler Me.SearchX.DataRefresh, AddressOf Me.DataLoad
                AddHandler Me.SearchX.DataFind, AddressOf Me.ShowFind
                AddHandler Me.SearchX.MenuItemClick, AddressOf Me.MenuItemClick
            End If
        End If
    End Sub
    Overridable Sub DataLoad()

        Dim data As DataTable
        data = CType(DataGet(), DataTable)

        Call DataSet(data)
    End Sub

    Private Sub MenuItemClick(sender As Object, e As EventArgs)

        Select Case sender.Name
            Case "mnuData"
                Call DataLoad()
            Case "mnuFind"
                Call ShowFind()
        End Select
    End Sub
    Private Sub ShowFind()
        Dim oFrm As New AP_frmPrintList

        With oFrm
            .Listed.IsMultiSelect = False
            .Listed.ListID = Me.MenuID
            .Listed.FilterID = Me.MenuID
            .Listed.MenuID = Me.MenuID
            ' The same filter that limits the list also limits the dialog, without its WHERE
            ' keyword.
            .Listed.Except = Replace(Me.Where, "WHERE", "")

            If .ShowDialog() = DialogResult.OK Then
                If Me.Search IsNot Nothing Then
                    Me.Search.Text = .EntryID
                Else
                    Me.SearchX.EditValue = .EntryID
                End If

            End If
        End With
        oFrm.Dispose()
    End Sub
End Class
