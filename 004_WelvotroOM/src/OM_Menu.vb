' Opens the screen chosen from the purchasing module's menu and builds its language texts.
' OM_MenuMdi maps a menu ID to a new form instance. Any unmatched ID is passed to OM_MenuDlg,
' which shows a modal dialog when it builds one. A form already open is not opened twice: the new
' instance is disposed instead. Otherwise the form becomes an MDI child of the main form, and a
' "Run" action log is written for the menu ID. LangGet instantiates every form type in the
' module's assembly that derives directly from JS_Form, and collects and saves its texts through
' the form's language object.
Option Compare Text

Imports Welvotro.Libs

Public Module OM_Menu

    ''' <summary>採購模組MDI主選單內容</summary>
    ''' <param name="allow">權限設定資料</param>
    Public Sub OM_MenuMdi(ByVal allow As JS_MenuAllow)
        Dim frm As JS_Form = Nothing

        Select Case allow.MenuID
            Case "OR" : frm = New OM_frmRequire
            Case "OO" : frm = New OM_frmOrder
            Case "OE" : frm = New OM_frmMaterialOE
            Case "OI" : frm = New OM_frmMaterialOI
            Case "OM" : frm = New OM_frmMoveM
            Case "OF" : frm = New OM_frmProduct
            Case "OT" : frm = New OM_frmReturn
            Case "OV" : frm = New OM_frmInvoice
            Case "OP" : frm = New OM_frmOutsidePrice

            Case "OM41" : frm = New OM_rptMaterialTrial
            Case "OM42" : frm = New OM_rptMaterialEnd
            Case "OM43" : frm = New OM_rptProduct
            Case "OM44" : frm = New OM_rptCompareM
            Case "OM45" : frm = New OM_rptCompareF
            Case "OM48" : frm = New OM_rptCosting
            Case "OM49" : frm = New OM_rptAnalysis
            Case "OM59" : frm = New OM_rptAssessment

            Case "OM91" : frm = New OM_frmPriceReset

            ' frm stays Nothing on this path, so the code below only sleeps.
            Case Else : OM_MenuDlg(allow)
        End Select

        If frm Is Nothing Then
            Threading.Thread.Sleep(100)
        Else
            ' If a form of the same name is already open for this permission, the new instance is
            ' disposed after JS_WaitFormClose.
            If JS_Funs.JS_IsOpenedForm(frm.Name, allow) Then
                JS_Funs.JS_WaitFormClose()
                frm.Dispose()
            Else
                With frm
                    ' Assigned before Show so that the form has its permissions when its Load
                    ' runs.
                    .MenuAllow = allow
                    .MdiParent = JS_Common.JS_MainForm
                    .Show()
                End With

                ' The action log is written only when a form was actually shown.
                Dim para As New JS_ParaFR
                With para
                    .MenuID = allow.MenuID
                    .CustomText = "Run"
                    .OptionText = "Run"
                End With
                AP.Func.YY_ActionLogs(para)
            End If
        End If
    End Sub

    ''' <summary>採購模組Dialog主選單內容</summary>
    ''' <param name="_MenuAllow">權限設定資料</param>
    Private Sub OM_MenuDlg(ByVal _MenuAllow As JS_MenuAllow)
        Dim frm As JS_Form = Nothing

        Select Case _MenuAllow.MenuID
            Case Else
        End Select

        If frm Is Nothing Then
            Threading.Thread.Sleep(100)
        Else
            With frm
                .MenuAllow = _MenuAllow
                ' Modal, so the log below is written only after the dialog closes.
                .ShowDialog(JS_Common.JS_MainForm)
            End With

            Dim para As New JS_ParaFR
            With para
                .MenuID = _MenuAllow.MenuID
                .CustomText = "Run"
                .OptionText = "Run"
            End With
            AP.Func.YY_ActionLogs(para)
        End If
    End Sub

    Public Sub LangGet()
        Dim asm As Reflection.Assembly = Reflection.Assembly.Load("Welvotro.OM")
        Dim asmTypes() As Type = asm.GetTypes
        For Each item As Type In asmTypes
            ' Only direct subclasses of JS_Form are handled, so forms that derive through an
            ' intermediate class are skipped.
            If item.BaseType = GetType(JS_Form) Then
                Dim frms As JS_Form = Nothing
                Try
                    ' If Type.GetType cannot resolve the name, CreateInstance throws, and the
                    ' empty Catch skips that type.
                    frms = TryCast(Activator.CreateInstance(System.Type.GetType(item.FullName)), JS_Form)
                    Dim g As JS_clsLangForm = frms.Lang

                    g.GetText(frms)
                    ' A failed delete or save ends the whole loop and leaves the remaining forms
                    ' unprocessed; Finally still closes the current form.
                    If Not g.LangDel Then
                        Exit Sub
                    End If
                    If Not g.LangSave Then
                        Exit Sub
                    End If

                Catch ex As Exception
                Finally
                    ' Each created instance is closed, even after an exception or an early exit.
                    If frms IsNot Nothing Then frms.Close()
                End Try
            End If
        Next
    End Sub
End Module
