Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.Xpo

''' <summary>
''' Persistent class with no members beyond the BaseObject key.
''' </summary>
<DefaultClassOptions()> Public Class ForeignCurrencyValuationJournal
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

End Class
