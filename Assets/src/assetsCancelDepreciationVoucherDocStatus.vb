Imports Microsoft.VisualBasic
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl

''' <summary>
''' A status entry of a cancel-depreciation voucher. Its only field is the voucher it belongs to,
''' which the approval history lists the entries by.
''' </summary>
<DefaultClassOptions()> _
Public Class assetsCancelDepreciationVoucherDocStatus
    Inherits BaseObject ' Inherit from a different class to provide a custom primary key, concurrency and deletion behavior, etc. (http://documentation.devexpress.com/#Xaf/CustomDocument3146).
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Dim _assetsCancelDepreciationVoucherH As assetsCancelDepreciationVoucherH
    Public Property assetsCancelDepreciationVoucherH() As assetsCancelDepreciationVoucherH
        Get
            Return _assetsCancelDepreciationVoucherH
        End Get
        Set(ByVal value As assetsCancelDepreciationVoucherH)
            SetPropertyValue(Of assetsCancelDepreciationVoucherH)("assetsCancelDepreciationVoucherH", _assetsCancelDepreciationVoucherH, value)
        End Set
    End Property
End Class
