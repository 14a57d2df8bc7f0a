Partial Class OtherSubAccountDS
End Class
