' Stores a value added tax rate and fills in its own SerialNo and audit stamps. AfterConstruction
' gives a new rate one more than the highest stored SerialNo and stamps the current security user
' and local time as creator and last updater. OnSaving numbers a still-new rate again when any
' rate is stored, and refreshes the last-update stamp on every save.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Data.Filtering
''' <summary>
''' A value added tax rate chosen on quotation requests and their lines. VatValue is a fraction of
''' the net amount, so 0.15 adds 15 percent.
''' </summary>
<DefaultClassOptions()> _
Public Class ValueAddedTax
    Inherits StoreBasicDeffinition
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) Then
            ' Numbering again at save time counts rates saved since construction, for example a
            ' highest 4 gives 5. With no rate stored, the number from construction stays.
            If Session.Evaluate(GetType(ValueAddedTax), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                Me.SerialNo = 1 + Session.Evaluate(GetType(ValueAddedTax), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
        Me.LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me.LUDate = DateTime.Now
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        Me.SerialNo = 1 + Session.Evaluate(GetType(ValueAddedTax), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        Me.CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me.CRDate = DateTime.Now
        Me.LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me.LUDate = DateTime.Now
    End Sub
    Private _vatValue As Double
    Public Property VatValue() As Double
        Get
            Return _vatValue
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("VatValue", _vatValue, value)
        End Set
    End Property
End Class
