Partial Class TrasnportVoucherDataSet
End Class
