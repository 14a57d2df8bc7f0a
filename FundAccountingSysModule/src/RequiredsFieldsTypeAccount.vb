' Declares a domain component with three Boolean flags, named for the cost center, fund source and
' activity fields.
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
<DomainComponent>
Public Interface RequiredsFieldsTypeAccount
    Property CostCenterField() As Boolean

    Property FundSourceField() As Boolean

    Property ActivityField() As Boolean
End Interface
