''' <summary>
''' Codes the module's screens compare by name.
''' </summary>
Public Module MM_Enums
    ''' <summary>MM_frmMasterItem: the screen's iStatus (2 add, 3 edit) and the tree level up to
    ''' which the item keys come from the requirement calculation.</summary>
    Public Enum MasterSts
        fCaculator = 1
        fAddnew = 2
        fUpdate = 3
    End Enum

    ''' <summary>The item group's iSplitMP: where the shortfall of a plan line goes (0: by item kind).</summary>
    Public Enum enuSplitMP
        Purchase = 1
        Machining = 2
        Outsourcing = 3
    End Enum

    ''' <summary>JS_ParaFR.iReport, iFilter and iReturn of the drill-down from a material line
    ''' (MM_frmProduct): all transactions, one item, shown in the grid.</summary>
    Public Enum EnumReportType
        Detail = 1
    End Enum
    Public Enum EnumFilter
        ItemID = 1
    End Enum
    Public Enum EnumProductSpec
        ItemSpec = 2
    End Enum
End Module
