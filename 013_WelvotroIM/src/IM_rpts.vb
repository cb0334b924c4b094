Option Compare Text
' Stock reports of the menu that run on the filters of IM_rptRecordAdj (period, branch, stock
' account, store, item group, item) with their own procedure.

''' <summary>IM27: the stock counts (IST) of the period, counted against the book.</summary>
Public Class IM_rpt27Record : Inherits IM_rptRecordAdj
    Public Sub New()
        ProcName = "IM_rpt27Record" : Name = "IM_rpt27Record" : Text = "Báo cáo kiểm kê"
    End Sub
End Class

''' <summary>IM29: receipts, issues and balance of each item in the period, side by side.</summary>
Public Class IM_rpt29Analysis : Inherits IM_rptRecordAdj
    Public Sub New()
        ProcName = "IM_rpt29Analysis" : Name = "IM_rpt29Analysis" : Text = "Phân tích nhập xuất tồn"
    End Sub
End Class

''' <summary>IM77: the movements of each identity (lot) code, document by document.</summary>
Public Class IM_rpt77Trace : Inherits IM_rptRecordAdj
    Public Sub New()
        ProcName = "IM_rpt77Trace" : Name = "IM_rpt77Trace" : Text = "Truy xuất mã định danh"
    End Sub
End Class

''' <summary>IM83: the adjustment vouchers (IA) of the period, line by line.</summary>
Public Class IM_rpt83AlterTrial : Inherits IM_rptRecordAdj
    Public Sub New()
        ProcName = "IM_rpt83AlterTrial" : Name = "IM_rpt83AlterTrial" : Text = "Bảng kê phiếu điều chỉnh"
    End Sub
End Class

''' <summary>IM84: the goods carried by each truck (DevTruckID of the vouchers) in the period.</summary>
Public Class IM_rpt84Truck : Inherits IM_rptRecordAdj
    Public Sub New()
        ProcName = "IM_rpt84Truck" : Name = "IM_rpt84Truck" : Text = "Hàng vận chuyển theo xe"
    End Sub
End Class
