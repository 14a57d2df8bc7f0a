' Finds the highest SerialNo currently stored for one voucher header type, picked by this object's
' own SerialNo code. SerialNo, VoucherType and InitialCounter are stored XPO values written
' through SetPropertyValue. CurrentCounter has no setter and runs an aggregate query against the
' object's Session every time it is read. The header table is chosen from SerialNo alone, so
' VoucherType has no effect on which table is queried.
Imports Microsoft.VisualBasic
Imports System

Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports System.ComponentModel


<DefaultClassOptions> _
Public Class tblCounter
    Inherits DevExpress.Persistent.BaseImpl.BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Dim _initialCounter As Long
    ''' <summary>
    ''' Holds the last result of CurrentCounter. If SerialNo matches no Case, the getter returns
    ''' this earlier value, which is 0 before any query has run on this instance.
    ''' </summary>
    Dim _currentCounter As Long
    Dim _voucherType As String
    Dim _serialNo As Long

    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property


    Public Property VoucherType() As String
        Get
            Return _voucherType
        End Get
        Set(ByVal value As String)
            SetPropertyValue("VoucherType", _voucherType, value)
        End Set
    End Property


    Public Property InitialCounter() As Long
        Get
            Return _initialCounter
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("InitialCounter", _initialCounter, value)
        End Set
    End Property

    ''' <summary>
    ''' Every read calls Session.Evaluate again. Reading it several times repeats the query each
    ''' time.
    ''' </summary>
    Public ReadOnly Property CurrentCounter() As Long
        Get

            ' Codes 1 to 7 and 9 each select one header type; 8 and every other value fall
            ' through. For example, with SerialNo = 3 the query runs over tblReceiptH, and a
            ' highest receipt SerialNo of 57 makes this property return 57.
            Select Case SerialNo

                Case 1
                    ' Each branch takes MAX(SerialNo) over the rows whose SerialNo is at least 0,
                    ' so negative serials never count. If the aggregate comes back as Nothing,
                    ' CLng turns it into 0.
                    _currentCounter = CLng(Session.Evaluate(GetType(tblJournalVoucherH), CriteriaOperator.Parse("MAX(SerialNo)"), New BinaryOperator("SerialNo", 0, BinaryOperatorType.GreaterOrEqual)))

                Case 2
                    _currentCounter = CLng(Session.Evaluate(GetType(tblObligationsH), CriteriaOperator.Parse("MAX(SerialNo)"), New BinaryOperator("SerialNo", 0, BinaryOperatorType.GreaterOrEqual)))


                Case 3
                    _currentCounter = CLng(Session.Evaluate(GetType(tblReceiptH), CriteriaOperator.Parse("MAX(SerialNo)"), New BinaryOperator("SerialNo", 0, BinaryOperatorType.GreaterOrEqual)))



                Case 4
                    _currentCounter = CLng(Session.Evaluate(GetType(tblPaymentH), CriteriaOperator.Parse("MAX(SerialNo)"), New BinaryOperator("SerialNo", 0, BinaryOperatorType.GreaterOrEqual)))


                Case 5
                    _currentCounter = CLng(Session.Evaluate(GetType(tblBankVoucherH), CriteriaOperator.Parse("MAX(SerialNo)"), New BinaryOperator("SerialNo", 0, BinaryOperatorType.GreaterOrEqual)))


                Case 6
                    _currentCounter = CLng(Session.Evaluate(GetType(tblDebtNoteH), CriteriaOperator.Parse("MAX(SerialNo)"), New BinaryOperator("SerialNo", 0, BinaryOperatorType.GreaterOrEqual)))


                Case 7
                    _currentCounter = CLng(Session.Evaluate(GetType(tblCreditNoteH), CriteriaOperator.Parse("MAX(SerialNo)"), New BinaryOperator("SerialNo", 0, BinaryOperatorType.GreaterOrEqual)))


                Case 9
                    _currentCounter = CLng(Session.Evaluate(GetType(tblSalesInvoiceH), CriteriaOperator.Parse("MAX(SerialNo)"), New BinaryOperator("SerialNo", 0, BinaryOperatorType.GreaterOrEqual)))

            End Select


            Return _currentCounter

        End Get

    End Property



End Class
