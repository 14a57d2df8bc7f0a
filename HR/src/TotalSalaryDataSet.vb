Partial Class TotalSalaryDataSet

    Partial Public Class TestSPDataTable
    End Class

End Class
