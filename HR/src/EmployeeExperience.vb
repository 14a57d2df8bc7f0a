' Stores one work-experience entry that can belong to an employee or to a job application form,
' and numbers it on creation above every stored and unsaved entry. When Location is
' InsideCurrentInstitution, the company name is not the stored one. It is read from the
' GeneralSetting record whose SerialNo is 1. In every other case CompanyName returns the value
' that was assigned.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Security


<DefaultClassOptions, ImageName("BO_Lead")> _
Public Class EmployeeExperience
    Inherits HrBasicDefinitionObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)

    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Numbers the record one past the highest stored SerialNo, e.g. a highest value of 7
        ' gives 8. With no rows MAX yields Nothing, which Visual Basic adds as zero, so the
        ' first record gets 1. Entries created in this session but not yet saved are counted
        ' too, so each one gets its own number.
        Dim nextNo = 1 + Me.Session.Evaluate(GetType(EmployeeExperience), CriteriaOperator.Parse("MAX(SerialNo)"), Nothing)
        For Each obj As Object In Me.Session.GetObjectsToSave()
            Dim other As EmployeeExperience = TryCast(obj, EmployeeExperience)
            ' Skipping Me keeps this object's own SerialNo, which is not assigned yet, out of the
            ' comparison. For example, with a stored maximum of 7 and unsaved entries numbered 8
            ' and 9, nextNo starts at 8. It rises to 9, then to 10, and visiting 9 before 8 still
            ' ends at 10.
            If other IsNot Nothing AndAlso other IsNot Me AndAlso other.SerialNo >= nextNo Then
                nextNo = other.SerialNo + 1
            End If
        Next
        Me.SerialNo = nextNo
    End Sub

    ''' <summary>
    ''' Chooses where CompanyName is read from: the shared GeneralSetting or this entry's own stored
    ''' name.
    ''' </summary>
    Public Enum LocationList
        InsideCurrentInstitution
        OutsideCurrentInstitution
    End Enum
    ' Fields...
    Private _jobApplicationForm As JobApplicationForm
    Private _location As LocationList
    Private _hrEmployee As HrEmployee
    Private _endDate As Date
    Private _startDate As Date
    Private _companyName As String
    Private _jobPosition As String

    Public Property JobPosition() As String
        Get
            Return _jobPosition
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("JobPosition", _jobPosition, value)
        End Set
    End Property
    Public Property CompanyName() As String
        'Access Modifier
        Get
            ' Inside the institution the stored _companyName is ignored on every read, and the
            ' GeneralSetting lookup runs each time. A name assigned through the setter is still
            ' kept and comes back once Location changes to OutsideCurrentInstitution.
            If Location = LocationList.InsideCurrentInstitution Then
                Dim GenSt As GeneralSetting = Session.FindObject(Of GeneralSetting)(CriteriaOperator.Parse("SerialNo = 1"))
                Return GenSt.CompanyName
            Else
                Return _companyName
            End If
        End Get
        Set(ByVal Val As String)
            SetPropertyValue("CompanyName", _companyName, Val)
        End Set
    End Property

    Public Property StartDate() As Date
        Get
            Return _startDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("StartDate", _startDate, value)
        End Set
    End Property
    Public Property EndDate() As Date
        Get
            Return _endDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("EndDate", _endDate, value)
        End Set
    End Property
    ''' <summary>
    ''' Two-way XPO association, so the HrEmployee side declares a collection under the same
    ''' association name.
    ''' </summary>
    <Association("EmployeeExperience-HrEmployee")> _
    Public Property HrEmployee() As HrEmployee
        Get
            Return _hrEmployee
        End Get
        Set(ByVal value As HrEmployee)
            SetPropertyValue(Of HrEmployee)("HrEmployee", _hrEmployee, value)
        End Set
    End Property
    Public Property Location() As LocationList
        Get
            Return _location
        End Get
        Set(ByVal value As LocationList)
            SetPropertyValue(Of LocationList)("Location", _location, value)
        End Set
    End Property
    ''' <summary>
    ''' A second owner link, so the same entry type also serves an applicant's work history.
    ''' </summary>
    <Association("EmployeeExperiences-JobApplicationForm")> _
    Public Property JobApplicationForm() As JobApplicationForm
        Get
            Return _jobApplicationForm
        End Get
        Set(ByVal Val As JobApplicationForm)
            SetPropertyValue("JobApplicationForm", _jobApplicationForm, Val)
        End Set
    End Property
End Class
