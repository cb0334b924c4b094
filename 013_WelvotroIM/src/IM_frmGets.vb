Option Compare Text
' The pickers of IM_frmGet, one a source: the voucher that opens it sets the properties below.

''' <summary>Requisitions (IS for IE, IR for II) into IM_frmInside.</summary>
Public Class IM_frmInsideGRS : Inherits IM_frmGet
    Public Sub New()
        List = New IM_clsInsideGet : Name = "IM_frmInsideGRS" : Text = "Yêu cầu xuất/nhập kho"
    End Sub
    Public WriteOnly Property RSDate As Date
        Set(value As Date)
            DateTo = value
        End Set
    End Property
    Protected Overrides Sub OnLoad(e As EventArgs)
        TransID1 = If(TransID2 = "II", "IR", "IS")
        MyBase.OnLoad(e)
    End Sub
End Class

''' <summary>Sales orders into IM_frmInside.</summary>
Public Class IM_frmInsideGSO : Inherits IM_frmGet
    Public Sub New()
        List = New IM_clsInsideGet : TransID1 = "SO" : Name = "IM_frmInsideGSO" : Text = "Đơn hàng bán"
    End Sub
    Public WriteOnly Property SODate As Date
        Set(value As Date)
            DateTo = value
        End Set
    End Property
End Class

''' <summary>Requisitions (TransID1 IS or IR) into IM_frmAlter.</summary>
Public Class IM_frmAlterGRS : Inherits IM_frmGet
    Public Sub New()
        List = New IM_clsAlterGet : Name = "IM_frmAlterGRS" : Text = "Yêu cầu xuất/nhập kho"
    End Sub
    Public WriteOnly Property RSDate As Date
        Set(value As Date)
            DateTo = value
        End Set
    End Property
End Class

''' <summary>Transfer issues (IX) sent from BranchID1 to BranchID2, into IM_frmMoveIN.</summary>
Public Class IM_frmMoveGIX : Inherits IM_frmGet
    Public Sub New()
        List = New IM_clsMoveGet : TransID1 = "IX" : TransID2 = "IN" : Name = "IM_frmMoveGIX" : Text = "Phiếu xuất điều chuyển"
    End Sub
    Public WriteOnly Property BranchID1 As String
        Set(value As String)
            BranchID = value
        End Set
    End Property
    Public Property ObjectID1 As String
        Get
            Return ObjectID
        End Get
        Set(value As String)
            ObjectID = value
        End Set
    End Property
    Public Property ObjectID2 As String = ""
    Public WriteOnly Property IXDate As Date
        Set(value As Date)
            DateTo = value
        End Set
    End Property
End Class

''' <summary>Issue requisitions (IS) into IM_frmMoveIT and IM_frmMoveIX.</summary>
Public Class IM_frmMoveGIS : Inherits IM_frmGet
    Public Sub New()
        List = New IM_clsMoveGet : TransID1 = "IS" : Name = "IM_frmMoveGIS" : Text = "Yêu cầu xuất kho"
    End Sub
    Public WriteOnly Property ISDate As Date
        Set(value As Date)
            DateTo = value
        End Set
    End Property
End Class

''' <summary>Receipt requisitions (IR) into IM_frmMoveIT.</summary>
Public Class IM_frmMoveGIR : Inherits IM_frmGet
    Public Sub New()
        List = New IM_clsMoveGet : TransID1 = "IR" : Name = "IM_frmMoveGIR" : Text = "Yêu cầu nhập kho"
    End Sub
    Public WriteOnly Property IRDate As Date
        Set(value As Date)
            DateTo = value
        End Set
    End Property
End Class

''' <summary>Purchase orders of outside processing (stock transfer IT) into IM_frmRequire.</summary>
Public Class IM_frmRequireOSS : Inherits IM_frmGet
    Public Sub New()
        List = New IM_clsRequireGet : TransID1 = "PO" : TransIV = "IT" : Name = "IM_frmRequireOSS" : Text = "Đơn hàng gia công ngoài"
    End Sub
    Public WriteOnly Property PODate As Date
        Set(value As Date)
            DateTo = value
        End Set
    End Property
End Class

''' <summary>Sales orders into an issue requisition (IS).</summary>
Public Class IM_frmRequireSSI : Inherits IM_frmGet
    Public Sub New()
        List = New IM_clsRequireGet : TransID1 = "SO" : TransID2 = "IS" : Name = "IM_frmRequireSSI" : Text = "Đơn hàng bán"
    End Sub
    Public WriteOnly Property SODate As Date
        Set(value As Date)
            DateTo = value
        End Set
    End Property
