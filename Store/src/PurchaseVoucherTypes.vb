''' <summary>
''' The kinds of purchase voucher compared with PurchaseVoucherH.PurchaseVoucherType, numbered in
''' their order: Regular is 0, the value a new voucher has, bought directly with a supplier on each
''' line; 1 and 2 are the values the quotation-request and bid-request actions target, transmitted
''' once CanTransmit is set. The trigger Update_PurchaseVoucherH (scripts\Store) sets the type from
''' the voucher's total against the purchase price setting.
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
