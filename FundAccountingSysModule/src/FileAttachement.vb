' Extends the framework's file attachment object with a link to a tblNoteHeader, a DocumentType
' and a free-text Note. Each setter goes through SetPropertyValue, so changes are tracked and
' saved with the session.
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.Model
Imports System
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Actions

<DefaultClassOptions()> _
Public Class FileAttachement
    Inherits FileAttachmentBase
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' AfterConstruction runs only for objects created in code, not for ones loaded from the
        ' database, so a stored type is not reset to Unknown. The field is written directly, so no
        ' change notification is raised.
        fDocumentType = DocumentType.Unknown
    End Sub
    Private fDocumentType As DocumentType

    Protected _NoteHeader As tblNoteHeader

    ''' <summary>
    ''' The association name must match the attachment collection on tblNoteHeader that points back
    ''' here.
    ''' </summary>
    <Persistent(), Association("NoteHeader-FileAttachement")> _
    Public Property NoteHeader() As tblNoteHeader
        Get
            Return _NoteHeader
        End Get
        Set(ByVal value As tblNoteHeader)
            SetPropertyValue("NoteHeader", _NoteHeader, value)
        End Set
    End Property
    Public Property DocumentType() As DocumentType
        Get
            Return fDocumentType
        End Get
        Set(ByVal value As DocumentType)
            SetPropertyValue("DocumentType", fDocumentType, value)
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
