' Maintains the bank accounts of one employee. The grid and the detail controls all bind to
' List.ListBind, so moving the grid's current row changes the fields shown. Load sets up the grid
' and the bank lookup, then loads rows, binds controls and restores Position. The action bar
' handlers set iStatus: 2 while adding or copying, 3 while editing, otherwise 1 when rows exist or
' 0 when none. Save runs BefSave's checks before List.ListSave, then reloads.
Option Compare Text

Imports Welvotro.Libs

Public Class HR_frmEmpBank
   Inherits Welvotro.Libs.JS_Form

#Region "Declare Variables"

   Public Property List As HR_clsEmpBank = New HR_clsEmpBank

   ''' <summary>
   ''' Row index that Load applies after binding; ClickSave stores the current row here so the
   ''' reload can reselect it.
   ''' </summary>
   Public Property Position As Integer = -1

#End Region

#Region "Private Functions"

   Private Sub GridView()
      Dim xGrid As JS_GridLayout = New JS_GridLayout
      With xGrid
         .GridID = "HREB"
         .GridView = dgvList
         .Layout()
      End With

      ' The bank lookup offers only object rows whose IsBank flag is true.
      Dim ObjectList As CL.CL_slkObjectList = New CL.CL_slkObjectList
      Dim dt = From row In JS_Common.JS_dtObject
               Where row.Field(Of Boolean)("IsBank")
               Select row
      With ObjectList
         .Search = slkBankObjID
         .DataSet(JS_Data.JS_Linq2Table(dt, JS_Common.JS_dtObject))
      End With

   End Sub

   ''' <summary>
   ''' Rebinds the grid and action bar to ListBind; runs at load and again after each successful
   ''' save.
   ''' </summary>
   Private Sub DataLoad()
      List.ListLoad()
      dgcList.DataSource = List.ListBind
      JS_ActionBar1.DataSource = List.ListBind
   End Sub

   Private Sub DataBind()
      slkBankObjID.DataBindings.Add(New Binding("Text", List.ListBind, "BankObjID", True))
      txtAcctNo.DataBindings.Add(New Binding("Text", List.ListBind, "AcctNo", True))
      txtOwner.DataBindings.Add(New Binding("Text", List.ListBind, "Owner", True))
      cldDate1.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date1", True))
      cldDate2.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date2", True))
   End Sub

   ''' <summary>
   ''' All three validators run before the result is checked, so every empty control gets its own
   ''' error mark. Returns True only when none failed and List.ListExists is false; a duplicate
   ''' marks the date field instead.
   ''' </summary>
   Private Function BefSave() As Boolean
      JS_Common.JS_ErrorPro.Clear()
      List.ListWrite()
      List.iSave = iStatus

      Dim bl1, bl2 As Boolean

      bl1 = JS_Funs.JS_ErrorValidate(slkBankObjID, "")
      bl2 = JS_Funs.JS_ErrorValidate(txtAcctNo, "")
      bl1 = bl1 Or bl2
      bl2 = JS_Funs.JS_ErrorValidate(txtOwner, "")
      bl1 = bl1 Or bl2

      If bl1 Then
         Return False
      Else
         If Not List.ListExists Then
            Return True
         Else
            JS_Common.JS_ErrorPro.SetError(cldDate1, "Ngày bị trùng (đã nhập).")
            Return False
         End If
      End If

   End Function

#End Region

#Region "Event Handlers"

   Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
      GridView()
      DataLoad()
      DataBind()

      txtEmpID.Text = List.EmpID
      txtEmpName.Text = List.EmpName

      JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)

      JS_ActionBar1.ResizeWidth()

      ' Must follow DataLoad and DataBind, since ListBind only has rows after the load.
      List.ListBind.Position = Position
   End Sub

   Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
      ' 1 when the list has rows, 0 when it is empty.
      iStatus = IIf(List.ListCount > 0, 1, 0)
   End Sub

   Private Sub slkBankObjID_TextChanged(sender As Object, e As EventArgs) Handles slkBankObjID.TextChanged
      txtBankName.Text = slkBankObjID.GetColumnValue("ObjectName1")
   End Sub

#Region "ActionBar"

   Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
      List.ListAdd()

      iStatus = 2

      ' A new account defaults its owner to the employee's name.
      txtOwner.Text = txtEmpName.Text

      txtBankName.Focus()

      List.ListWrite()
   End Sub

   Private Sub JS_ActionBar1_ClickDel(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
      If Not List.ListDel Then Exit Sub

      List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
      ' Commits the removal in ListData so it does not stay as a pending change.
      List.ListData.AcceptChanges()

      iStatus = IIf(List.ListCount > 0, 1, 0)

      ' Keeps the same index when possible: with 3 rows, deleting index 2 leaves 2 rows, 2 < 2
      ' fails, and MoveLast selects index 1.
      If JS_ActionBar1.PositionOld < List.ListBind.Count Then
         List.ListBind.Position = JS_ActionBar1.PositionOld
      Else
         List.ListBind.MoveLast()
      End If
   End Sub

   Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
      iStatus = 3
      txtBankName.Focus()
   End Sub

   Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
      If Not BefSave() Then Exit Sub

      Position = List.ListBind.Position

      With List
         If .ListSave Then
            DataLoad()
            List.ListBind.Position = Position
         End If
      End With
   End Sub

   Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
      Select Case iStatus
         Case 2
            ' The unsaved new row is still counted, so a count of 2 means one saved row remains
            ' and the state returns to 1.
            If List.ListCount > 1 Then
               iStatus = 1
            Else
               iStatus = 0
            End If

            List.ListBind.RemoveAt(JS_ActionBar1.Position)
            List.ListData.AcceptChanges()
         Case 3
            iStatus = 1
            ' Discards the edits and restores the row's earlier values.
            List.ListData.RejectChanges()
      End Select
      List.ListBind.Position = JS_ActionBar1.PositionOld
   End Sub

   Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
      ' The grid stays locked while the form cannot close, so the user cannot switch rows
      ' mid-edit.
      dgcList.Enabled = Me.CanClose
   End Sub

   Private Sub JS_ActionBar1_MenuClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
      ' The tag "Copy" comes from the menu item added in Load.
      Select Case Sender.Tag
         Case "Copy"
            iStatus = 2
            List.ListCopy()
            txtBankName.Focus()
      End Select
   End Sub

#End Region

#End Region

End Class
