' Groups enumerations for requests, receipt vouchers, invoices, customers, revenues, transfers,
' debit notes and voucher kinds. Each member has an explicit integer value. Most enums start at 1,
' while ReceiptVoucherType and InvoiceType start at 0, so their default value is a real member.
#Region "Folder1"
Public Enum RequestType
    حادث_سير = 1
    حادث_عمل = 2
    تأمين_صحي = 3
End Enum
Public Enum RequestStatus
    مرسلة = 1
    غير_مرسلة = 2
    راجعة = 3
End Enum

Public Enum ReceiptVoucherType
    سند_قبض_جباية = 0
    دفع_مسبق_شحن = 1
    دفع_مسبق_ديون = 2
    إيصال_نزلاء = 3
    دفعة_تحت_حساب = 4
    إيصال_طواريء = 5
    هيئة_عامة = 6
    كلية_التمريض = 7
    المانحين_المتبرعين = 8
    
End Enum

Public Enum InvoiceType
    فاتورة_جباية = 0
    In_Patient = 1
    Out_Patient = 2
    Members = 3
    Educational = 4
    دفع_مسبق = 5
    Donors = 6
End Enum

Public Enum CustomerTypeEnum
    مريض = 1
    جهة_تأمين = 2
    طالب = 3
    عضو = 4
    مانحين_متبرعين = 5
End Enum

Public Enum RevType
    مرضى = 1
    هيئة_عامة = 2
    كلية_التمريض = 3
    مانحين_متبرعين = 4
End Enum

Public Enum RevStatus
    دوري_شهري = 1
    دوري_سنوي = 2
    غير_دوري = 3
End Enum


Public Enum TransferType
    إشتراك_فقط = 1
    إشتراك_ومبالغ = 2
End Enum

Public Enum DebitNoteType
    الغاء_سند = 1
    شيك_راجع = 2
    توزيع_أرصدة = 3
    تعديل_قراءة_عداد = 4
    نقل_ملكية_إشتراك = 5
End Enum

''' <summary>
''' ReceiptVoucher is 3 here and in TransactionType, but they are separate enum types.
''' </summary>
Public Enum Voucher_Type
    Invoice = 1
    Agreement = 2
    ReceiptVoucher = 3
End Enum
#End Region
