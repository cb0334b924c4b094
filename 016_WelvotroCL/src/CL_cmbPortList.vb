' Loads port rows through CL_spPortList_Find and binds them to a combo keyed on PortID, using
' ComboX when it is set and Combo otherwise. One of the two must be assigned before DataLoad runs.
Option Compare Text
Imports Welvotro.Libs
''' <summary>
''' 碼頭資料
''' </summary>
Public Class CL_cmbPortList
   Public Property Combo() As JS_Combo
   Public Property ComboX() As JS_ComboX '[130821]
   Public Property Where() As String
   Private Property IsCreated() As Boolean

   Public Sub New()
      IsCreated = False
   End Sub

   Public Overridable Sub DataLoad()
      Dim dt As New DataTable
      With JS_SVR
         .SqlParaClear()
         .SqlCmdType = CommandType.StoredProcedure
         .SqlText = "CL_spPortList_Find"
         .SqlParaAdd("@Where", JS_IsNull(Where, ""))
         dt = .ReturnDataTable()
      End With
      If ComboX Is Nothing Then
         With Combo
            .IsMenuHide = True
            .ComboID = "PortID"
            .MenuID = "CLSP"
            .DataSource = dt
         End With
         ' Only the first DataLoad subscribes, so reloads started by DataRefresh don't stack
         ' handlers that would reload several times per refresh.
         If IsCreated = False Then
            IsCreated = True
            AddHandler Combo.DataRefresh, AddressOf DataLoad
         End If
      Else
         With ComboX
            .IsMenuHide = True
            .ComboID = "PortID"
            .MenuID = "CLSP"
            .DataSource = dt
         End With
         If IsCreated = False Then
            IsCreated = True
            AddHandler ComboX.DataRefresh, AddressOf DataLoad
         End If
      End If
   End Sub

   Private Sub MenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
      Dim ID As Object
      ID = sender.Name
      ' Labels compare without regard to case under Option Compare Text; mnuData reloads the list.
      Select Case ID
         Case "mnuData" : DataLoad()
      End Select
   End Sub
End Class
