' Stores one detail row of an asset transaction, carrying the depreciation figures for a period.
' These are the start and last-calculation dates, the day count, book value, quantity and unit
' value, the period's depreciation and an older cumulative amount. The row is tied to its header
' through the association whose other end is the header's detail collection. Like the header, it
' only stores values; nothing here computes DepreciationOfPeriod or DaysNumber from the dates.
Imports Microsoft.VisualBasic
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy
Imports FundAccountingSys.Module

<DefaultClassOptions()> _
Public Class assetsAssetsTransactionD
    Inherits BaseObject ' Inherit from a different class to provide a custom primary key, concurrency and deletion behavior, etc. (http://documentation.devexpress.com/#Xaf/CustomDocument3146).
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' SerialNo is not generated here; a new row keeps 0 until a caller assigns one.
    ''' </summary>
    Public Property SerialNo As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property

    ''' <summary>
    ''' The date fields are non-nullable DateTime, so an unset date reads as DateTime.MinValue
    ''' rather than Nothing.
    ''' </summary>
    Public Property DepreciationStartDate() As DateTime
        Get
            Return _depreciationStartDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("DepreciationStartDate", _depreciationStartDate, value)
        End Set
    End Property

    Public Property BookValue() As Double
        Get
            Return _bookValue
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("BookValue", _bookValue, value)
        End Set
    End Property

    Public Property Quantity() As Double
        Get
            Return _quantity
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("Quantity", _quantity, value)
        End Set
    End Property

    Public Property UnitValue() As Double
        Get
            Return _unitValue
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("UnitValue", _unitValue, value)
        End Set
    End Property

    Public Property DateOfLastCalculated() As DateTime
        Get
            Return _dateOfLastCalculated
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("DateOfLastCalculated", _dateOfLastCalculated, value)
        End Set
    End Property

    ''' <summary>
    ''' DaysNumber is stored as given, not derived from DateOfLastCalculated or the other dates, so
    ''' the two can disagree if only one is updated.
    ''' </summary>
    Public Property DaysNumber() As Long
        Get
            Return _daysNumber
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("DaysNumber", _daysNumber, value)
        End Set
    End Property

    Public Property DepreciationOfPeriod() As Double
        Get
            Return _depreciationOfPeriod
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("DepreciationOfPeriod", _depreciationOfPeriod, value)
        End Set
    End Property

    Public Property CreationDate() As DateTime
        Get
            Return _creationDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CreationDate", _creationDate, value)
        End Set
    End Property

    ''' <summary>
    ''' Kept apart from DepreciationOfPeriod; no total of the two is stored anywhere in this class.
    ''' </summary>
    Public Property OldCumulativeDepreciation() As Double
        Get
            Return _oldCumulativeDepreciation
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("OldCumulativeDepreciation", _oldCumulativeDepreciation, value)
        End Set
    End Property

    ''' <summary>
    ''' Setting this moves the row into the header's assetsAssetsTransactionDs collection, since
    ''' both ends share this association name. Setting Nothing detaches it.
    ''' </summary>
    <Association("assetsAssetsTransactionDs-assetsAssetsTransaction")>
    Public Property assetsAssetsTransaction() As assetsAssetsTransaction
        Get
            Return _assetsAssetsTransaction
        End Get
        Set(ByVal value As assetsAssetsTransaction)
            SetPropertyValue(Of assetsAssetsTransaction)("assetsAssetsTransaction", _assetsAssetsTransaction, value)
        End Set
    End Property

    ''' <summary>
    ''' For a new row these fields default to 0, Nothing or DateTime.MinValue until the setters
    ''' assign them.
    ''' </summary>
    Dim _serialNo As Long
    Dim _depreciationStartDate As DateTime
    Dim _bookValue As Double
    Dim _quantity As Double
    Dim _unitValue As Double
    Dim _dateOfLastCalculated As DateTime
    Dim _daysNumber As Long
    Dim _depreciationOfPeriod As Double
    Dim _creationDate As DateTime
    Dim _oldCumulativeDepreciation As Double
    Dim _assetsAssetsTransaction As assetsAssetsTransaction
End Class
