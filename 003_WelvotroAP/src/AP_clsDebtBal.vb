' Wraps debt-balance work around the shared JS_SVR SQL helper. The caller first sets the filter
' properties, then calls DataLoad to fill the grid data, or DataCalc1 or DataCalc2 to run
' recalculation procedures, which return the helper's ExecNonTrans result. Each method sets the
' command type and text and calls SqlParaClear before adding its own parameters. ShowFormDlg
' checks menu rights before opening the debt list, and PSO_Post posts one entry.
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.DM

Public Class AP_clsDebtBal
    Public Property TransID As String
    Public Property EntryID As String
    Public Property BranchID As String
    Public Property iData As Byte
    Public Property DebtObjID As String
    Public Property DebtAcctID As String
    Public Property Memo1 As String
    Public Property Where As String
    Public Property IsShowZero As Boolean = False
    ''' <summary>
    ''' Replaced on every DataLoad, while ListBind stays the same instance, so controls bound to
    ''' ListBind keep their binding.
    ''' </summary>
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource

    Public Sub DataLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "DM_spDebtBal_Get"
            .SqlParaClear()
            .SqlParaAdd("@TransID", TransID)
            .SqlParaAdd("@BranchID", BranchID)
            .SqlParaAdd("@iData", iData)
            .SqlParaAdd("@DebtObjID", DebtObjID)
            .SqlParaAdd("@DebtAcctID", DebtAcctID)
            .SqlParaAdd("@IsShowZero", IsShowZero)
            ' Assigning a new table means DataSource must be set again below, or ListBind would
            ' still show the previous rows.
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub
    ''' <summary>
    ''' Uses only the debt ID passed in, while DataCalc2 recalculates by the branch, object and
    ''' account properties.
    ''' </summary>
    Public Function DataCalc1(_RefID As String) As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "DM_spDebtBal_Calc1"
            .SqlParaClear()
            .SqlParaAdd("@DebtID", _RefID)
            Return .ExecNonTrans
        End With
    End Function
    Public Function DataCalc2() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "DM_spDebtBal_Calc2"
            .SqlParaClear()
            .SqlParaAdd("@BranchID", BranchID)
            .SqlParaAdd("@DebtObjID", DebtObjID)
            .SqlParaAdd("@DebtAcctID", DebtAcctID)
            Return .ExecNonTrans
        End With
    End Function
    Public Function ShowFormDlg() As Boolean
        Dim _sysMenu As New JS_MenuAllow
        With _sysMenu
            .MenuID = "DM"
            .UserID = JS_LoginID
            .BranchID = BranchID
            .AllowGet()
            ' Returns False without opening the form when the user lacks run rights for this
            ' branch.
            If Not .IsRun Then Return False
        End With
        Dim _F As New DM_frmDebtList
        With _F
            .MenuAllow = _sysMenu
            .DebtObjID = DebtObjID
            .DebtAcctID = DebtAcctID
            .Memo1 = Memo1
            If .ShowDialog = DialogResult.OK Then
                ' EntryID is read from the form's MenuAllow only after an OK close.
                EntryID = .MenuAllow.EntryID
                Return True
            Else
                Return False
            End If
        End With
    End Function
    Public Function PSO_Post(_TransID As String, _EntryID As String) As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "DM_spDebtList_Post"
            .SqlParaClear()
            .SqlParaAdd("@TransID", _TransID)
            .SqlParaAdd("@MRowID", _EntryID)
            ' Posting covers 2010-01-01 through the latest representable date.
            .SqlParaAdd("@Date1", New Date(2010, 1, 1))
            .SqlParaAdd("@Date2", Date.MaxValue.Date)
            Return .ExecNonTrans
        End With
    End Function
End Class
