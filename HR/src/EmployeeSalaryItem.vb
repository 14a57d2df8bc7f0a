' Persistent XPO business object for one salary line of an employee's salary detail. Each line
' holds an amount with its currency and rate, a transaction type, accounting dimensions (account,
' fund, project, activity, cost center) and audit stamps. The line hangs off an EmployeeSalaryD
' through an association. Its read-only non-persistent properties reach through that parent, and
' through its HrEmployee and EmployeeSalaryH, to show employee and salary data beside the line.
' AfterConstruction gives a new object the next serial number and the creator and updater stamps,
' and OnSaving refreshes the updater stamps on every save.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports FundAccountingSys.Module
Imports DevExpress.ExpressApp.Security.Strategy

''' <summary>
''' DefaultClassOptions registers the class for the default XAF navigation and views, and ImageName
''' picks the icon shown for it.
''' </summary>
<DefaultClassOptions, ImageName("BO_Invoice")> _
Public Class EmployeeSalaryItem
    Inherits BaseObject

    Dim _calculatingRetirement As Boolean
    Dim _itemSerialNo As Long
    Dim _itemType As Long
    Dim _salaryGroup As SalaryGroup
    Dim _noteRef As String
    Dim _account As tblAccount
    Dim _currency As tblCurrency
    Dim _activity As tblActivity
    Dim _fund As tblFund
    Dim _project As tblProject
    Dim _costCenter As tblCostCenter
    Dim _amount As Double
    Dim _order As Long
    Dim _lUUser As SecuritySystemUser
    Dim _cRUser As SecuritySystemUser
    Dim _lUDate As Date
    Dim _cRDate As Date

    Dim _serialNo As Long
    Dim _ForigenName As String
    Dim _NativeName As String

    Dim _transType As AllowanceTypeList
    Dim _transAmount As Double
    Dim _currencyRate As Double
    Dim _salaryItem As SalaryItem
    Dim _currencyNo As Long
    Dim _currencyName As String

    Dim _scaleType As String
    Dim _note As String
    Dim _taxStatus As TaxStatusList

    ''' <summary>
    ''' Stored as the numeric values 0 and 1.
    ''' </summary>
    Enum TaxStatusList
        Dependent = 0
        Exempt = 1
    End Enum



    ''' <summary>
    ''' Backing field for the parent reference; EmpName, Bank, SalaryMonth, TotalSalary and the
    ''' other computed properties all read through it.
    ''' </summary>
    Dim _employeeSalaryD As EmployeeSalaryD

    ''' <summary>
    ''' Like the fields after it, this backs one of the properties hidden from every view at the end
    ''' of the class.
    ''' </summary>
    Dim _accountRef As BasicDefinitionObject
    Dim _fundSource As tblFundSource
    Dim _doesNotDependOnTheAccountOfEmployee As Boolean
    Dim _unit As Double
    Dim _generalNotes As String

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Runs before every save, including the first, and stamps the current user and time as the
    ''' last updater. The fields are written directly, so the LUUser setter logic does not run and
    ''' no change notification is raised for LUUser or LUDate.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' GetObjectByKey loads the user whose key is CurrentUserId into this object's own session,
        ' so the reference belongs to the same session as the item.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub

    ''' <summary>
    ''' Runs once when a new object is created, not when an existing one is loaded from the
    ''' database.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' The next serial number is one above the largest SerialNo over all items, since the empty
        ' CriteriaOperator.And() applies no filter; for example, a maximum of 40 gives 41.
        SerialNo = (1 + Session.Evaluate(GetType(EmployeeSalaryItem), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
        ' The creator and last-updater stamps start as the same user and time; only the
        ' last-updater pair changes afterwards, in OnSaving.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = Date.Now

        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub

    ''' <summary>
    ''' Reference end of the named association; XPO pairs it with the end on EmployeeSalaryD that
    ''' carries the same association name.
    ''' </summary>
    <Association("EmployeeSalaryItems-EmployeeSalaryD")> _
    Public Property EmployeeSalaryD() As EmployeeSalaryD
        Get
            Return _employeeSalaryD
        End Get
        Set(ByVal value As EmployeeSalaryD)
            SetPropertyValue("EmployeeSalaryD", _employeeSalaryD, value)
        End Set
    End Property
    ''' <summary>
    ''' The backing field is _scaleType, but change notifications use the name CadreType.
    ''' </summary>
    Public Property CadreType() As String
        Get
            Return _scaleType
        End Get
        Set(ByVal value As String)
            SetPropertyValue("CadreType", _scaleType, value)
        End Set
    End Property
    Public Property TaxStatus() As TaxStatusList
        Get
            Return _taxStatus
        End Get
        Set(ByVal value As TaxStatusList)
            SetPropertyValue("TaxStatus", _taxStatus, value)
        End Set
    End Property
    Public Property Note() As String
        Get
            Return _note
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Note", _note, value)
        End Set
    End Property

    Public Property Amount() As Double
        Get
            Return _amount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("Amount", _amount, value)
        End Set
    End Property
    Public Property CurrencyNo() As Long
        Get
            Return _currencyNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("CurrencyNo", _currencyNo, value)
        End Set
    End Property
    Public Property CurrencyName() As String
        Get
            Return _currencyName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("CurrencyName", _currencyName, value)
        End Set
    End Property
    Public Property CurrencyRate() As Double
        Get
            Return _currencyRate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("CurrencyRate", _currencyRate, value)
        End Set
    End Property
    <Association("EmployeeSalaryItems-SalaryItem")> _
    Public Property SalaryItem() As SalaryItem
        Get
            Return _salaryItem
        End Get
        Set(ByVal value As SalaryItem)
            SetPropertyValue("SalaryItem", _salaryItem, value)
        End Set
    End Property
    ''' <summary>
    ''' Collection end of the named association, built by XPO from the HrEmployee objects linked
    ''' under the same name. It has no setter, so links are made by adding items to or removing
    ''' items from the returned collection.
    ''' </summary>
    <Association("HrEmployees-EmployeeSalaryItem")> _
    Public ReadOnly Property HrEmployees() As XPCollection(Of HrEmployee)
        Get
            Return GetCollection(Of HrEmployee)("HrEmployees")
        End Get
    End Property
    Public Property TransAmount() As Double
        Get
            Return _transAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("TransAmount", _transAmount, value)
        End Set
    End Property

    ''' <summary>
    ''' The members pair as opposites of equal size: each Plus member is positive and its Minus twin
    ''' negative, e.g. BasicPlus = 1 and BasicMinus = -1. The sign of a stored value separates the
    ''' two, and its magnitude 1, 2 or 3 picks Basic, Total or Net.
    ''' </summary>
    Enum AllowanceTypeList
        NetMinus = -3
        TotalMinus = -2
        BasicMinus = -1
        BasicPlus = 1
        TotalPlus = 2
        NetPlus = 3
    End Enum
    Public Property TransType() As AllowanceTypeList
        Get
            Return _transType
        End Get
        Set(ByVal value As AllowanceTypeList)
            SetPropertyValue("TransType", _transType, value)
        End Set
    End Property

    ''' <summary>
    ''' The getter pads _serialNo to four digits, e.g. 7 as "0007", but the property type is Long,
    ''' so the value handed back is the number 7.
    ''' </summary>
    Public Property SerialNo() As Long
        Get
            Return Format(_serialNo, "0000")
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    Public Property NativeName() As String
        Get
            Return _NativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("NativeName", _NativeName, value)
        End Set
    End Property

    Public Property ForigenName() As String
        Get
            Return _ForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ForigenName", _ForigenName, value)
        End Set
    End Property
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' While the object is being loaded, the user read from the database is kept exactly as
            ' stored.
            If IsLoading Then
                _lUUser = value
                Return
            End If
            ' Outside loading, the assigned value is ignored; the stored user is the current
            ' one. If the lookup throws, the exception is swallowed and the previous user stays.
            Try
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Catch e As Exception

            End Try

        End Set
    End Property
    Public Property Order() As Long
        Get
            Return _order
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("Order", _order, value)
        End Set
    End Property

    Public Property CostCenter() As tblCostCenter
        Get
            Return _costCenter
        End Get
        Set(ByVal value As tblCostCenter)
            SetPropertyValue("CostCenter", _costCenter, value)
        End Set
    End Property
    Public Property Project() As tblProject
        Get
            Return _project
        End Get
        Set(ByVal value As tblProject)
            SetPropertyValue("Project", _project, value)
        End Set
    End Property
    Public Property Fund() As tblFund
        Get
            Return _fund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue("Fund", _fund, value)
        End Set
    End Property
    Public Property Activity() As tblActivity
        Get
            Return _activity
        End Get
        Set(ByVal value As tblActivity)
            SetPropertyValue("Activity", _activity, value)
        End Set
    End Property
    Public Property Currency() As tblCurrency
        Get
            Return _currency
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue("Currency", _currency, value)
        End Set
    End Property
    Public Property Account() As tblAccount
        Get
            Return _account
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue("Account", _account, value)
        End Set
    End Property
    ''' <summary>
    ''' Computed on each read; with no Try around it, this throws when EmployeeSalaryD is Nothing.
    ''' </summary>
    <NonPersistent()> _
    Public ReadOnly Property EmpName() As String
        Get
            Return EmployeeSalaryD.EmployeeName
        End Get
    End Property
    ''' <summary>
    ''' A missing link anywhere in EmployeeSalaryD → HrEmployee throws, and the Catch turns that
    ''' into "". The properties below that use Try work the same way, each with its own fallback.
    ''' </summary>
    <NonPersistent()> _
    Public ReadOnly Property EmpNumber() As String
        Get
            Try
                Return EmployeeSalaryD.HrEmployee.EmployeeArchiveCode
            Catch ex As Exception
                Return ""
            End Try

        End Get
    End Property

    <NonPersistent()> _
    Public ReadOnly Property Bank() As String
        Get
            Try
                Return EmployeeSalaryD.BankName
            Catch ex As Exception
                Return ""
            End Try

        End Get
    End Property
    ''' <summary>
    ''' Like EmpName, this has no Try, so it needs both EmployeeSalaryD and its EmployeeSalaryH to
    ''' be set.
    ''' </summary>
    <NonPersistent()> _
    Public ReadOnly Property SalaryMonth() As String
        Get
            Return EmployeeSalaryD.EmployeeSalaryH.SalaryMonth
        End Get
    End Property
    Public Property NoteRef() As String
        Get
            Return _noteRef
        End Get
        Set(ByVal value As String)
            SetPropertyValue("NoteRef", _noteRef, value)
        End Set
    End Property
    <NonPersistent()> _
    Public ReadOnly Property EmpIdNumber() As String
        Get

            Try
                Return EmployeeSalaryD.HrEmployee.IdNo
            Catch ex As Exception
                Return ""
            End Try
        End Get
    End Property
    ''' <summary>
    ''' On failure Nothing becomes the default Date value rather than an error.
    ''' </summary>
    <NonPersistent()> _
    Public ReadOnly Property EmpHireDate() As Date
        Get
            Try
                Return EmployeeSalaryD.HrEmployee.HireDate
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property
    <NonPersistent()> _
    Public ReadOnly Property EmpSubDepartment() As String
        Get
            Try
                Return EmployeeSalaryD.HrEmployee.SubDepartment.NativeName
            Catch ex As Exception
                Return ""
            End Try
        End Get
    End Property
    <NonPersistent()> _
    Public ReadOnly Property EmpJobTitle() As String
        Get
            Try
                Return EmployeeSalaryD.HrEmployee.JobTitle.NativeName
            Catch ex As Exception
                Return ""
            End Try
        End Get
    End Property
    ''' <summary>
    ''' Joins the two scale serial numbers with a hyphen, e.g. ScaleH 3 and ScaleD 12 give "3-12";
    ''' if any link is missing, it returns "-".
    ''' </summary>
    <NonPersistent()> _
    Public ReadOnly Property EmpDegree() As String
        Get
            Try
                Return EmployeeSalaryD.HrEmployee.ScaleH.SerialNo & "-" & EmployeeSalaryD.HrEmployee.ScaleD.SerialNo
            Catch ex As Exception
                Return "-"
            End Try
        End Get
    End Property
    ''' <summary>
    ''' Return Nothing in a Double property yields 0, so a missing parent shows as a zero salary.
    ''' </summary>
    <NonPersistent()> _
    Public ReadOnly Property TotalSalary() As Double
        Get
            Try
                Return EmployeeSalaryD.TotalSalary
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property
    <NonPersistent()> _
    Public ReadOnly Property NetSalary() As Double
        Get
            Try
                Return EmployeeSalaryD.NetSalary
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property
    ''' <summary>
    ''' The parent's account number is returned as a Double, and 0 is returned when the parent is
    ''' missing.
    ''' </summary>
    <NonPersistent()> _
    Public ReadOnly Property EmployeeAccountNumber() As Double
        Get
            Try
                Return EmployeeSalaryD.AccountNo
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property
    <NonPersistent()> _
    Public ReadOnly Property EmployeeTenureDate() As Date
        Get
            Try
                Return EmployeeSalaryD.HrEmployee.TenureDate
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property
    <NonPersistent()> _
    Public ReadOnly Property ChildrenNumber() As Integer
        Get
            Try
                Return EmployeeSalaryD.ChildrensNo
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property
    <NonPersistent()> _
    Public ReadOnly Property UniversityStdNumber() As Integer
        Get
            Try
                Return EmployeeSalaryD.UniversityStudentsNo
            Catch ex As Exception
                Return 0
            End Try
        End Get
    End Property
    ''' <summary>
    ''' On failure the Integer 0 is converted to the String "0", not "".
    ''' </summary>
    <NonPersistent()> _
    Public ReadOnly Property EmployeeSalaryType() As String
        Get
            Try
                Return EmployeeSalaryD.HrEmployee.SalaryType.ToString()
            Catch ex As Exception
                Return 0
            End Try
        End Get
    End Property

    ''' <summary>
    ''' This property and the ones below are still persisted and settable in code; the VisibleIn
    ''' attributes only keep them out of list, detail and lookup views.
    ''' </summary>
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> Public Property SalaryGroup As SalaryGroup
        Get
            Return _salaryGroup
        End Get
        Set(ByVal value As SalaryGroup)
            SetPropertyValue("SalaryGroup", _salaryGroup, value)

        End Set
    End Property
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> Public Property ItemType As Long
        Get
            Return _itemType
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("ItemType", _itemType, value)

        End Set
    End Property
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> Public Property ItemSerialNo As Long
        Get
            Return _itemSerialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("ItemSerialNo", _itemSerialNo, value)

        End Set
    End Property
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> Public Property CalculatingRetirement As Boolean
        Get
            Return _calculatingRetirement
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CalculatingRetirement", _calculatingRetirement, value)

        End Set
    End Property
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> Public Property AccountRef() As BasicDefinitionObject
        Get
            Return _accountRef
        End Get
        Set(ByVal value As BasicDefinitionObject)
            SetPropertyValue("AccountRef", _accountRef, value)

        End Set

    End Property
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> Public Property FundSource() As tblFundSource
        Get
            Return _fundSource
        End Get
        Set(ByVal value As tblFundSource)
            SetPropertyValue("FundSource", _fundSource, value)

        End Set
    End Property
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> Public Property DoesNotDependOnTheAccountOfEmployee() As Boolean
        Get
            Return _doesNotDependOnTheAccountOfEmployee
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("DoesNotDependOnTheAccountOfEmployee", _doesNotDependOnTheAccountOfEmployee, value)

        End Set

    End Property
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> Public Property Unit() As Double
        Get
            Return _unit
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("Unit", _unit, value)

        End Set
    End Property
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> Public Property GeneralNotes() As String
        Get
            Return _generalNotes
        End Get
        Set(ByVal value As String)
            SetPropertyValue("GeneralNotes", _generalNotes, value)

        End Set

    End Property

End Class
