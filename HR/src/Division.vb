' Describes a division, adding to BasicDefinition a native name, a foreign name, a supervising
' employee and the sub-department the division belongs to. Setting SubDepartment is what places a
' division in the XPO association named "Divisions-SubDepartment".
Imports System
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base

<DefaultClassOptions()> _
Public Class Division
	Inherits BasicDefinition
    Public Sub New(ByVal session As Session)
		MyBase.New(session)
	End Sub
	Private _nativeName As String
	Public Property NativeName() As String
		Get
			Return _nativeName
		End Get
		Set(ByVal value As String)
			SetPropertyValue("NativeName", _nativeName, value)
		End Set
	End Property
	Private _forigenName As String
	Public Property ForigenName() As String
		Get
			Return _forigenName
		End Get
		Set(ByVal value As String)
			SetPropertyValue("ForigenName", _forigenName, value)
		End Set
	End Property
	''' <summary>
	''' Unlike SubDepartment, this reference carries no Association attribute, so it is a plain link
	''' to the employee.
	''' </summary>
	Private _supervisor As HrEmployee
	Public Property Supervisor() As HrEmployee
		Get
			Return _supervisor
		End Get
		Set(ByVal value As HrEmployee)
			SetPropertyValue(Of HrEmployee)("Supervisor", _supervisor, value)
		End Set
    End Property
    Private _subDepartment As SubDepartment
    <Association("Divisions-SubDepartment")>
    Public Property SubDepartment() As SubDepartment
        Get
            Return _subDepartment
        End Get
        Set(ByVal value As SubDepartment)
            SetPropertyValue(Of SubDepartment)("SubDepartment", _subDepartment, value)
        End Set
    End Property

End Class
