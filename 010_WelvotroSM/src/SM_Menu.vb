' Opens sales screens from menu entries and refreshes stored language text for the module's forms.
' SM_MenuMdi turns a menu ID into a new form. If a matching form is already open it drops the new
' one; otherwise it attaches the form to the main MDI window, shows it and logs a "Run" action.
' LangGet uses reflection on the Welvotro.SM assembly, creating each form so its Lang object can
' gather, delete and save texts. Text comparison makes the menu IDs match regardless of case.
Option Compare Text

Imports System.Reflection

Imports Welvotro.EV
Imports Welvotro.Libs

Public Module SM_Menu
    Public Sub SM_MenuMdi(ByVal allow As JS_MenuAllow)
        Dim fr As JS_Form = Nothing
        ' Each listed ID builds a fresh instance, and an ID with no case, such as "SM44", leaves
        ' fr as Nothing.
        Select Case allow.MenuID
            Case "SQ" : fr = New SM_frmQuote
            Case "SO" : fr = New SM_frmOrder
            Case "SM" : fr = New SM_frmMaster
            Case "SI" : fr = New SM_frmDelivery
            Case "ST" : fr = New SM_frmReturn
            Case "SV" : fr = New SM_frmInvoice

            Case "SPR" : fr = New SM_frmPriceRange
            Case "SPS" : fr = New SM_frmPriceStd
            Case "SPM" : fr = New SM_frmPriceMatrix
            Case "SDM" : fr = New SM_frmMatrixDis
            Case "SPC" : fr = New SM_frmMatrixCom

            Case "SM11" : fr = New SM_rpt11Journal
            Case "SM12" : fr = New SM_rpt12Details
            Case "SM13" : fr = New SM_rpt13Summary
            Case "SM14" : fr = New SM_rpt14Pivot
            Case "SM15" : fr = New SM_rpt15Return

            Case "SM21" : fr = New SM_rpt21Price
            Case "SM22" : fr = New SM_rpt22Price

            Case "SM41" : fr = New SM_rpt41Staff
            Case "SM42" : fr = New SM_rpt42Deliver
            Case "SM43" : fr = New SM_rpt43Truck
            Case "SM46" : fr = New SM_rpt46Roses

            Case "SM57" : fr = New SM_rpt57Compare
            Case "SM58" : fr = New SM_rpt58Sales
            Case "SM59" : fr = New SM_rpt59Analysis

            Case "SM61" : fr = New SM_rpt61Trial
            Case "SM62" : fr = New SM_rpt62Implm
            Case "SM63" : fr = New SM_rpt63Logs
            Case "SM64" : fr = New SM_rpt64Schd
            Case "SM65" : fr = New SM_rpt65Parent
            Case "SM66" : fr = New SM_rpt66Closed

            Case "SM67" : fr = New SM_rpt67Implm
            Case "SM68" : fr = New SM_rpt68Logs
            Case "SM69" : fr = New SM_rpt69Analysis

            Case "SM71" : fr = New SM_rpt71Trial
            Case "SM72" : fr = New SM_rpt72Lists
            Case "SM73" : fr = New SM_rpt73Implm

            Case "SM81" : fr = New SM_rpt81Pharmacy

            Case "SMZ1" : fr = New SM_frmPriceReset

            Case "SRC" : fr = New SM_frmResultCom
        End Select

        ' For an unmatched ID nothing opens and nothing is logged; the call pauses 100 ms and
        ' returns.
        If fr Is Nothing Then
            Threading.Thread.Sleep(100) : Exit Sub
        End If

        ' The new duplicate is closed so only the already open form remains, and no log entry is
        ' written.
        If JS_Funs.JS_IsOpenedForm(fr.Name, allow) Then
            JS_Funs.JS_WaitFormClose() : fr.Close() : Exit Sub
        End If

        With fr
            ' MenuAllow is assigned before Show, so it is already set when the form loads.
            .MenuAllow = allow
            .MdiParent = JS_Common.JS_MainForm : .Show()
        End With

        ' A log entry is written only after a form has actually been shown.
        Dim para As New JS_ParaFR With {.MenuID = allow.MenuID, .CustomText = "Run", .OptionText = "Run"}
        AP.Func.YY_ActionLogs(para)
    End Sub

    Public Sub LangGet()
        Dim allTypes() As Type = Assembly.Load("Welvotro.SM").GetTypes()
        For Each item As Type In allTypes
            ' Only types whose immediate base is JS_Form qualify, so a form deriving from another
            ' JS_Form subclass is skipped.
            If item.BaseType = GetType(JS_Form) Then
                ' Any exception from creating or processing a form is swallowed, so that form is
                ' skipped and the loop moves on to the next type.
                Try
                    Using fr As JS_Form = TryCast(Activator.CreateInstance(Type.GetType(item.FullName)), JS_Form)
                        With fr.Lang
                            ' A failed delete or save ends the whole run, leaving later forms
                            ' unprocessed.
                            .GetText(fr) : If Not .LangDel() Then Exit Sub
                            If Not .LangSave() Then Exit Sub
                        End With : fr.Close()
                    End Using
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub
End Module
