' Opens the administration screens picked from the menu and prepares shared setup state.
' AD_MenuMdi maps a menu ID to a form and shows it as an MDI child unless it is already open, then
' logs a Run action; IDs it does not know fall through to AD_MenuDlg for modal forms. LangGet
' gathers text from the assembly's forms, the two setup loaders fill shared setup objects in a
' fixed order, and AP_clsAutoSetup reads and writes the auto-setup list.
Option Compare Text

Imports System.Reflection
Imports DevExpress.XtraBars
Imports Welvotro.AP
Imports Welvotro.AP.AP_Shared
Imports Welvotro.Libs
Imports JS_Common = Welvotro.Libs.JS_Common
Imports Welvotro.FR
Imports Welvotro.SVR

Public Module AD_Menu

#Region " Load Menu in MDI "
    ''' <summary>
    ''' Option Compare Text makes these Select Case matches case-insensitive, so a menu ID of adu
    ''' still opens the user list.
    ''' </summary>
    Public Sub AD_MenuMdi(ByVal allow As JS_MenuAllow)
        Dim F As JS_Form = Nothing
        Select Case allow.MenuID
            Case "ADU" : F = New AD_frmUserList
            Case "ADT" : F = New AD_frmTransSetup
            Case "ADA" : F = New AD_frmAppList
            Case "ADB" : F = New AD_frmBranchList
            Case "ADP" : F = New AD_frmMenuAllow
            Case "ADS" : F = New AP_frmSetup
            Case "ADL" : F = New AD_frmDateLocked
            Case "ADLG" : F = New AP_frmAuditLog

            Case Else
                AD_MenuDlg(allow)
                Exit Sub
        End Select

        If F Is Nothing Then
            System.Threading.Thread.Sleep(100)
            Exit Sub
        End If

        ' If the form is already open, the new instance is disposed and the wait form closed, so
        ' no second copy appears and nothing is logged.
        If JS_IsOpenedForm(F.Name, allow) Then
            JS_WaitFormClose()
            F.Dispose()
            Exit Sub
        End If

        Dim para As JS_ParaFR
        With F
            .MenuAllow = allow
            .MdiParent = JS_MainForm
            .Show()
        End With
        para = New JS_ParaFR
        With para
            .MenuID = allow.MenuID
            .CustomText = "Run"
            .OptionText = "Run"
        End With
        AP.YY_ActionLogs(para)
    End Sub
    ''' <summary>
    ''' Handles only ADE; any other ID pauses 100 ms and returns without showing or logging
    ''' anything.
    ''' </summary>
    Private Sub AD_MenuDlg(ByVal allow As JS_MenuAllow)
        Dim F As JS_Form = Nothing
        Select Case allow.MenuID
            Case "ADE" : F = New AP.AP_frmEmailDefault
        End Select
        If F Is Nothing Then
            System.Threading.Thread.Sleep(100)
            Exit Sub
        End If
        Dim para As JS_ParaFR
        With F
            .MenuAllow = allow
            .ShowDialog()
        End With
        para = New JS_ParaFR
        With para
            .MenuID = allow.MenuID
            .CustomText = "Run"
            .OptionText = "Run"
        End With
        AP.YY_ActionLogs(para)
    End Sub
#End Region

    ''' <summary>
    ''' Only types whose direct base is JS_Form are handled, so a form inheriting through another
    ''' class is skipped. An exception from one form is swallowed and the loop goes on, but a False
    ''' from LangDel or LangSave ends the whole run.
    ''' </summary>
    Public Sub LangGet()
        Dim asm As [Assembly] = [Assembly].Load("Welvotro.AD")
        For Each CurFormType As Type In asm.GetTypes()
            If CurFormType.BaseType Is GetType(JS_Form) Then
                Try
                    Dim F As JS_Form = TryCast(Activator.CreateInstance(Type.GetType(CurFormType.FullName)), JS_Form)
                    With F.Lang
                        .GetText(F)
                        If .LangDel() = False Then Exit Sub
                        If .LangSave() = False Then Exit Sub
                    End With
                    F.Close()
                Catch ex As Exception

                End Try
            End If
        Next

    End Sub

    Public Sub AD_Setup1_Load()
        JS_SVR.ClearAllPools()
        JS_GridInfoLoad()
        AP_Menu.AP_ComboLoad()
        AP_Menu.AP_FindFuncLoad()
        AP_Menu.AP_FindBarLoad()
        JS_SetupAP.Data_Get()
        ' BranchID is assigned before Data_Get so the read runs with the current branch set.
        SetupAD.BranchID = JS_BranchID
        SetupAD.Data_Get()
    End Sub
    Public Sub AD_Setup2_Load()
        PrintInfo.BranchID = JS_BranchID
        PrintInfo.DataGet()
        SetupCB.CashAcctID = ""
        SetupCB.ListLoad()
        SetupDM.ListLoad()
        SetupCL.DataGet()
        SetupIM.DataGet()
        SetupMM.ListGet()
        SetupPM.DataGet()
        SetupOM.ListGet()
        SetupSM.DataGet()
        SetupMZ.DataGet()

        DefaultIM.DataGet()
        DefaultMM.ListGet()
        DefaultPM.ListGet()
        DefaultOM.ListGet()
        DefaultSM.ListGet()
    End Sub
End Module

#Region " AD Class Setup "
Public Class AP_clsAutoSetup
    Public Property RunID As String
    Public Property AutoID As String
    Public Property DataList As DataTable

    Public Sub DataLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spAutoSetup_Load"
            .SqlParaClear()
            If DataList Is Nothing Then DataList = New DataTable
            ' The load result replaces DataList, whatever it held before.
            DataList = .ReturnDataTable
        End With
    End Sub
    Public Sub DataGet()
        Dim dtTemp As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spAutoSetup_Get"
            .SqlParaClear()
            .SqlParaAdd("@RunID", RunID)
            dtTemp = .ReturnDataTable
        End With
        ' If found, RunID and AutoID take the stored values; otherwise both are blanked.
        If dtTemp.Rows.Count > 0 Then
            RunID = dtTemp.Rows(0)("RunID")
            AutoID = dtTemp.Rows(0)("AutoID")
        Else
            RunID = ""
            AutoID = ""
        End If
    End Sub
    ''' <summary>
    ''' Marks every unchanged row as Added and skips deleted ones, so the whole list carries a
    ''' change state, not only the edited rows. It then goes to TableSave with RunID and AutoID tied
    ''' to their columns (VarChar 10 and 5).
    ''' </summary>
    Public Function DataSave() As Boolean
        For i As Integer = 0 To DataList.Rows.Count - 1
            If DataList.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If DataList.Rows(i).RowState = DataRowState.Unchanged Then DataList.Rows(i).SetAdded()
            DataList.Rows(i).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spAutoSetup_Save"
            .SqlParaClear()
            .SqlParaAdd("@RunID", SqlDbType.VarChar, 10, "RunID")
            .SqlParaAdd("@AutoID", SqlDbType.VarChar, 5, "AutoID")
            Return .TableSave(DataList)
        End With
    End Function
End Class

#End Region
