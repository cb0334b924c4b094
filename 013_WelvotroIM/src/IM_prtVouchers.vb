' Each class here is the print dialog of one stock document type. Its constructor sets ProcName,
' lists the layouts as value/caption pairs through Layouts, and names the form. The base RunSP
' sends layouts GJ1 and InvIT to their own procedures and every other layout to ProcName. ProcName
' keeps its default IM_prtMove for IT, IX and IN.
Option Compare Text
' The vouchers of IM_prtVoucher, one a document type, opened by the document classes' ListPrint.

Public Class IM_prtVoucherII : Inherits IM_prtVoucher
    Public Sub New()
        ProcName = "IM_prtInvoice" : Layouts("II", "Phiếu nhập kho", "GJ1", "Phiếu hạch toán") : Name = "IM_prtVoucherII"
    End Sub
End Class

Public Class IM_prtVoucherIE : Inherits IM_prtVoucher
    Public Sub New()
        ' IE offers three layouts. The first, IE, is chosen on opening and prints through
        ' IM_prtInvoice.
        ProcName = "IM_prtInvoice" : Layouts("IE", "Phiếu xuất kho", "InvIT", "Hóa đơn VCNB", "GJ1", "Phiếu hạch toán") : Name = "IM_prtVoucherIE"
    End Sub
End Class

Public Class IM_prtVoucherIA : Inherits IM_prtVoucher
    Public Sub New()
        ProcName = "IM_prtInvoice" : Layouts("IA", "Phiếu điều chỉnh", "GJ1", "Phiếu hạch toán") : Name = "IM_prtVoucherIA"
    End Sub
End Class

Public Class IM_prtVoucherIT : Inherits IM_prtVoucher
    Public Sub New()
        Layouts("IT", "Phiếu chuyển kho nội bộ", "InvIT", "Hóa đơn VCNB") : Name = "IM_prtVoucherIT"
    End Sub
End Class

Public Class IM_prtVoucherIX : Inherits IM_prtVoucher
    Public Sub New()
        Layouts("IX", "Phiếu xuất điều chuyển", "InvIT", "Hóa đơn VCNB", "GJ1", "Phiếu hạch toán") : Name = "IM_prtVoucherIX"
    End Sub
End Class

Public Class IM_prtVoucherIN : Inherits IM_prtVoucher
    Public Sub New()
        Layouts("IN", "Phiếu nhập điều chuyển", "GJ1", "Phiếu hạch toán") : Name = "IM_prtVoucherIN"
    End Sub
End Class

Public Class IM_prtVoucherIS : Inherits IM_prtVoucher
    Public Sub New()
        ' IS and IR use IM_prtRequire, the one procedure for which RunSP also passes TransIV.
        ProcName = "IM_prtRequire" : Layouts("IS", "Phiếu yêu cầu xuất kho") : Name = "IM_prtVoucherIS"
    End Sub
End Class

Public Class IM_prtVoucherIR : Inherits IM_prtVoucher
    Public Sub New()
        ProcName = "IM_prtRequire" : Layouts("IR", "Phiếu yêu cầu nhập kho") : Name = "IM_prtVoucherIR"
    End Sub
End Class

Public Class IM_prtVoucherIST : Inherits IM_prtVoucher
    Public Sub New()
        ' IST has a single layout, so the dialog opens on it and offers no other choice.
        ProcName = "IM_prtRecord" : Layouts("IST", "Phiếu kiểm kê") : Name = "IM_prtVoucherIST"
    End Sub
End Class
