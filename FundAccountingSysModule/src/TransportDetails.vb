' Non-persistent row keyed by Municipality that holds dates, a voucher number, quantity, price and
' amount in public fields with no logic.
Imports DevExpress.Xpo

<NonPersistent()> _
Public Class TransportDetails
    Inherits XPLiteObject

    <Key()> _
    Public Municipality As tblSupplier
    Public FromDate As Date
    Public ToDate As Date
    Public VDate As Date
    Public Vno As Integer
    Public Quantity As Double
    Public Price As Double
    Public Amount As Double

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
End Class
