' Adds and updates continuous allowance rows for employees, based on the allowance detail shown in
' the current view. Permissions are checked when the controller activates, and all three actions
' stay disabled unless the user holds a supervisor or administrative role. The add-to-all action
' loops over every employee and calls HasActiveAllowance for each one to avoid duplicates. It
' creates rows for matching employees, with serial numbers that continue from the highest serial
' already stored. The edit action copies the detail's current values onto every row already linked
' to it. Created or changed rows stay in the ObjectSpace until it is committed.
Imports FundAccountingSys.Module
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Validation
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.Data.Filtering
Public Class AddAllowanceForAllEmployees

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        RegisterActions(components)
        ' Target required Views (via the TargetXXX properties) and create their Actions.
    End Sub
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        ' Permission checks run only when the application is not using the in-memory XPO provider,
        ' so with that provider the actions keep whatever enabled state they already have.
        If Not Me.Application.ConnectionString = "XpoProvider=InMemoryDataStoreProvider;" Then
            CheckPermissionForActions()
        End If
        ' Perform various tasks depending on the target View.
    End Sub
    ''' <summary>
    ''' Each action is first disabled under the "Status" key and then re-enabled as soon as any role
    ''' of the current user is supervisor or administrative. An action with any false item in its
    ''' Enabled list stays disabled.
    ''' </summary>
    Private Sub CheckPermissionForActions()
        AddAllowanceToAll.Enabled.SetItemValue("Status", False)
        AddAllowanceToSelectedEmployees.Enabled.SetItemValue("Status", False)
        EditForAllEmployees.Enabled.SetItemValue("Status", False)
        For Each r As ExtendedSecurityRole In SecuritySystem.CurrentUser.Roles
            If r.IsSupervisor Or r.IsAdministrative Then
                AddAllowanceToAll.Enabled.SetItemValue("Status", True)
                AddAllowanceToSelectedEmployees.Enabled.SetItemValue("Status", True)
                EditForAllEmployees.Enabled.SetItemValue("Status", True)
                Exit For
            End If
        Next
    End Sub
    Private Sub AddAllowanceToAll_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles AddAllowanceToAll.Execute
        ' The current object must be an AllowanceD, and its AllowanceH header supplies the cadre
        ' that employees are matched against.
        Dim CurrentAllowance As AllowanceD = CType(View.CurrentObject, AllowanceD)
        Dim CurrentAllowanceH As AllowanceH = CurrentAllowance.AllowanceH
        Dim employees As CollectionSource = New CollectionSource(ObjectSpace, GetType(HrEmployee))
        ' New rows are stamped with the current user.
        Dim currentUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser = ObjectSpace.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Dim employeeAllowances As CollectionSource = New CollectionSource(ObjectSpace, GetType(EmployeeContinuousAllowance))
        'get max serial no for counting 
        Dim i As Integer = 0
        ' A VB array declared with upper bound Count holds Count+1 elements, so one element is
        ' always left at 0. For serials 3 and 7 the array is {3,7,0} and Max is 7, and with no
        ' rows at all Max is 0, so numbering starts at 1.
        Dim newArray(employeeAllowances.List.Count) As Integer
        For Each ec As EmployeeContinuousAllowance In employeeAllowances.List
            newArray(i) = ec.SerialNo
            i = i + 1
        Next
        Dim MaxId As Integer = newArray.Max
        For Each h As HrEmployee In employees.List
            If h.JobStatus = HrEmployee.JobStatusList.AtWork Then
                ' Because VB's And does not short-circuit, HasActiveAllowance runs its query even
                ' for employees without a cadre.
                If Not HasActiveAllowance(h.SerialNo, h, CurrentAllowance) And Not IsNothing(h.Cadre) Then

                    ' CurrentAllowanceH.Cadre is dereferenced here, so the header needs a cadre
                    ' whenever an eligible employee reaches this test.
                    If h.Cadre.Oid = CurrentAllowanceH.Cadre.Oid And h.SalaryType = HrEmployee.SalaryTypeList.BasedOnCadre Then
                        ' Each new row takes the next serial, so with MaxId 7 and two matching
                        ' employees the new rows get 8 and 9.
                        MaxId = MaxId + 1
                        ' The object is only created in the ObjectSpace, and nothing here commits
                        ' it.
                        Dim _EmployeeContinuousAllowance As EmployeeContinuousAllowance = ObjectSpace.CreateObject(Of EmployeeContinuousAllowance)()
                        _EmployeeContinuousAllowance.SerialNo = MaxId
                        _EmployeeContinuousAllowance.HrEmployee = h
                        _EmployeeContinuousAllowance.AllowanceH = CurrentAllowanceH
                        _EmployeeContinuousAllowance.AllowanceD = CurrentAllowance
                        _EmployeeContinuousAllowance.Cadre = h.Cadre
                        '---------------------------------------------------------------------------------------------
                        _EmployeeContinuousAllowance.Currency = CurrentAllowance.Currency
                        ' The currency name and rate are copied as values at creation time, so
                        ' they do not follow later currency changes unless the edit action is run.
                        _EmployeeContinuousAllowance.CurrencyName = CurrentAllowance.Currency.NativeName
                        _EmployeeContinuousAllowance.CurrencyRate = CurrentAllowance.Currency.HrCurrencyRate
                        _EmployeeContinuousAllowance.AllowanceRate = CurrentAllowance.AllowanceRate
                        _EmployeeContinuousAllowance.AllowanceValue = CurrentAllowance.AllowanceValue
                        ' These enum conversions go through the underlying numeric values, so each
                        ' detail enum must line up value for value with the matching
                        ' EmployeeContinuousAllowance list.
                        _EmployeeContinuousAllowance.AllowanceType = CType(CurrentAllowance.AllowanceType, EmployeeContinuousAllowance.AllowanceTypeList)
                        _EmployeeContinuousAllowance.TaxStatus = CType(CurrentAllowance.TaxStatus, EmployeeContinuousAllowance.TaxStatusList)
                        _EmployeeContinuousAllowance.ValueType = CType(CurrentAllowance.ValueType, EmployeeContinuousAllowance.ValueTypeList)
                        _EmployeeContinuousAllowance.RatioType = CType(CurrentAllowance.RatioType, EmployeeContinuousAllowance.RatioTypeList)
                        _EmployeeContinuousAllowance.NativeName = ""
                        _EmployeeContinuousAllowance.ForigenName = ""
                        _EmployeeContinuousAllowance.LUUser = currentUser
                        _EmployeeContinuousAllowance.CRUser = currentUser
                        _EmployeeContinuousAllowance.LUDate = DateTime.Now()
                        _EmployeeContinuousAllowance.CRDate = DateTime.Now()

                    End If
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Loads the employee's continuous allowances by employee reference and returns True at the
    ''' first one that points to the same AllowanceD and is not stopped. Rows without an AllowanceD
    ''' are skipped, and stopped rows do not block a new one.
    ''' </summary>
    Private Function HasActiveAllowance(ByVal EmployeeId As Integer, ByVal HrEmployee As HrEmployee, ByVal AllowanceDetails As AllowanceD) As Boolean
        Dim newCollectionSource As CollectionSource
        newCollectionSource = New CollectionSource(ObjectSpace, GetType(EmployeeContinuousAllowance))
        newCollectionSource.BeginUpdateCriteria()
        newCollectionSource.Criteria.Add("HrEmployee", New BinaryOperator("HrEmployee", HrEmployee))
        newCollectionSource.EndUpdateCriteria()
        For Each item As EmployeeContinuousAllowance In newCollectionSource.List
            If Not IsNothing(item.AllowanceD) Then
                If item.AllowanceD.Oid = AllowanceDetails.Oid And item.IsStopped = False Then
                    Return True
                End If
            End If
        Next
        Return False
    End Function
    Private Sub AddAllowanceToSelectedEmployees_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles AddAllowanceToSelectedEmployees.Execute
        Dim CurrentAllowance As AllowanceD = CType(View.CurrentObject, AllowanceD)
        Dim CurrentAllowanceH As AllowanceH = CurrentAllowance.AllowanceH
    End Sub
    ''' <summary>
    ''' Re-applies the detail's current currency, rate, value and type settings to every existing
    ''' row linked to this detail. Names, creation fields and serials are left unchanged, and only
    ''' the last-update user and date are re-stamped.
    ''' </summary>
    Private Sub EditForAllEmployees_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles EditForAllEmployees.Execute
        Dim CurrentAllowance As AllowanceD = CType(View.CurrentObject, AllowanceD)
        Dim CurrentAllowanceH As AllowanceH = CurrentAllowance.AllowanceH
        Dim currentUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser = ObjectSpace.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Dim i As Integer = 0
        Dim employeeAllowances As CollectionSource = New CollectionSource(ObjectSpace, GetType(EmployeeContinuousAllowance))
        employeeAllowances.BeginUpdateCriteria()
        ' The filter is on the AllowanceD reference itself, so rows are updated whatever their
        ' employee or cadre.
        employeeAllowances.Criteria.Add("AllowanceD", New BinaryOperator("AllowanceD", CurrentAllowance))
        employeeAllowances.EndUpdateCriteria()



        For Each _EmployeeContinuousAllowance As EmployeeContinuousAllowance In employeeAllowances.List



            '---------------------------------------------------------------------------------------------
            _EmployeeContinuousAllowance.Currency = CurrentAllowance.Currency
            _EmployeeContinuousAllowance.CurrencyName = CurrentAllowance.Currency.NativeName
            _EmployeeContinuousAllowance.CurrencyRate = CurrentAllowance.Currency.HrCurrencyRate
            _EmployeeContinuousAllowance.AllowanceRate = CurrentAllowance.AllowanceRate
            _EmployeeContinuousAllowance.AllowanceValue = CurrentAllowance.AllowanceValue
            _EmployeeContinuousAllowance.AllowanceType = CType(CurrentAllowance.AllowanceType, EmployeeContinuousAllowance.AllowanceTypeList)
            _EmployeeContinuousAllowance.TaxStatus = CType(CurrentAllowance.TaxStatus, EmployeeContinuousAllowance.TaxStatusList)
            _EmployeeContinuousAllowance.ValueType = CType(CurrentAllowance.ValueType, EmployeeContinuousAllowance.ValueTypeList)
            _EmployeeContinuousAllowance.RatioType = CType(CurrentAllowance.RatioType, EmployeeContinuousAllowance.RatioTypeList)
            _EmployeeContinuousAllowance.LUUser = currentUser
            _EmployeeContinuousAllowance.LUDate = DateTime.Now()

        Next
    End Sub

End Class
