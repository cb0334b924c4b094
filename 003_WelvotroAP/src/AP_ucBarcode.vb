' A user control that turns typed or scanned codes into entry and item identifiers held in its
' public properties. Pressing Enter in the entry box looks the code up through AP_spShortcut; when
' a row comes back it fills EntryID and TransID1 and raises EntryLoad. Pressing Enter in the item
' box either takes a short number as a count for the next scan, or takes a barcode optionally
' followed by ';'-separated quantities. A barcode is resolved by ItemGet through
' IM_spViewBarcode_Get using BranchID, TransID2 and the login, then ItemLoad is raised. Both
' lookups share the JS_SVR object, so each one sets command type and text and clears parameters
' before adding its own.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports Welvotro.Libs
Public Class AP_ucBarcode
    ''' <summary>
    ''' Neither event carries arguments, so listeners read the public properties while the event is
    ''' being handled.
    ''' </summary>
    Public Delegate Sub OnEntry()
    Public Delegate Sub OnItemLoad()

    Public Event EntryLoad As OnEntry
    Public Event ItemLoad As OnItemLoad

    ''' <summary>
    ''' Holds the last entry code sent for lookup, so pressing Enter again on the same text does
    ''' nothing; a failed lookup clears it, so the same text can be retried.
    ''' </summary>
    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    <ToolboxItem(False)>
    Private Property EntryCode As String

    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    <ToolboxItem(False)>
    Public Property EntryID As String

    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    <ToolboxItem(False)>
    Public Property TransID1 As String

    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    <ToolboxItem(False)>
    Public Property TransID2 As String

    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    <ToolboxItem(False)>
    Public Property BranchID As String

    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    <ToolboxItem(False)>
    Public Property IdentityID As String

    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    <ToolboxItem(False)>
    Public Property StoreID As String

    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    <ToolboxItem(False)>
    Public Property LocalID As String

    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    <ToolboxItem(False)>
    Public Property ViewI3ID As String

    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    <ToolboxItem(False)>
    Public Property ItemID As String

    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    <ToolboxItem(False)>
    Public Property ColorID As String

    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    <ToolboxItem(False)>
    Public Property SizeID As String

    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    <ToolboxItem(False)>
    Public Property AbcID As String

    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    <ToolboxItem(False)>
    Public Property QtyUM1 As Decimal

    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    <ToolboxItem(False)>
    Public Property QtyUM2 As Decimal

    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    <ToolboxItem(False)>
    Public Property QtyUM3 As Decimal

    ''' <summary>
    ''' Multiplier applied to the unit quantities in ItemGet; InputQty sets it and it goes back to 1
    ''' after each item is raised.
    ''' </summary>
    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    <ToolboxItem(False)>
    Private Property QtyCount As Decimal

    Public Property EnableEntry As Boolean
        Set(value As Boolean)
            txtEntryCode.Enabled = value
        End Set
        Get
            Return Me.txtEntryCode.Enabled
        End Get
    End Property

    Public Property EnableItem As Boolean
        Set(value As Boolean)
            txtItemCode.Enabled = value
        End Set
        Get
            Return Me.txtItemCode.Enabled
        End Get
    End Property

    ' FOCUS CONTROL
    ' Method
    Public Sub Setfocus()
        txtItemCode.Focus()
    End Sub

    ' Entry
    Private Sub EntryGet()
        ' The parameter list is cleared first because JS_SVR is shared and would otherwise still
        ' carry parameters from the previous call.
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spShortcut"
            .SqlParaClear()

            ' business process
            .SqlParaAdd("@SessionID", txtEntryCode.Text)
            Dim dt As DataTable
            dt = .ReturnDataTable
            '=========================
            If dt.Rows.Count > 0 Then
                ' Only the first returned row is used.
                EntryID = dt.Rows(0)("EntryID")
                TransID1 = dt.Rows(0)("TransID")
                EntryCode = txtEntryCode.Text
            Else
                EntryID = ""
                TransID1 = ""
                EntryCode = ""
            End If

        End With
    End Sub

    ' Item
    Private Sub ItemGet(_Text As String)
        Dim dt As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spViewBarcode_Get"
            .SqlParaClear()
            ' business process
            .SqlParaAdd("@Barcode", _Text)
            .SqlParaAdd("@BranchID", BranchID)
            .SqlParaAdd("@TransID", TransID2)
            .SqlParaAdd("@UserID", JS_LoginID)
            dt = .ReturnDataTable
        End With
        ' Only the first row is used; unit quantities are scaled by QtyCount, so with a count of 3
        ' and a QtyUM1 of 12 the result is 36.
        If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
            With dt.Rows(0)
                IdentityID = .Item("IdentityID")
                StoreID = .Item("StoreID")
                LocalID = .Item("LocalID")
                ViewI3ID = .Item("ViewI3ID")
                ItemID = .Item("ItemID")
                ColorID = .Item("ColorID")
                SizeID = .Item("SizeID")
                AbcID = .Item("AbcID")

                QtyUM1 = QtyCount * .Item("QtyUM1")
                QtyUM2 = QtyCount * .Item("QtyUM2")
                QtyUM3 = QtyCount * .Item("QtyUM3")
            End With
        Else
            ' When no row matches, every identifier is blanked and every quantity is zeroed, so
            ' listeners can tell a miss by the empty IdentityID.
            IdentityID = ""
            StoreID = ""
            LocalID = ""
            ViewI3ID = ""
            ItemID = ""
            ColorID = ""
            SizeID = ""
            AbcID = ""

            QtyUM1 = 0
            QtyUM2 = 0
            QtyUM3 = 0
        End If
    End Sub

    ''' <summary>
    ''' Text of three characters or fewer that is numeric counts as a quantity rather than a code,
    ''' so "5" sets the count to 5 while "1234" goes to the barcode lookup; returning True tells the
    ''' caller to skip the lookup.
    ''' </summary>
    Private Function InputQty() As Boolean
        Dim _Check As Boolean = False
        If Not txtItemCode.Text.ToString.Length > 3 Then
            If IsNumeric(txtItemCode.Text) Then
                lblQtyCount.Text = CDec(txtItemCode.Text)
                QtyCount = CDec(txtItemCode.Text)

                _Check = True
            End If
        End If
        Return _Check
    End Function

    Private Sub Read()
        ' itemcode
        Dim tmp As String = txtItemCode.Text.ToString
        ' Fields after the barcode are read as explicit quantities that replace the scaled values
        ' ItemGet produced.
        Dim _List As String() = tmp.Split(";"c)

        Select Case _List.Count
            Case 0
                IdentityID = ""
                ItemID = ""
                ColorID = ""
                SizeID = ""

                QtyUM1 = 0
                QtyUM2 = 0
                QtyUM3 = 0

            Case 1
                ItemGet(_List(0))

            ' With one quantity field, "ABC;4" gives QtyUM1 = 4 and zero for the others, whatever
            ' the count was; a non-numeric field becomes 0.
            Case 2
                ItemGet(_List(0))

                QtyUM1 = If(IsNumeric(_List(1)), CDec(_List(1)), 0D)
                QtyUM2 = 0
                QtyUM3 = 0

            ' The third field goes to QtyUM2; any fields beyond the third are ignored.
            Case Else
                ItemGet(_List(0))

                QtyUM1 = If(IsNumeric(_List(1)), CDec(_List(1)), 0D)
                QtyUM2 = If(IsNumeric(_List(2)), CDec(_List(2)), 0D)
                QtyUM3 = 0

        End Select

    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The entry panel is shown only when the entry box is editable or already holds a code.
        pnl1.Visible = (txtEntryCode.Enabled OrElse Not txtEntryCode.Text.Equals(""))

        IdentityID = ""
        EntryCode = ""

        ' The count and all quantities start at 1, the same values restored after each item.
        lblQtyCount.Text = 1
        QtyCount = 1

        QtyUM1 = 1
        QtyUM2 = 1
        QtyUM3 = 1
    End Sub

    Private Sub txtEntryCode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtEntryCode.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtEntryCode.Text.Equals("") Then Exit Sub
            If txtEntryCode.Text.Equals(EntryCode) Then Exit Sub

            ' EntryCode is stored before the lookup, and EntryGet overwrites it with the result.
            EntryCode = txtEntryCode.Text
            EntryGet()
            ' EntryLoad is raised only when the lookup found an entry.
            If Not EntryID.Equals("") Then RaiseEvent EntryLoad()
        End If
    End Sub

    Private Sub txtItemCode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtItemCode.KeyDown
        If e.KeyCode = Keys.Enter Then

            ' A count entry raises no event; its value waits for the next barcode.
            If Not InputQty() Then
                Read()
                RaiseEvent ItemLoad()

                ' The reset comes after the event, so listeners must take the quantities inside
                ' their ItemLoad handler.
                lblQtyCount.Text = 1
                QtyCount = 1

                QtyUM1 = 1
                QtyUM2 = 1
                QtyUM3 = 1
            End If

            ' Any Enter in the item box, a count entry included, locks the entry box; the item box
            ' is then cleared and refocused for the next scan.
            EnableEntry = False 'After read start find document
            txtItemCode.Text = ""
            Setfocus()
        End If
    End Sub

End Class
