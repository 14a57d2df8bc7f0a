' Gives each new agency class record a serial number one above the highest stored. The number is
' set first when the object is built and set again on its first save. The record also exposes its
' audit history, which is loaded once and then kept.
Imports System.ComponentModel
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp

<DefaultClassOptions> _
Public Class tblAgencyClass
    Inherits BasicDefinitionObject

    ''' <summary>
    ''' A first save renumbers only when at least one record is already stored; with none, the
    ''' number from construction stands. With a stored maximum of 4, the record saves as 5.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        ' Don't call code that may change persistent properties here. See https://documentation.devexpress.com/#Xaf/CustomDocument113146 for more details.
        If Session.IsNewObject(Me) AndAlso Session.Evaluate(GetType(tblAgencyClass), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
            SerialNo = 1 + Session.Evaluate(GetType(tblAgencyClass), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        End If
    End Sub

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        SerialNo = 1 + Session.Evaluate(GetType(tblAgencyClass), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub

    Dim changeHistory As XPCollection(Of AuditDataItemPersistent)
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property
End Class
