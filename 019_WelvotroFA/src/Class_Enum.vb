''' <summary>
''' Steps of the voucher screens as FA_frmReturn names them: rdList is browsing the list (iStatus 1,
''' the Excel import opens above it) and rdPrint is BefSave's header-only check (step 1), the values
''' the twin screens FA_frmPurchase and FA_frmLiquidation pass.
''' </summary>
Friend Enum Class_Enum As Byte
    rdList = 1
    rdPrint = 1
End Enum
