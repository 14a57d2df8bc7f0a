' Stores one language known by a person, with separate Bad-to-Excellent ratings for reading,
' writing and speaking. A record can be linked to an HrEmployee and to a JobApplicationForm
' through named XPO associations. Each new record is numbered from the highest SerialNo already
' stored. Every setter goes through SetPropertyValue, so the session tracks the change for saving.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Persistent.BaseImpl

<DefaultClassOptions> _
<ImageName("BO_List")> _
Public Class EmployeeLanguages
    Inherits HrBasicDefinitionObject
    ' Fields...
    Private _jobApplicationForm As JobApplicationForm
    Private _hrEmployee As HrEmployee
    Private _speaking As RatingList
    Private _writing As RatingList
    Private _reading As RatingList
    Private _language As String

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Runs only for newly created objects, not for ones loaded from the database, so the serial is
    ''' assigned once. SerialNo is inherited from HrBasicDefinitionObject. Example: if the highest
    ''' stored SerialNo is 41, the new record gets 42.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.
        '--- Set Serial --------------
        Me.SerialNo = 1 + Session.Evaluate(GetType(EmployeeLanguages), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub
    '--- Fields -------------------------------------------------
    Public Property Language() As String
        Get
            Return _language
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Language", _language, value)
        End Set
    End Property
    Public Property Reading() As RatingList
        Get
            Return _reading
        End Get
        Set(ByVal value As RatingList)
            SetPropertyValue(Of RatingList)("Reading", _reading, value)
        End Set
    End Property
    Public Property Writing() As RatingList
        Get
            Return _writing
        End Get
        Set(ByVal value As RatingList)
            SetPropertyValue(Of RatingList)("Writing", _writing, value)
        End Set
    End Property
    Public Property Speaking() As RatingList
        Get
            Return _speaking
        End Get
        Set(ByVal value As RatingList)
            SetPropertyValue(Of RatingList)("Speaking", _speaking, value)
        End Set
    End Property

    ''' <summary>
    ''' The association name must be spelled identically on the HrEmployee side, since XPO pairs the
    ''' two ends of a one-to-many link by this string.
    ''' </summary>
    <Association("EmployeeLanguageses-HrEmployee")> _
    Public Property HrEmployee() As HrEmployee
        Get
            Return _hrEmployee
        End Get
        Set(ByVal value As HrEmployee)
            SetPropertyValue(Of HrEmployee)("HrEmployee", _hrEmployee, value)
        End Set
    End Property

    <Association("EmployeeLanguages-JobApplicationForm")> _
    Public Property JobApplicationForm() As JobApplicationForm
        Get
            Return _jobApplicationForm
        End Get
        Set(ByVal value As JobApplicationForm)
            SetPropertyValue(Of JobApplicationForm)("JobApplicationForm", _jobApplicationForm, value)
        End Set
    End Property

    ''' <summary>
    ''' Members take the implicit values 0 to 3 in declared order, and that number is what gets
    ''' stored, so inserting or reordering members changes the meaning of existing ratings.
    ''' </summary>
    Public Enum RatingList
        Bad
        Good
        VeryGood
        Excellent
    End Enum
End Class
