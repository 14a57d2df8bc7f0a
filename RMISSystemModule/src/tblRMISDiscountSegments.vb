' Persistent XPO row describing one discount segment: a value range, a date range, a payment
' method and a Value, attached to a discount type through an association. A new row first gets a
' table-wide serial one above the highest stored SerialNo, plus the current user and time as
' creator and updater. Once a discount type is assigned outside loading and saving, SerialNo is
' renumbered to the row's position within that type's segments. OnSaving restamps the updater
' before every save.
Option Explicit On
Option Infer On

Imports DevExpress.Xpo
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering

<DefaultClassOptions()>
Public Class tblRMISDiscountSegments
    Inherits BaseObject ' For more common features, inherit from XPObject or CustomObject. 
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()


        ' Writing the backing fields skips SetPropertyValue, so these defaults raise no change
        ' notifications; they are still written with the new row on its first save.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = Date.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now

        ' Table-wide starting number, such as 8 when the highest stored SerialNo is 7; assigning
        ' RMIS_DISCOUNT_TYPES later replaces it with a per-type number.
        SerialNo = Session.Evaluate(GetType(tblRMISDiscountSegments), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()) + 1
    End Sub
    ''' <summary>
    ''' Before each save, the last-update user and time are refreshed; the creation stamps keep
    ''' their construction values.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = Date.Now
    End Sub
    Public fSerialNo As Int64
    <ImmediatePostData()> Public Property SerialNo As Int64
        Get
            Return fSerialNo
        End Get
        Set(value As Int64)
            SetPropertyValue(Of Long)("SerialNo", fSerialNo, value)
        End Set
    End Property
    Private _cRDate As Date
    <ImmediatePostData()> Public Property CRDate As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    Private _cRUser As SecuritySystemUser
    <ImmediatePostData()> Public Property CRUser As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property
    Private _lUDate As Date
    <ImmediatePostData()> Public Property LUDate As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    Private _lUUser As SecuritySystemUser
    <ImmediatePostData()> Public Property LUUser As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
        End Set
    End Property

    Private _FromValue As Decimal
    <ImmediatePostData()> Public Property FromValue As Decimal
        Get
            Return _FromValue
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("FromValue", _FromValue, value)
        End Set
    End Property
    Private _ToValue As Decimal
    <ImmediatePostData()> Public Property ToValue As Decimal
        Get
            Return _ToValue
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("ToValue", _ToValue, value)
        End Set
    End Property
    Private _FromDate As Date
    <ImmediatePostData()> Public Property FromDate As Date
        Get
            Return _FromDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("FromDate", _FromDate, value)
        End Set
    End Property
    Private _PaymentMethod As FundAccountingSys.Module.tblPaymentMethod
    <ImmediatePostData()> Public Property PaymentMethod As FundAccountingSys.Module.tblPaymentMethod
        Get
            Return _PaymentMethod
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblPaymentMethod)
            SetPropertyValue(Of FundAccountingSys.Module.tblPaymentMethod)("PaymentMethod", _PaymentMethod, value)
        End Set
    End Property
    Private _ToDate As Date
    <ImmediatePostData()> Public Property ToDate As Date
        Get
            Return _ToDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("ToDate", _ToDate, value)
        End Set
    End Property
    Private _Value As Int64
    <ImmediatePostData()> Public Property Value As Int64
        Get
            Return _Value
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue(Of Int64)("Value", _Value, value)
        End Set
    End Property

    Private _rMIS_DISCOUNT_TYPES As RMIS_DISCOUNT_TYPES
    ''' <summary>
    ''' Reference end of the association whose collection side is tblRMISDiscountSegmentses on
    ''' RMIS_DISCOUNT_TYPES; the setter below reads that collection.
    ''' </summary>
    <ImmediatePostData()> <Association("tblRMISDiscountSegmentses-RMIS_DISCOUNT_TYPES")> Public Property RMIS_DISCOUNT_TYPES As RMIS_DISCOUNT_TYPES
        Get
            Return _rMIS_DISCOUNT_TYPES
        End Get
        Set(ByVal value As RMIS_DISCOUNT_TYPES)
            SetPropertyValue(Of RMIS_DISCOUNT_TYPES)("RMIS_DISCOUNT_TYPES", _rMIS_DISCOUNT_TYPES, value)
            ' Renumbering happens only for edits: during loading the stored SerialNo is kept, and
            ' setting the type to Nothing leaves the number unchanged.
            If Not IsLoading And Not IsSaving Then
                If Not IsNothing(Me.RMIS_DISCOUNT_TYPES) Then
                    ' Numbers segments by position within the type: the count is used as it stands
                    ' if the collection already holds this row, otherwise one is added for it.
                    ' With three segments listed and this row not among them, SerialNo becomes 4;
                    ' with this row among them, it becomes 3.
                    Me.SerialNo = RMIS_DISCOUNT_TYPES.tblRMISDiscountSegmentses.Count + If(RMIS_DISCOUNT_TYPES.tblRMISDiscountSegmentses.Contains(Me), 0, 1)
                End If
            End If
        End Set
    End Property



End Class
