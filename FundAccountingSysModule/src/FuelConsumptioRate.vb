' Maps per-car fuel records, with quantity, start and end kilometres and average rate, onto an
' XPLiteObject, which has no Oid, so identity rests only on the composite Key.
Imports System
Imports DevExpress.ExpressApp
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl

<DefaultClassOptions> _
Public Class FuelConsumptioRate
    Inherits XPLiteObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)

    End Sub
    Private _Key As FuelConsumptioRateStruct
    <Key, Persistent> _
    Public Property Key() As FuelConsumptioRateStruct
        Get
            Return _Key
        End Get
        Set(ByVal value As FuelConsumptioRateStruct)
            ' Assigned straight to the field, so changing the key raises no property-change
            ' notification.
            _Key = value
        End Set
    End Property
    ''' <summary>
    ''' All ten fields form the composite key, each bound to the column named in its Persistent
    ''' attribute, so two rows are one object only when every value matches.
    ''' </summary>
    Public Structure FuelConsumptioRateStruct
        <Persistent("CARNO")> _
        Public CarNo As Long
        <Persistent("AssetName")> _
        Public AssetName As String
        <Persistent("Date")> _
        Public DateL As DateTime
        <Persistent("YearMonth")> _
        Public YearMonth As String
        <Persistent("MONTH")> _
        Public MONTH As Long
        <Persistent("FuleTypeName")> _
        Public FuleTypeName As String
        <Persistent("Quantity")>
        Public Quantity As Double
        <Persistent("startKm")>
        Public startKm As Double
        <Persistent("endKm")>
        Public endKm As Double
        <Persistent("AverageRate")>
        Public AverageRate As Double
    End Structure
End Class
