' Connects either a JS_Combo or a JS_ComboX to the asset list returned by FA_spAssetList_Find
' under the FL menu, with ComboX taking precedence whenever it is set. DataLoad fills the control
' and, on its first run, subscribes this class to the control's refresh, add, find and menu
' events, so later reloads reuse the same handlers. ShowFind and ShowAdd open a picker or an entry
' form and write the chosen entry ID back into whichever control is in use. Option Compare Text
' makes the menu-name matching case-insensitive.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.AP

Public Class FA_cmbAssetList

#Region " Properties"

  Property Combo As JS_Combo
  Property ComboX As JS_ComboX
  Property Where As String

  Private Property MenuID As String
  Private Property IsCreated As Boolean

#End Region


#Region "Construction"

  Public Sub New()
    IsCreated = False
  End Sub

#End Region


#Region "Methods"

  Overridable Sub DataLoad()
    Dim DT As New DataTable()
    With JS_Common.JS_SVR
      .SqlParaClear()
      .SqlCmdType = CommandType.StoredProcedure
      .SqlText = "FA_spAssetList_Find"
      .SqlParaClear()
      .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
      .SqlParaAdd("@TransID", "FL")
      .SqlParaAdd("@IsDetail", 0)
      .SqlParaAdd("@Where", Where)
      DT = .ReturnDataTable()
    End With

    ' Combo or ComboX must be assigned before DataLoad runs; with neither set, the Combo branch
    ' dereferences Nothing.
    If ComboX Is Nothing Then
      With Combo
        .ComboID = "AssetID"
        .MenuID = "FL"
        .DataSource = DT
        MenuID = .MenuID
      End With
      ' DataLoad is itself the DataRefresh handler. IsCreated stops the handlers from being added
      ' again on each reload, which would otherwise make every action fire once more per refresh.
      If Not IsCreated Then
        IsCreated = True
        AddHandler Combo.DataRefresh, AddressOf DataLoad
        AddHandler Combo.DataAdd, AddressOf ShowAdd
        AddHandler Combo.DataFind, AddressOf ShowFind
        AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
      End If
    Else
      With ComboX
        .ComboID = "AssetID"
        .MenuID = "FL"
        .DataSource = DT
        MenuID = .MenuID
      End With
      If Not IsCreated Then
        IsCreated = True
        AddHandler ComboX.DataRefresh, AddressOf DataLoad
        AddHandler ComboX.DataAdd, AddressOf ShowAdd
        AddHandler ComboX.DataFind, AddressOf ShowFind
        AddHandler ComboX.MenuItemClick, AddressOf MenuItemClick
      End If
    End If
  End Sub

  Private Sub MenuItemClick(sender As Object, e As EventArgs)
    Select Case sender.Name
      Case "mnuData"
        DataLoad()
      Case "mnuAdd"
        ShowAdd()
      Case "mnuFind"
        ShowFind()
    End Select
  End Sub

  Private Sub ShowFind()
    With New AP_frmPrintListed()
      With .Listed
        .IsMultiSelect = False
        .ListID = MenuID
        .FilterID = MenuID
        .MenuID = MenuID
        .Except = "(iLocked<=1)"
      End With
      If .ShowDialog = DialogResult.OK Then
        If ComboX Is Nothing Then
          Combo.Text = .EntryID
        Else
          ComboX.EditValue = .EntryID
        End If
      End If
      .Dispose()
    End With
  End Sub

  Private Sub ShowAdd()
    Dim MA As New JS_MenuAllow()
    With MA
      .MenuID = MenuID
      .UserID = JS_Common.JS_LoginID
      .BranchID = "%"
      .AllowLoad()
      ' A user without run rights for the menu gets no form. Otherwise the checked MenuAllow is
      ' handed to the form, and its EntryID becomes the control's value. DataLoad runs first when
      ' something new was saved, so the new ID is already in the list when it is selected.
      If Not .IsRun Then
        Exit Sub
      End If
      Dim FM As JS_Form = Nothing
      FM = New FA_frmAssetList
      With FM
        .MenuAllow = MA
        If .ShowDialog = DialogResult.OK Then
          If FM.IsHasNew Then DataLoad()
          If ComboX Is Nothing Then
            Combo.Text = .MenuAllow.EntryID
          Else
            ComboX.EditValue = .MenuAllow.EntryID
          End If
        End If
      End With
      FM.Dispose()
    End With
  End Sub

#End Region

End Class
