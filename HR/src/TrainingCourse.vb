' Records one training course taken by an employee: title, location, date, a length unit with a
' count, and the employee it belongs to. Each new course is numbered one past the highest stored
' SerialNo, and the other properties are plain stored values with change notification.
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.Xpo
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils

<DevExpress.Persistent.Base.DefaultClassOptions()>
Public Class TrainingCourse
    Inherits HrBasicDefinitionObject
    Public Sub New(session As Session)
        MyBase.New(session)

    End Sub
    ''' <summary>
    ''' Runs only for newly created objects, so loaded courses keep their stored numbers; for
    ''' example, a highest SerialNo of 7 gives 8 for the next course.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.
        ' this code for many default objects
        SerialNo = 1 + Session.Evaluate(GetType(TrainingCourse), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())

    End Sub
    Private _trainingCourseTitle As String
    Public Property TrainingCourseTitle() As String
        Get
            Return _trainingCourseTitle
        End Get
        Set(value As String)
            SetPropertyValue("TrainingCourseTitle", _trainingCourseTitle, value)
        End Set
    End Property
    Private _location As String
    Public Property Location() As String
        Get
            Return _location
        End Get
        Set(value As String)
            SetPropertyValue("Location", _location, value)
        End Set
    End Property
    ''' <summary>
    ''' Stored as the member's integer value, so reordering Hours, Days and Months changes the
    ''' meaning of saved rows; a new course starts with Hours, the value 0.
    ''' </summary>
    Public Enum TrainingCourseTypelist
        Hours
        Days
        Months
    End Enum

    Private _trainingCourseType As TrainingCourseTypelist
    Public Property TrainingCourseType() As TrainingCourseTypelist
        Get
            Return _trainingCourseType
        End Get
        Set(value As TrainingCourseTypelist)
            SetPropertyValue("TrainingCourseType", _trainingCourseType, value)
        End Set
    End Property
    ''' <summary>
    ''' Kept apart from TrainingCourseType; nothing in this class converts between units.
    ''' </summary>
    Private _count As Long
    Public Property Count() As Long
        Get
            Return _count
        End Get
        Set(value As Long)
            SetPropertyValue("Count", _count, value)
        End Set
    End Property
    Private _trainingCourseDate As DateTime
    Public Property TrainingCourseDate() As DateTime
        Get
            Return _trainingCourseDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("TrainingCourseDate", _trainingCourseDate, value)
        End Set
    End Property
    Private _hrEmployee As HrEmployee
    ''' <summary>
    ''' Both ends of this one-to-many link must use this exact association name.
    ''' </summary>
    <Association("TrainingCourses-HrEmployee")> _
    Public Property HrEmployee() As HrEmployee
        Get
            Return _hrEmployee
        End Get
        Set(value As HrEmployee)
            SetPropertyValue("HrEmployee", _hrEmployee, value)
        End Set
    End Property

End Class
