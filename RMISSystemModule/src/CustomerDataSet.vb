Partial Class CustomerDataSet
End Class
