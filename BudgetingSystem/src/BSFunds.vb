Partial Class BSFunds
End Class
