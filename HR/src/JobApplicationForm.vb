' Job application record holding an applicant's personal data, contact details, two referees,
' desired job and salary, a picture and a review status. On creation it takes the next serial
' number and the current time as its submission date. Qualifications, languages and experiences
' hang off it through three one-to-many associations, whose names must match the other ends. Two
' appearance rules tie Status to the views: once the status is 1 or 2, every view item is hidden
' and disabled, so only forms still at Watting (0) can be viewed and edited.
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports System.ComponentModel.DataAnnotations
Imports DevExpress.ExpressApp.Model
Imports System.Drawing
Imports DevExpress.ExpressApp.ConditionalAppearance
''' <summary>
''' The criteria compare Status with the raw numbers 1 and 2, that is Accepted and Rejected in
''' JobApplicationStatus, so reordering that enum changes which forms get locked. TargetItems "*"
''' covers every view item, and Context "Any" applies the rule in both list and detail views.
''' </summary>
<Appearance("DisapleAllFieldIfJobApplicationNotWaitting1", AppearanceItemType:="ViewItem", TargetItems:="*", Criteria:="Status = 1", Context:="Any", Visibility:=Editors.ViewItemVisibility.Hide, Enabled:=False, Priority:=0)> _
<Appearance("DisapleAllFieldIfJobApplicationNotWaitting2", AppearanceItemType:="ViewItem", TargetItems:="*", Criteria:="Status = 2", Context:="Any", Visibility:=Editors.ViewItemVisibility.Hide, Enabled:=False, Priority:=0)> _
<DefaultClassOptions(), ImageName("BO_Employee")> _
Public Class JobApplicationForm
    Inherits BasicDefinition

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Runs once when a new form is created, not when one is loaded.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Any error in the lines below is skipped and the next line still runs, so if computing
        ' the serial throws, SerialNo keeps its default 0 while SubmissionDate is still set.
        On Error Resume Next
        ' The empty And criteria puts no filter on the MAX, so it spans every stored
        ' JobApplicationForm; for example, a stored maximum of 41 gives the new form 42.
        SerialNo = 1 + Session.Evaluate(GetType(JobApplicationForm), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        SubmissionDate = DateTime.Now
    End Sub


    ''' <summary>
    ''' No explicit values, so Single is 0 and is what a new form starts with.
    ''' </summary>
    Public Enum MaritalStatusList
        [Single]
        Married
        Widowed
        Separated
        Divorced
    End Enum

    ''' <summary>
    ''' The values are set explicitly, with Female as 0, so a new form's Gender defaults to Female
    ''' until it is changed.
    ''' </summary>
    Public Enum GenderList
        Male = 1
        Female = 0
    End Enum

    ''' <summary>
    ''' Watting is 0, Accepted 1 and Rejected 2, the same numbers the class's appearance criteria
    ''' test, so a new form starts at Watting and stays fully visible.
    ''' </summary>
    Public Enum JobApplicationStatus
        Watting
        Accepted
        Rejected
    End Enum

    Private _nativeName As String
    Public Property NativeName() As String
        Get
            Return _nativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("NativeName", _nativeName, value)
        End Set
    End Property

    Private _foreignName As String
    Public Property ForeignName() As String
        Get
            Return _foreignName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ForeignName", _foreignName, value)
        End Set
    End Property

    Private _dateOfBirth As Date
    Public Property DateOfBirth() As Date
        Get
            Return _dateOfBirth
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("DateOfBirth", _dateOfBirth, value)
        End Set
    End Property

    Private _placeOfBirth As String
    Public Property PlaceOfBirth() As String
        Get
            Return _placeOfBirth
        End Get
        Set(ByVal value As String)
            SetPropertyValue("PlaceOfBirth", _placeOfBirth, value)
        End Set
    End Property

    Private _iD As String
    Public Property ID() As String
        Get
            Return _iD
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ID", _iD, value)
        End Set
    End Property

    Private _nationality As String
    Public Property Nationality() As String
        Get
            Return _nationality
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Nationality", _nationality, value)
        End Set
    End Property

    Private _address As String
    Public Property Address() As String
        Get
            Return _address
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Address", _address, value)
        End Set
    End Property

    Private _telephoneNo As String
    Public Property TelephoneNo() As String
        Get
            Return _telephoneNo
        End Get
        Set(ByVal value As String)
            SetPropertyValue("TelephoneNo", _telephoneNo, value)
        End Set
    End Property

    Private _maritalStatus As MaritalStatusList
    Public Property MaritalStatus() As MaritalStatusList
        Get
            Return _maritalStatus
        End Get
        Set(ByVal value As MaritalStatusList)
            SetPropertyValue("MaritalStatus", _maritalStatus, value)
        End Set
    End Property

    ''' <summary>
    ''' Held as free text, so no numeric check is applied to the number of children.
    ''' </summary>
    Private _childrenNo As String
    Public Property ChildrenNo() As String
        Get
            Return _childrenNo
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ChildrenNo", _childrenNo, value)
        End Set
    End Property

    Private _gender As GenderList
    Public Property Gender() As GenderList
        Get
            Return _gender
        End Get
        Set(ByVal value As GenderList)
            SetPropertyValue("Gender", _gender, value)
        End Set
    End Property

    Private _eMail As String
    Public Property EMail() As String
        Get
            Return _eMail
        End Get
        Set(ByVal value As String)
            SetPropertyValue("EMail", _eMail, value)
        End Set
    End Property

    ''' <summary>
    ''' The association name pairs this collection with the reference of the same association name
    ''' declared on EmployeeQualifications; GetCollection returns the XPCollection bound to that
    ''' association.
    ''' </summary>
    <Association("EmployeeQualifications-JobApplicationForm")> _
    Public ReadOnly Property EmployeeQualifications() As XPCollection(Of EmployeeQualifications)
        Get
            Return GetCollection(Of EmployeeQualifications)("EmployeeQualifications")
        End Get
    End Property

    ''' <summary>
    ''' Paired with the EmployeeLanguages side through the association name, the same way as
    ''' EmployeeQualifications.
    ''' </summary>
    <Association("EmployeeLanguages-JobApplicationForm")> _
    Public ReadOnly Property EmployeeLanguages() As XPCollection(Of EmployeeLanguages)
        Get
            Return GetCollection(Of EmployeeLanguages)("EmployeeLanguages")
        End Get
    End Property


    ''' <summary>
    ''' The collection property is named EmployeeExperiences while its element type is
    ''' EmployeeExperience; the string passed to GetCollection must match the property name.
    ''' </summary>
    <Association("EmployeeExperiences-JobApplicationForm")> _
    Public ReadOnly Property EmployeeExperiences() As XPCollection(Of EmployeeExperience)
        Get
            Return GetCollection(Of EmployeeExperience)("EmployeeExperiences")
        End Get
    End Property

    ''' <summary>
    ''' A plain reference to a JobTitle with no association, so JobTitle keeps no collection of the
    ''' forms that name it.
    ''' </summary>
    Private _jobTitleIntended As JobTitle
    Public Property JobTitleIntended() As JobTitle
        Get
            Return _jobTitleIntended
        End Get
        Set(ByVal value As JobTitle)
            SetPropertyValue("JobTitleIntended", _jobTitleIntended, value)
        End Set
    End Property

    Private _currentJobTitle As String
    Public Property CurrentJobTitle() As String
        Get
            Return _currentJobTitle
        End Get
        Set(ByVal value As String)
            SetPropertyValue("CurrentJobTitle", _currentJobTitle, value)
        End Set
    End Property

    Private _currentWorkPlace As String
    Public Property CurrentWorkPlace() As String
        Get
            Return _currentWorkPlace
        End Get
        Set(ByVal value As String)
            SetPropertyValue("CurrentWorkPlace", _currentWorkPlace, value)
        End Set
    End Property

    ''' <summary>
    ''' A whole number, so fractional amounts cannot be stored.
    ''' </summary>
    Private _salaryIntended As Long
    Public Property SalaryIntended() As Long
        Get
            Return _salaryIntended
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SalaryIntended", _salaryIntended, value)
        End Set
    End Property

    ''' <summary>
    ''' This and the next four properties describe the first referee; the SecondIdentifier group
    ''' repeats the same five fields for the second one.
    ''' </summary>
    Private _firstIdentifierName As String
    Public Property FirstIdentifierName() As String
        Get
            Return _firstIdentifierName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("FirstIdentifierName", _firstIdentifierName, value)
        End Set
    End Property

    Private _firstIdentifierJobTitle As String
    Public Property FirstIdentifierJobTitle() As String
        Get
            Return _firstIdentifierJobTitle
        End Get
        Set(ByVal value As String)
            SetPropertyValue("FirstIdentifierJobTitle", _firstIdentifierJobTitle, value)
        End Set
    End Property

    ''' <summary>
    ''' The spelling Identifer appears in both the property name and the string given to
    ''' SetPropertyValue; those two names must stay identical when either is changed.
    ''' </summary>
    Private _firstIdentiferWorkPlace As String
    Public Property FirstIdentiferWorkPlace() As String
        Get
            Return _firstIdentiferWorkPlace
        End Get
        Set(ByVal value As String)
            SetPropertyValue("FirstIdentiferWorkPlace", _firstIdentiferWorkPlace, value)
        End Set
    End Property

    Private _firstIdentifierTelephoneNo As String
    Public Property FirstIdentifierTelephoneNo() As String
        Get
            Return _firstIdentifierTelephoneNo
        End Get
        Set(ByVal value As String)
            SetPropertyValue("FirstIdentifierTelephoneNo", _firstIdentifierTelephoneNo, value)
        End Set
    End Property

    Private _firstIdentifierEMail As String
    Public Property FirstIdentifierEMail() As String
        Get
            Return _firstIdentifierEMail
        End Get
        Set(ByVal value As String)
            SetPropertyValue("FirstIdentifierEMail", _firstIdentifierEMail, value)
        End Set
    End Property

    Private _secondIdentifierName As String
    Public Property SecondIdentifierName() As String
        Get
            Return _secondIdentifierName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("SecondIdentifierName", _secondIdentifierName, value)
        End Set
    End Property

    Private _secondIdentifierJobTitle As String
    Public Property SecondIdentifierJobTitle() As String
        Get
            Return _secondIdentifierJobTitle
        End Get
        Set(ByVal value As String)
            SetPropertyValue("SecondIdentifierJobTitle", _secondIdentifierJobTitle, value)
        End Set
    End Property

    ''' <summary>
    ''' Same Identifer spelling as the first referee's work place; the property name and the
    ''' SetPropertyValue string must match.
    ''' </summary>
    Private _secondIdentiferWorkPlace As String
    Public Property SecondIdentiferWorkPlace() As String
        Get
            Return _secondIdentiferWorkPlace
        End Get
        Set(ByVal value As String)
            SetPropertyValue("SecondIdentiferWorkPlace", _secondIdentiferWorkPlace, value)
        End Set
    End Property

    Private _secondIdentifierTelephoneNo As String
    Public Property SecondIdentifierTelephoneNo() As String
        Get
            Return _secondIdentifierTelephoneNo
        End Get
        Set(ByVal value As String)
            SetPropertyValue("SecondIdentifierTelephoneNo", _secondIdentifierTelephoneNo, value)
        End Set
    End Property

    Private _secondIdentifierEMail As String
    Public Property SecondIdentifierEMail() As String
        Get
            Return _secondIdentifierEMail
        End Get
        Set(ByVal value As String)
            SetPropertyValue("SecondIdentifierEMail", _secondIdentifierEMail, value)
        End Set
    End Property

    Private _notes As String
    Public Property Notes() As String
        Get
            Return _notes
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Notes", _notes, value)
        End Set
    End Property

    ''' <summary>
    ''' A new form is at Watting (0), which neither appearance rule hides.
    ''' </summary>
    Private _status As JobApplicationStatus
    Public Property Status() As JobApplicationStatus
        Get
            Return _status
        End Get
        Set(ByVal value As JobApplicationStatus)
            SetPropertyValue("Status", _status, value)
        End Set
    End Property

    ''' <summary>
    ''' Filled in by AfterConstruction with the creation time, and still editable afterwards.
    ''' </summary>
    Private _submissionDate As DateTime
    Public Property SubmissionDate() As DateTime
        Get
            Return _submissionDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("SubmissionDate", _submissionDate, value)
        End Set
    End Property

    ''' <summary>
    ''' Converted to bytes for storage by ImageValueConverter, like the Image property of
    ''' HrMainPage.
    ''' </summary>
    Private _picture As Image
    <ValueConverter(GetType(DevExpress.Xpo.Metadata.ImageValueConverter))> _
    Public Property Picture() As Image
        Get
            Return _picture
        End Get
        Set(ByVal value As Image)
            SetPropertyValue("Picture", _picture, value)
        End Set
    End Property

End Class
