' Extends tblSubAccount with a serial number and a cached audit trail. The serial is drawn at
' construction as one more than the stored maximum, and is drawn again on first save when rows
' already exist, the same scheme tblCheques uses.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.SystemModule

<DefaultClassOptions()> _
   Public Class tblChequesBox
	Inherits tblSubAccount
	Public Sub New(ByVal session As Session)
		MyBase.New(session)
	End Sub
	Private _tblConfChequesStatus As tblConfChequeStatus
	Public Overrides Sub AfterConstruction()
		MyBase.AfterConstruction()
           ' SerialNo comes from tblSubAccount. The maximum is read over tblChequesBox objects
           ' only, so box serials count separately from cheque serials.
           Me.SerialNo = CLng(1 + Session.Evaluate(GetType(tblChequesBox), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
	End Sub
       Protected Overrides Sub OnSaving()
           MyBase.OnSaving()
           If Session.IsNewObject(Me) Then
               If Session.Evaluate(GetType(tblChequesBox), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                   Me.SerialNo = CLng(1 + Session.Evaluate(GetType(tblChequesBox), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
               End If
           End If
       End Sub
	Private changeHistory As XPCollection(Of AuditDataItemPersistent)
	Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
		Get
			If changeHistory Is Nothing Then
				changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
			End If
			Return changeHistory
		End Get
	End Property
End Class
