' Holds a record with a native name, a description, a creation date, one file attachment and audit
' fields for creator and last updater. Nothing in this class fills SerialNo, CreationDate or the
' audit fields on construction or save. They keep whatever is assigned elsewhere. The exception is
' LUUser, whose setter replaces any value assigned outside loading with the current security user.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports FundAccountingSys.Module
Imports DevExpress.ExpressApp
<DefaultClassOptions, ImageName("BO_Contract")> _
Public Class Models
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)

    End Sub


    ''' <summary>
    ''' No automatic numbering runs here, so SerialNo stays 0 until something assigns it.
    ''' </summary>
    Private _SerialNo As Int64
    Public Property SerialNo() As Int64
        Get
            Return _SerialNo
        End Get
        Set(ByVal Val As Int64)
            SetPropertyValue("SerialNo", _SerialNo, Val)
        End Set
    End Property


    'Data Members For NativeName Property...
    Private _NativeName As String
    Public Property NativeName() As String
        Get
            Return _NativeName
        End Get
        Set(ByVal Val As String)
            SetPropertyValue("NativeName", _NativeName, Val)
        End Set
    End Property



    Private _Description As String
    Public Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal Val As String)
            SetPropertyValue("Description", _Description, Val)
        End Set
    End Property


    ''' <summary>
    ''' Kept separately from CRDate; neither is filled in by this class.
    ''' </summary>
    Private _CreationDate As Date
    Public Property CreationDate() As Date
        Get
            Return _CreationDate
        End Get
        Set(ByVal Val As Date)
            SetPropertyValue("CreationDate", _CreationDate, Val)
        End Set
    End Property


    ''' <summary>
    ''' A single FileDataEx reference, so each record carries at most one attachment.
    ''' </summary>
    Private _Attachment As FileDataEx
    Public Property Attachment() As FileDataEx
        Get
            Return _Attachment
        End Get
        Set(ByVal Val As FileDataEx)
            SetPropertyValue("Attachment", _Attachment, Val)
        End Set
    End Property



#Region "Audit Data"
    '//////////////////////////////////////////////////////////////////////////////////////
    Private _CRDate As Date
    Public Property CRDate() As Date
        Get
            Return _CRDate
        End Get
        Set(ByVal Val As Date)
            SetPropertyValue("CRDate", _CRDate, Val)
        End Set
    End Property

    Private _CRUser As SecuritySystemUser
    ''' <summary>
    ''' A plain setter: unlike LUUser, the assigned user is stored exactly as given.
    ''' </summary>
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _CRUser
        End Get
        Set(ByVal Val As SecuritySystemUser)
            SetPropertyValue("CRUser", _CRUser, Val)
        End Set
    End Property
    '//////////////////////////////////////////////////////////////////////////////////////
    Private _LUDate As Date
    Public Property LUDate() As Date
        Get
            Return _LUDate
        End Get
        Set(ByVal Val As Date)
            SetPropertyValue("LUDate", _LUDate, Val)
        End Set
    End Property
    Private _LUUser As SecuritySystemUser
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _LUUser
        End Get
        Set(ByVal Val As SecuritySystemUser)
            ' Values read from the database go straight into the field, bypassing the user lookup
            ' and the change notification.
            If IsLoading Then
                _LUUser = Val
                Return
            End If
            Try

                ' Outside loading, the assigned value is ignored: any assignment stores the
                ' currently signed-in security user instead. If that lookup throws, the
                ' exception is swallowed and the previous user stays.
                SetPropertyValue("LUUser", _LUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Catch e As Exception

            End Try
        End Set
    End Property
#End Region


End Class
