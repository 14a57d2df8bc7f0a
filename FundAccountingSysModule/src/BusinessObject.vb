' Defines a business object that holds a bank and keeps the bank's BusinessObject back-reference
' in step with it.
Imports Microsoft.VisualBasic
Imports System.Linq
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation

<DefaultClassOptions()> _
Public Class BusinessObject
    Inherits BaseObject ' For other common properties, the class can descend from the BaseObject class.

    Dim _tblBank As tblBank
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Property tblBank() As tblBank
        Get
            Return _tblBank
        End Get
        Set(ByVal value As tblBank)
            ' Assigning the same bank returns at once, and during loading only the field is set.
            ' Otherwise the old bank is detached if it pointed here, the new bank is pointed here,
            ' and the change is announced.
            Dim fOldBusinessObjectPeriodBank As tblBank = _tblBank
            If fOldBusinessObjectPeriodBank Is value Then
                Return
            End If
            _tblBank = value
            If IsLoading Then
                Return
            End If
            If fOldBusinessObjectPeriodBank IsNot Nothing AndAlso fOldBusinessObjectPeriodBank.BusinessObject Is Me Then
                fOldBusinessObjectPeriodBank.BusinessObject = Nothing
            End If
            If _tblBank IsNot Nothing Then
                _tblBank.BusinessObject = Me
            End If
            OnChanged("tblBank")
        End Set
    End Property
   
End Class
