' Stores a file attached to an employee, adding a free-text note to the file handling inherited
' from FileAttachmentBase. The HrEmployee reference is one end of the XPO association
' "EmployeeArchives-HrEmployee", which links each archive entry to a single employee.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl

<DefaultClassOptions(), ImageName("BO_FileAttachment")> _
Public Class EmployeeArchive
	Inherits FileAttachmentBase
    Public Sub New(ByVal session As Session)
		MyBase.New(session)
	End Sub
	Private _hrEmployee As HrEmployee
	<Association("EmployeeArchives-HrEmployee")>
	Public Property HrEmployee() As HrEmployee
		Get
			Return _hrEmployee
		End Get
		Set(ByVal value As HrEmployee)
			SetPropertyValue(Of HrEmployee)("HrEmployee", _hrEmployee, value)
		End Set
	End Property
	Private _note As String
	Public Property Note() As String
		Get
			Return _note
		End Get
		Set(ByVal value As String)
			SetPropertyValue("Note", _note, value)
		End Set
	End Property
End Class
