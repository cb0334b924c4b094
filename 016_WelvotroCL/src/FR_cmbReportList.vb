' Lists the reports available for ReportID, for the current language, login user and
' JS_IsWelvotro, through FR_spFastReport_List. The reports are bound to ComboX when it is set and
' to Combo otherwise, showing ReportName and storing MRowID.
Imports Welvotro.Libs
Public Class FR_cmbReportList
   Public Property Combo() As JS_Combo
   Public Property ComboX() As JS_ComboX
   Public Property ReportID() As String
      
   Public Overridable Sub DataLoad()
      Dim dt As New DataTable
      With JS_SVR
         .SqlCmdType = CommandType.StoredProcedure
         .SqlText = "FR_spFastReport_List"
         .SqlParaClear()
         .SqlParaAdd("@ReportID", ReportID)
         .SqlParaAdd("@LangID", JS_LangID)
         .SqlParaAdd("@UserID", JS_LoginID)
         .SqlParaAdd("@IsWelvotro", JS_IsWelvotro)
         dt = .ReturnDataTable()
      End With
      If ComboX Is Nothing Then
         With Combo
            .IsMenuHide = True
            .ComboID = "MRowID"
            .Properties.DisplayMember = "ReportName"
            .Properties.ValueMember = "MRowID"
            ' Normal casing keeps report names as stored instead of forcing upper or lower case.
            .Properties.CharacterCasing = CharacterCasing.Normal
            .DataSource = dt
         End With
         ' Removing before adding leaves a single DataLoad subscription however often DataLoad
         ' runs; the removal does nothing when no handler is attached yet.
         RemoveHandler Combo.DataRefresh, AddressOf DataLoad
         AddHandler Combo.DataRefresh, AddressOf DataLoad
      Else
         With ComboX
            .IsMenuHide = True
            .ComboID = "MRowID"
            .DisplayMember = "ReportName"
            .ValueMember = "MRowID"
            .CharacterCasing = CharacterCasing.Normal
            .DataSource = dt
         End With
         RemoveHandler ComboX.DataRefresh, AddressOf DataLoad
         AddHandler ComboX.DataRefresh, AddressOf DataLoad
      End If
   End Sub
End Class
