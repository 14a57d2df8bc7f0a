Imports System
Imports System.Linq
Imports DevExpress.Xpo
Imports System.Data.SqlClient
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Data.Filtering

<DefaultClassOptions(), DevExpress.ExpressApp.DC.XafDisplayName("Sector")> _
Partial Public Class tblSector
    Inherits BasicDefinitionObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
        ' If Not IsLoading Then
        '    It is now OK to place your initialization code here.
        ' End If
        ' or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub
    ''' <summary>
    ''' A new sector takes the next serial after the highest one stored. If the highest is 41,
    ''' this one gets 42. The value is provisional until the record is saved.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.
        Me.SerialNo = 1 + Me.Session.Evaluate(GetType(tblSector), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub
    ''' <summary>
    ''' The serial is worked out again at save because other sectors may have been saved since
    ''' this one was created, which would make the number from AfterConstruction a duplicate.
    ''' Only new records are renumbered, so an edited sector keeps its serial.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) Then
            ' When no sectors are stored yet, the provisional value from AfterConstruction is
            ' kept.
            If Session.Evaluate(GetType(tblSector), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                Me.SerialNo = 1 + Session.Evaluate(GetType(tblSector), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
    End Sub
    ''' <summary>
    ''' Association names must match the attribute on the other class exactly. This collection
    ''' is filled from tblObligationsD records whose sector reference points here.
    ''' </summary>
    <Association("tblObligationsDs-tblSector")> _
    Public ReadOnly Property tblObligationsDs() As XPCollection(Of tblObligationsD)
        Get
            Return GetCollection(Of tblObligationsD)("tblObligationsDs")
        End Get
    End Property
   
    <Association("tblAccounts-tblSector")> _
    Public ReadOnly Property tblAccounts() As XPCollection(Of tblAccount)
        Get
            Return GetCollection(Of tblAccount)("tblAccounts")
        End Get
    End Property
    ''' <summary>
    ''' There is no Association attribute, so this is a one-way reference and tblMainSector
    ''' holds no collection of its sectors.
    ''' </summary>
    Dim _mainSector As tblMainSector
    <XafDisplayName("Main Sector")> _
    Public Property MainSector() As tblMainSector
        Get
            Return _mainSector
        End Get
        Set(ByVal Value As tblMainSector)
            SetPropertyValue("MainSector", _mainSector, Value)
        End Set
    End Property
    <Association("tblSalesInvoiceDs-tblSector")> _
          Public ReadOnly Property tblSalesInvoiceDs() As XPCollection(Of tblSalesInvoiceD)
        Get
            Return GetCollection(Of tblSalesInvoiceD)("tblSalesInvoiceDs")
        End Get
    End Property


    <Association("tblCreditNoteDs-tblSector")> _
   Public ReadOnly Property tblCreditNoteDs() As XPCollection(Of tblCreditNoteD)
        Get
            Return GetCollection(Of tblCreditNoteD)("tblCreditNoteDs")
        End Get
    End Property
    <Association("tblDebtNoteDs-tblSector")> _
    Public ReadOnly Property tblDebtNoteDs() As XPCollection(Of tblDebtNoteD)
        Get
            Return GetCollection(Of tblDebtNoteD)("tblDebtNoteDs")
        End Get
    End Property
    <Association("tblJournalVoucherDs-tblSector")> _
    Public ReadOnly Property tblJournalVoucherDs() As XPCollection(Of tblJournalVoucherD)
        Get
            Return GetCollection(Of tblJournalVoucherD)("tblJournalVoucherDs")
        End Get
    End Property
    <Association("tblBankVoucherDs-tblSector")> _
               Public ReadOnly Property tblBankVoucherDs() As XPCollection(Of tblBankVoucherD)
        Get
            Return GetCollection(Of tblBankVoucherD)("tblBankVoucherDs")
        End Get
    End Property
    <Association("tblReceiptHs-tblSector")> _
    Public ReadOnly Property tblReceiptHs() As XPCollection(Of tblReceiptH)
        Get
            Return GetCollection(Of tblReceiptH)("tblReceiptHs")
        End Get
    End Property
    Private changeHistory As XPCollection(Of AuditDataItemPersistent)
    ''' <summary>
    ''' The audit trail is loaded on first access, and the same collection is returned for this
    ''' object afterwards.
    ''' </summary>
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property

    <Association("tblOtherSubAccounts-tblSector")> _
   Public ReadOnly Property tblOtherSubAccounts() As XPCollection(Of tblOtherSubAccount)
        Get
            Return GetCollection(Of tblOtherSubAccount)("tblOtherSubAccounts")
        End Get
    End Property

    Dim _exceedFreeBalance As Boolean
    Public Property ExceedFreeBalance As Boolean
        Get
            Return _exceedFreeBalance
        End Get
        Set(value As Boolean)
            SetPropertyValue("ExceedFreeBalance", _exceedFreeBalance, value)
        End Set
    End Property

    Dim _calculateFreeBalance As Boolean
    Public Property CalculateFreeBalance As Boolean
        Get
            Return _calculateFreeBalance
        End Get
        Set(value As Boolean)
            SetPropertyValue("CalculateFreeBalance", _calculateFreeBalance, value)
        End Set
    End Property

    ''' <summary>
    ''' Collection end of tblSectorAccount.tblSector.
    ''' </summary>
    <Association("SectorAccounts-tblSector")> _
    Public ReadOnly Property SectorAccounts() As XPCollection(Of tblSectorAccount)
        Get
            Return GetCollection(Of tblSectorAccount)("SectorAccounts")
        End Get
    End Property

        
End Class
<DefaultClassOptions()> _
  Partial Public Class tblMainSector
    Inherits BasicDefinitionObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
        ' If Not IsLoading Then
        '    It is now OK to place your initialization code here.
        ' End If
        ' or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub
    ''' <summary>
    ''' Numbering works as in tblSector: the next serial after the highest stored main sector.
    ''' If the highest is 5, this one gets 6.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.
        Me.SerialNo = 1 + Me.Session.Evaluate(GetType(tblMainSector), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub
    ''' <summary>
    ''' The serial is renumbered at save only for new main sectors, and only when some are
    ''' already stored. Otherwise the provisional value stays.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) Then
            If Session.Evaluate(GetType(tblMainSector), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                Me.SerialNo = 1 + Session.Evaluate(GetType(tblMainSector), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
    End Sub
End Class