End Class

''' <summary>Sales orders (returns) into a receipt requisition (IR).</summary>
Public Class IM_frmRequireRST : Inherits IM_frmGet
    Public Sub New()
        List = New IM_clsRequireGet : TransID1 = "SO" : TransID2 = "IR" : Name = "IM_frmRequireRST" : Text = "Đơn hàng bán"
    End Sub
    Public WriteOnly Property SODate As Date
        Set(value As Date)
            DateTo = value
        End Set
    End Property
End Class

''' <summary>Purchase orders into a receipt requisition (IR).</summary>
Public Class IM_frmRequireRPI : Inherits IM_frmGet
    Public Sub New()
        List = New IM_clsRequireGet : TransID1 = "PO" : TransID2 = "IR" : Name = "IM_frmRequireRPI" : Text = "Đơn hàng mua"
    End Sub
    Public WriteOnly Property PODate As Date
        Set(value As Date)
            DateTo = value
        End Set
    End Property
End Class

''' <summary>Purchase orders (returns) into an issue requisition (IS).</summary>
Public Class IM_frmRequireSPT : Inherits IM_frmGet
    Public Sub New()
        List = New IM_clsRequireGet : TransID1 = "PO" : TransID2 = "IS" : Name = "IM_frmRequireSPT" : Text = "Đơn hàng mua"
    End Sub
    Public WriteOnly Property PODate As Date
        Set(value As Date)
            DateTo = value
        End Set
    End Property
End Class

''' <summary>Production orders' materials to issue (TransIV ME/OE) into an issue requisition.</summary>
Public Class IM_frmRequireSME : Inherits IM_frmGet
    Public Sub New()
        List = New IM_clsRequireGet : TransID2 = "IS" : Name = "IM_frmRequireSME" : Text = "Lệnh sản xuất"
    End Sub
    Public WriteOnly Property MODate As Date
        Set(value As Date)
            DateTo = value
        End Set
    End Property
End Class

''' <summary>Production orders' receipts (TransIV MI/OI) into a receipt requisition.</summary>
Public Class IM_frmRequireSMI : Inherits IM_frmGet
    Public Sub New()
        List = New IM_clsRequireGet : TransID2 = "IR" : Name = "IM_frmRequireSMI" : Text = "Lệnh sản xuất"
    End Sub
    Public WriteOnly Property MODate As Date
        Set(value As Date)
            DateTo = value
        End Set
    End Property
End Class

''' <summary>Production orders' finished goods (TransIV MF/OF) into a receipt requisition.</summary>
Public Class IM_frmRequireSMF : Inherits IM_frmGet
    Public Sub New()
        List = New IM_clsRequireGet : TransID2 = "IR" : Name = "IM_frmRequireSMF" : Text = "Lệnh sản xuất"
    End Sub
    Public WriteOnly Property MODate As Date
        Set(value As Date)
            DateTo = value
        End Set
    End Property
End Class

''' <summary>Outsourcing orders' transfers (OT) into an issue requisition.</summary>
Public Class IM_frmRequireSOT : Inherits IM_frmGet
    Public Sub New()
        List = New IM_clsRequireGet : TransID1 = "OO" : TransIV = "OT" : TransID2 = "IS" : Name = "IM_frmRequireSOT" : Text = "Lệnh gia công"
    End Sub
    Public WriteOnly Property MODate As Date
        Set(value As Date)
            DateTo = value
        End Set
    End Property
End Class

''' <summary>Equipment orders of a department (DepartID) into a requisition.</summary>
Public Class IM_frmRequireGEO : Inherits IM_frmGet
    Public Sub New()
        List = New IM_clsRequireGet : TransID1 = "EO" : ObjectField = "DepartID" : Name = "IM_frmRequireGEO" : Text = "Lệnh thiết bị"
    End Sub
    Public Property DepartID As String
        Get
            Return ObjectID
        End Get
        Set(value As String)
            ObjectID = value
        End Set
    End Property
    Public WriteOnly Property EODate As Date
        Set(value As Date)
            DateTo = value
        End Set
    End Property
End Class
