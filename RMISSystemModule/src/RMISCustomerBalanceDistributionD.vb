' Keeps a persistent distribution line that belongs to an RMISCustomerBalanceDistributionH header
' and carries an amount, a customer and an agreement. Assigning the header numbers the line from
' the header's line count. AvailableAgreements, the lookup source for AgreementNo, filters
' agreements by this line's Customer and, when the header has one, by the header's Revenue.
' Creation and save stamps record the user and the time.
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy

<DefaultClassOptions()>
Public Class RMISCustomerBalanceDistributionD
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false.
    End Sub
    ''' <summary>
    ''' Runs for new lines only. No SerialNo is assigned here; a line gets its number when it is
    ''' attached to a header.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now

        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub
    ''' <summary>
    ''' This goes through the LUUser and LUDate setters, so SetPropertyValue records both changes.
    ''' The header classes instead write the backing fields.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = DateTime.Now
    End Sub
    <ImmediatePostData()>
    Public Property SerialNo As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property
    Dim _serialNo As Long
    <ImmediatePostData()>
    Public Property Amount As Decimal
        Get
            Return _Amount
        End Get
        Set(value As Decimal)
            SetPropertyValue("Amount", _Amount, value)
        End Set
    End Property
    Dim _Amount As Decimal
    <ImmediatePostData()>
    Public Property Customer As tblRMISCustomer
        Get
            Return _customer
        End Get
        Set(ByVal value As tblRMISCustomer)
            SetPropertyValue("Customer", _customer, value)
        End Set
    End Property
    Dim _customer As tblRMISCustomer
    <ImmediatePostData()>
    Public Property CRDate As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("CRDate", _cRDate, value)
        End Set
    End Property
    Dim _cRDate As DateTime
    <ImmediatePostData()>
    Public Property CRUser As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property
    Dim _cRUser As SecuritySystemUser
    <ImmediatePostData()>
    Public Property LUDate As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("LUDate", _lUDate, value)
        End Set
    End Property
    Dim _lUDate As DateTime
    <ImmediatePostData()>
    Public Property LUUser As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
        End Set
    End Property
    Dim _lUUser As SecuritySystemUser
    <ImmediatePostData()>
    <Association("RMISCustomerBalanceDistributionDs-RMISCustomerBalanceDistributionH")>
    Public Property RMISCustomerBalanceDistributionH As RMISCustomerBalanceDistributionH
        Get
            Return _rMISCustomerBalanceDistributionH
        End Get
        Set(ByVal value As RMISCustomerBalanceDistributionH)
            SetPropertyValue(Of RMISCustomerBalanceDistributionH)("RMISCustomerBalanceDistributionH", _rMISCustomerBalanceDistributionH, value)
            ' Numbering runs only for edits, not while XPO loads or saves, so stored lines keep
            ' their saved SerialNo.
            If Not IsLoading And Not IsSaving Then
                If Not IsNothing(Me.RMISCustomerBalanceDistributionH) Then
                    ' The number is the header's line count, plus one when this line is not yet in
                    ' that collection. This gives the same result whether or not the association
                    ' has already added the line. With three existing lines, a new line gets 3 + 1
                    ' = 4, or 4 + 0 = 4 if it is already counted. Clearing the header leaves
                    ' SerialNo unchanged.
                    SerialNo = Me.RMISCustomerBalanceDistributionH.RMISCustomerBalanceDistributionDs.Count + If(Me.RMISCustomerBalanceDistributionH.RMISCustomerBalanceDistributionDs.Contains(Me), 0, 1)
                End If

            End If
        End Set
    End Property
    Private _rMISCustomerBalanceDistributionH As RMISCustomerBalanceDistributionH
    <ImmediatePostData()>
    <DataSourceProperty("AvailableAgreements")>
    Public Property AgreementNo As RMIS_AGREEMENTS
        Get
            Return _AgreementNo
        End Get
        Set(ByVal value As RMIS_AGREEMENTS)
            SetPropertyValue("AgreementNo", _AgreementNo, value)

        End Set
    End Property
    Dim _AgreementNo As RMIS_AGREEMENTS
    <ImmediatePostData()>
    <Browsable(False)>
    Public ReadOnly Property AvailableAgreements As XPCollection(Of RMIS_AGREEMENTS)
        Get
            ' The collection is created once and cached in fAvailableAgreements. Each read re-runs
            ' RefreshAvailableAgreements, so the filter matches the current Customer and header.
            If fAvailableAgreements Is Nothing Then
                fAvailableAgreements = New XPCollection(Of RMIS_AGREEMENTS)(Session)
            End If
            RefreshAvailableAgreements()
            Return fAvailableAgreements
        End Get
    End Property


    Private fAvailableAgreements As XPCollection(Of RMIS_AGREEMENTS)

    Private Sub RefreshAvailableAgreements()
        If fAvailableAgreements Is Nothing Then
            Exit Sub
        End If

        ' Once Customer is set, the header's Revenue also narrows the list when the header and
        ' its Revenue are both set; otherwise only the customer does. Matching uses Oid values as text.
        If Customer IsNot Nothing AndAlso Me.RMISCustomerBalanceDistributionH IsNot Nothing AndAlso Me.RMISCustomerBalanceDistributionH.Revenue IsNot Nothing Then
            ' Both parameters are passed as Oid.ToString() text, so RMIS_CUSTOMER and REVENUE must
            ' hold the same string form of the Oids to match.
            fAvailableAgreements.Criteria = CriteriaOperator.Parse("[RMIS_CUSTOMER] = ? And REVENUE = ? ", Customer.Oid.ToString, Me.RMISCustomerBalanceDistributionH.Revenue.Oid.ToString)
        ElseIf Customer IsNot Nothing Then
            fAvailableAgreements.Criteria = CriteriaOperator.Parse("[RMIS_CUSTOMER] = ? ", Customer.Oid.ToString)
        Else
            ' A Nothing criteria removes the filter, so with no Customer every RMIS_AGREEMENTS
            ' record is offered.
            fAvailableAgreements.Criteria = Nothing
        End If

    End Sub

End Class
