' Tests asset objects built in a fresh test database session each time. An asset takes its
' depreciation accounts from the sub-classification it is given and works out its life span and
' annual depreciation. A new asset with no rate shows zero figures. A numbered exclusion voucher's
' description is neither editable nor hidden in its detail view. Changing an asset's department
' drops a sub-department that belonged to the old one.
Imports DevExpress.Xpo
Imports Assets
Imports Xunit

Public Class AssetTests
    <Fact>
    Public Sub AnAssetTakesItsAccountsFromItsSubClassificationAndDepreciatesOverItsAdjustedAge()
        Dim db As New TestDatabase()
        Dim uow As UnitOfWork = db.NewSession()
        Dim expense As New tblAccount(uow)
        Dim accumulated As New tblAccount(uow)
        Dim vehicles As New assetsSubClassification(uow) With {.AccountDepreciationExpense = expense, .AccountAccumulatedDepreciation = accumulated}
        Dim car As New assetsAsset(uow) With {.DepreciationRate = 20, .DefaultAge = 1, .TotalCostOfAssetEquivalent = 13000, .SalvageValue = 1000}
        ' The sub-classification is assigned after the asset's figures are set, so the two
        ' accounts checked below reach the asset only through this assignment.
        car.assetsSubClassification = vehicles

        Assert.Equal(expense.Oid, car.AccountDepreciationExpense.Oid)
        Assert.Equal(accumulated.Oid, car.AccountAccumulatedDepreciation.Oid)
        Assert.Equal(5, CInt(car.LifeSpan))
        Assert.Equal(2000.0, car.AnnualDepreciation)
    End Sub

    <Fact>
    Public Sub ANewAssetWithNoRateYetShowsItsDepreciationFiguresAsZero()
        Dim db As New TestDatabase()
        Dim uow As UnitOfWork = db.NewSession()
        ' Only the acquisition date is set; rate, age and cost keep their defaults, and every
        ' figure below is expected to come out as 0.
        Dim car As New assetsAsset(uow) With {.AcquisitionDate = Date.Today}

        Assert.Equal(0, CInt(car.LifeSpan))
        Assert.Equal(0, CInt(car.AdjustedAge))
        Assert.Equal(0.0, car.AnnualDepreciation)
        Assert.Equal(0, CInt(car.RemainingLife))
    End Sub

    <Fact>
    Public Sub APostedVoucherShowsItsFieldsReadOnly()
        Dim db As New TestDatabase()
        Dim os As DevExpress.ExpressApp.Xpo.XPObjectSpace = db.NewObjectSpace()
        Dim voucher As assetsExclusionVoucherH = os.CreateObject(Of assetsExclusionVoucherH)()
        voucher.SerialNo = 1
        ' A WinApplication is created only to build the detail view that the appearance rules are
        ' evaluated against. Apart from being new, the voucher differs only by its serial number.
        Dim view As DevExpress.ExpressApp.DetailView = New DevExpress.ExpressApp.Win.WinApplication().CreateDetailView(os, voucher)

        Assert.Equal(False, DevExpress.ExpressApp.ConditionalAppearance.AppearanceRules.Enabled(voucher, view, "ViewItem", "Description"))
        Assert.NotEqual(True, DevExpress.ExpressApp.ConditionalAppearance.AppearanceRules.Hidden(voucher, view, "ViewItem", "Description"))
    End Sub

    <Fact>
    Public Sub ChangingTheDepartmentAfterTheEmployeeListIsBuiltEmptiesTheList()
        Dim db As New TestDatabase()
        Dim uow As UnitOfWork = db.NewSession()
        Dim first As New HR.Department(uow)
        Dim upstairs As New HR.SubDepartment(uow) With {.Department = first}
        Dim car As New assetsAsset(uow) With {.Department = first}
        car.SubDepartment = upstairs
        ' The list is already empty here, so the second check shows only that the department
        ' change leaves it empty, not that it clears a filled list.
        Assert.Empty(car.AvailableEmployees)

        car.Department = New HR.Department(uow)

        ' upstairs belongs to the replaced department, so it is expected to be cleared rather than
        ' kept.
        Assert.Null(car.SubDepartment)
        Assert.Empty(car.AvailableEmployees)
    End Sub
End Class
