' Defines a persistent detail line of a procurement order: an ItemH with quantity, unit price,
' notes and a hidden link to an ItemD. Lines are numbered per order through the header's
' DMaxNumber. BeginEdit gives an unnumbered line the next number, and OnLoaded raises the counter
' to the highest number already loaded, so after loading the lines of an order the next new line
' continues the sequence. Creator and last-updater stamps are written straight to their fields in
' AfterConstruction and OnSaving.
Imports System

Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Persistent.Validation

<DefaultClassOptions()> _
Public Class ProcurementOrderD
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Protected Overrides Sub BeginEdit()
        MyBase.BeginEdit()
        If _serialNo = 0 AndAlso ProcurementOrderH IsNot Nothing Then
            _serialNo = ProcurementOrderH.DMaxNumber
            _serialNo += 1
            ProcurementOrderH.DMaxNumber = _serialNo
        End If
    End Sub
    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()
        Try
            If ProcurementOrderH.DMaxNumber < _serialNo Then
                ProcurementOrderH.DMaxNumber = _serialNo
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The stamps are written to the backing fields, which bypasses the LUUser setter's
    ''' substitution.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub
    ''' <summary>
    ''' Creation and update stamps both start with the current user and time.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub

    ''' <summary>
    ''' Zero means the line has not been numbered yet; BeginEdit checks for it.
    ''' </summary>
    Dim _serialNo As Long
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property


    Dim _cRDate As DateTime
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)

        End Set
    End Property
    Dim _cRUser As SecuritySystemUser
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property
    Dim _lUDate As DateTime
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Dim _lUUser As SecuritySystemUser
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' Outside object loading, whatever value is assigned is replaced by the current
            ' security user; while loading, the stored value is kept.
            If Not IsLoading Then
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If

        End Set
    End Property
    Dim _ProcurementOrderH As ProcurementOrderH
    ''' <summary>
    ''' Header link hidden from all views, so it is set by the association or by code.
    ''' </summary>
    <Association("ProcurementOrderDs-ProcurementOrderH"), _
     VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property ProcurementOrderH() As ProcurementOrderH
        Get
            Return _ProcurementOrderH
        End Get
        Set(ByVal value As ProcurementOrderH)
            SetPropertyValue("ProcurementOrderH", _ProcurementOrderH, value)
        End Set
    End Property
    Dim _item As ItemH
    Public Property Item() As ItemH
        Get
            Return _item
        End Get
        Set(ByVal value As ItemH)
            SetPropertyValue("Item", _item, value)
        End Set
    End Property
    Dim _quantity As Double
    Public Property Quantity() As Double
        Get
            Return _quantity
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("Quantity", _quantity, value)
        End Set
    End Property


    Dim _noteAndSpecification As String
    Public Property NoteAndSpecification() As String
        Get
            Return _noteAndSpecification
        End Get
        Set(ByVal value As String)
            SetPropertyValue("NoteAndSpecification", _noteAndSpecification, value)
        End Set
    End Property
    Dim _needReason As String
    Public Property NeedReason() As String
        Get
            Return _needReason
        End Get
        Set(ByVal value As String)
            SetPropertyValue("NeedReason", _needReason, value)
        End Set
    End Property
    Private _UnitPrice As Double
    Public Property UnitPrice() As Double
        Get
            Return _UnitPrice
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("UnitPrice", _UnitPrice, value)
        End Set
    End Property
    ''' <summary>
    ''' Computed on each read: the product is formatted with two decimals and parsed back, both in
    ''' the current culture. For example, 2.5 × 1.237 = 3.0925 becomes "3.09" and then 3.09.
    ''' </summary>
    Public ReadOnly Property TotalPrice() As Double
        Get
            Return CDbl((UnitPrice * Quantity).ToString("f"))
        End Get
    End Property
    ''' <summary>
    ''' Hidden link to an ItemD, not shown in any view.
    ''' </summary>
    Private _ItemD As ItemD
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property ItemD() As ItemD
        Get
            Return _ItemD
        End Get
        Set(ByVal value As ItemD)
            SetPropertyValue("ItemD", _ItemD, value)
        End Set
    End Property
End Class
