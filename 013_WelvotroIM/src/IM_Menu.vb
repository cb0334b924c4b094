' Opens inventory screens and reports from a menu ID. IM_MenuMdi maps each known ID to a new
' JS_Form and shows it as an MDI child of JS_MainForm, and it hands any other ID to IM_MenuDlg,
' which shows the two average-view forms modally. Both paths record a "Run" entry through
' YY_ActionLogs only after a form was actually shown. Option Compare Text makes the ID matching
' case-insensitive. LangGet is a separate pass that creates every direct JS_Form subclass in the
' Welvotro.IM assembly to collect and store its texts.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.AP.Func

Public Module IM_Menu
    Public Sub IM_MenuMdi(_MenuAllow As JS_MenuAllow)
        Dim _Form As JS_Form = Nothing
        Select Case _MenuAllow.MenuID
            ' Menu IDs that share a form class get distinct Names, and JS_IsOpenedForm below is
            ' asked about that Name, so IE and II are checked separately.
            Case "IE" : _Form = New IM_frmInside With {.Name = "IM_frmInsideIE"}
            Case "II" : _Form = New IM_frmInside With {.Name = "IM_frmInsideII"}
            Case "IA" : _Form = New IM_frmAlter
            Case "IT" : _Form = New IM_frmMoveIT
            Case "IX" : _Form = New IM_frmMoveIX
            Case "IN" : _Form = New IM_frmMoveIN
            Case "IP" : _Form = New IM_frmMaster

            Case "IS" : _Form = New IM_frmRequire With {.Name = "IM_frmRequireIS"}
            Case "IR" : _Form = New IM_frmRequire With {.Name = "IM_frmRequireIR"}

            Case "ID" : _Form = New IM_frmConfirm With {.Name = "IM_frmConfirm1ID"}
            Case "IU" : _Form = New IM_frmConfirm With {.Name = "IM_frmConfirm1IU"}

            Case "IST" : _Form = New IM_frmRecord
            Case "IEV" : _Form = New IM_frmEvalute
            Case "IML" : _Form = New IM_frmSafetyStock

            Case "IM11" : _Form = New IM_rpt11Trial
            Case "IM12" : _Form = New IM_rpt12End
            Case "IM13" : _Form = New IM_rpt13Ledger
            Case "IM14" : _Form = New IM_rpt14Card
            Case "IM15" : _Form = New IM_rpt15ImpExp
            Case "IM19" : _Form = New IM_rpt19Virtual
            Case "IM20" : _Form = New IM_rpt20Safety

            Case "IM24" : _Form = New IM_rpt24Aged
            Case "IM25" : _Form = New IM_rpt25Cycle

            Case "IM27" : _Form = New IM_rpt27Record
            Case "IM28" : _Form = New IM_rptRecordAdj
            Case "IM29" : _Form = New IM_rpt29Analysis

            Case "IM42" : _Form = New IM_rpt42IStrial
            Case "IM43" : _Form = New IM_rpt43IRtrial
            Case "IM44" : _Form = New IM_rpt44IXtrial

            Case "IM45" : _Form = New IM_rpt45ISsch
            Case "IM46" : _Form = New IM_rpt46IRsch

            Case "IM71" : _Form = New IM_rpt71Import
            Case "IM72" : _Form = New IM_rpt72Export
            Case "IM73" : _Form = New IM_rpt73ImpExp
            Case "IM74" : _Form = New IM_rpt74Check
            Case "IM77" : _Form = New IM_rpt77Trace
            Case "IM78" : _Form = New IM_rpt78Details
            Case "IM79" : _Form = New SS.SS_frmIdentityList


            Case "IM81" : _Form = New IM_rpt81MoveList
            Case "IM82" : _Form = New IM_rpt82MoveTrial
            Case "IM83" : _Form = New IM_rpt83AlterTrial
            Case "IM84" : _Form = New IM_rpt84Truck
            Case "IM85" : _Form = New IM_rpt85Machine
            Case "IM86" : _Form = New IM_rpt86Project
            Case "IM88" : _Form = New IM_rpt88TransFee
            Case "IM89" : _Form = New IM_rpt89History
            Case "IM91" : _Form = New IM_rpt91Trial
            Case "IM92" : _Form = New IM_rpt92End
            Case "IM94" : _Form = New IM_rpt94Card
            Case "IM96" : _Form = New IM_rpt96Check

            Case "IMZA" : _Form = New IM_frmStockAdj
            Case "IMZB" : _Form = New IM_frmStockAzb
            Case "IMZE" : _Form = New IM_frmEvaluteCalc
            Case "IMZ3" : _Form = New IM_frmChecking
            Case "IMZM" : _Form = New IM_frmMargin

            ' Unmatched IDs go to the modal path and nothing further happens here, so this method
            ' logs only the IDs listed above.
            Case Else : IM_MenuDlg(_MenuAllow) : Exit Sub
        End Select
        '-----------------------------------------------------------------------------------
        If _Form Is Nothing Then System.Threading.Thread.Sleep(100) : Exit Sub
        ' When JS_IsOpenedForm reports the name as already open, the new instance is never shown.
        ' It is disposed after JS_WaitFormClose and no action log is written.
        If JS_IsOpenedForm(_Form.Name, _MenuAllow) Then
            JS_WaitFormClose() : _Form.Dispose() : Exit Sub
        End If
        Dim _ParaFR As JS_ParaFR
        With _Form
            .MenuAllow = _MenuAllow
            .MdiParent = JS_MainForm
            .Show()
        End With
        '-----------------------------------------------------------------------------------
        _ParaFR = New JS_ParaFR
        With _ParaFR
            .MenuID = _MenuAllow.MenuID : .CustomText = "Run" : .OptionText = "Run"
        End With
        YY_ActionLogs(_ParaFR)
    End Sub
    '----------------------------------------------------------------------------------------------
    Private Sub IM_MenuDlg(_MenuAllow As JS_MenuAllow)
        Dim _Form As JS_Form = Nothing
        Select Case _MenuAllow.MenuID
            Case "IMZ1" : _Form = New IM_frmViewAvg1
            Case "IMZ2" : _Form = New IM_frmViewAvg2
        End Select
        '-----------------------------------------------------------------------------------
        If _Form Is Nothing Then System.Threading.Thread.Sleep(100) : Exit Sub
        Dim _ParaFR As JS_ParaFR
        With _Form
            .MenuAllow = _MenuAllow
            ' ShowDialog blocks until the user closes the form, so the form is disposed and the
            ' run is logged only afterwards.
            .ShowDialog(JS_MainForm)
            .Dispose()
        End With
        '-----------------------------------------------------------------------------------
        _ParaFR = New JS_ParaFR
        With _ParaFR
            .MenuID = _MenuAllow.MenuID : .CustomText = "Run" : .OptionText = "Run"
        End With
        YY_ActionLogs(_ParaFR)
    End Sub
    '-----------------------------------------------------------------------------------------------------
    '语言获取
    Sub LangGet()
        Dim _Assembly = System.Reflection.Assembly.Load("Welvotro.IM")
        Dim _Tpes = _Assembly.GetTypes()
        For Each _Type In _Tpes
            ' Only types whose immediate base is JS_Form qualify, so a form deriving from another
            ' JS_Form subclass is skipped.
            If _Type.BaseType = GetType(JS_Form) Then
                Try
                    ' Each form is built with its parameterless constructor. A type that fails to
                    ' construct throws into the empty Catch, and the loop moves on to the next
                    ' type.
                    Dim _Form As JS_Form = TryCast(Activator.CreateInstance(Type.GetType(_Type.FullName)), JS_Form)
                    With _Form.Lang
                        ' A False result from LangDel or LangSave ends the whole scan and leaves
                        ' the remaining forms unprocessed, unlike an exception, which skips only
                        ' the current type.
                        .GetText(_Form) : If Not .LangDel() Then Exit Sub
                        If Not .LangSave() Then Exit Sub
                    End With
                    _Form.Close()
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub
End Module
