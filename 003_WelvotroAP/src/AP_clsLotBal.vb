''' <summary>
''' Runs stored procedures through the shared Libs.JS_Common.JS_SVR helper for one item: DataLoad
''' fills ListData, rebinds BindList to it and sets IsLotSeri; DataCalc runs a separate procedure
''' with no result. Set ItemID, and iData for DataLoad, before calling either.
''' </summary>
Public Class AP_clsLotBal
    Public Property BranchID As String
    Public Property iData As Byte
    Public Property ItemID As String
    Public Property IsBal As Boolean=true
    Public Property IsLotSeri As Boolean=True
    Public Property ListData As DataTable =New DataTable 
    Public Property BindList As BindingSource = New BindingSource 
    Public Sub DataLoad()
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spViewInstant_Lot"
            ' The helper is shared, so parameters from earlier calls are cleared first.
            .SqlParaClear()
            .SqlParaAdd("@ItemID",ItemID)
            .SqlParaAdd("@iData",iData)
            LISTDATA= .ReturnDataTable 
            BindList.DataSource = lISTDATA  
            ' IsLotSeri is read from the first row's IsLotSeri column; an empty result falls back
            ' to True.
            if ListData.Rows.Count >0 Then
                IsLotSeri = ListData.Rows(0)("IsLotSeri")
            Else
                IsLotSeri = True 
            End if 
            
        End With 
        
    End Sub
    Public Sub DataCalc
        With Libs.JS_Common.JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spViewInstant_Calc3"
            .SqlParaAdd("@ItemID",ItemID)
            .ExecNonTrans
        End with
    End Sub
End Class
