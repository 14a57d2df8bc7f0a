''' <summary>
''' Where a purchase voucher comes from, as stored in PurchaseVoucherH.PurchaseVoucherType: a
''' voucher entered by hand is Regular (0, the value a new voucher has); the others are made from a
''' supplies order or from returned items.
''' </summary>
Public Enum PurchaseVoucherHeaderTypes
    Regular
    EquipmentsRequest
    ReturnItems
End Enum

''' <summary>
''' The codes PurchaseVoucherH.GetUserType returns for the current user. The observer employee,
''' who gathers the suppliers' offers, counts as Supplier.
''' </summary>
Public Enum PurchaseVoucherUserType
    None = -1
    Administrative = 0
    TopManager = 1
    BudgetOfficial = 2
    Supplier = 3
    PurchasesManager = 4
End Enum
