''' <summary>
''' Keeps process-wide values in public shared fields, one copy that every caller reads and
''' overwrites.
''' </summary>
Public Class GlobalVars
    Public Shared CalcBalance As Boolean = False
    Public Shared pathes_Renamed As New List(Of String)
    Public Shared PopupSelectedcheque As tblCheques
    Public Shared PayMethod As tblPaymentMethod

End Class
