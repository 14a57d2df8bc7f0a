' Two actions on an employee view move an employee along the salary scale and keep a history of
' promotion rows. PromotEmployee_Execute checks that the employee can still be promoted and closes
' every open EmployeePromotion row. It then moves the employee to the next degree (ScaleD) in the
' current header (ScaleH), or to degree 1 of another header, where it may add a continuous
' allowance. Last, it inserts a promotion row for the new position. UpdatePromotion_Execute closes
' open rows and inserts a row for the employee's current scale without moving it. Both edit the
' view's object space and save everything in one CommitChanges at the end.
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Persistent.Base
Imports System.Linq
Imports FundAccountingSys.Module
Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB
Imports DevExpress.Data.Filtering


Partial Public Class Promotion
    Inherits DevExpress.ExpressApp.ViewController
    ''' <summary>
    ''' Builds the designer components and registers their actions, so PromotEmployee and
    ''' UpdatePromotion exist before OnActivated sets whether they are enabled.
    ''' </summary>
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1822:MarkMembersAsStatic")> _
    Sub New()
        InitializeComponent()
        RegisterActions(components)
    End Sub

    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        ' On the in-memory store the check is skipped, so the "Status" item is never set and both
        ' actions keep their default enabled state.
        If Application.ConnectionString <> "XpoProvider=InMemoryDataStoreProvider;" Then
            CheckPermissionForActions()
        End If
    End Sub
    Private Sub CheckPermissionForActions()
        Dim role As ExtendedSecurityRole

        ' Both actions start disabled under the "Status" key. They are enabled again only if one
        ' role of the current user is supervisor or administrative, and one matching role is
        ' enough, hence Exit For.
        PromotEmployee.Enabled.SetItemValue("Status", False)
        UpdatePromotion.Enabled.SetItemValue("Status", False)

        For Each role In SecuritySystem.CurrentUser.Roles
            If role.IsSupervisor = True Or role.IsAdministrative = True Then

                PromotEmployee.Enabled.SetItemValue("Status", True)
                UpdatePromotion.Enabled.SetItemValue("Status", True)

                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Promotes the current HrEmployee one step. It refuses when no step is left, closes open
    ''' promotions, moves the scale, adds an allowance when the header changes, inserts the new
    ''' promotion and commits.
    ''' </summary>
    Private Sub PromotEmployee_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles PromotEmployee.Execute
        Dim loginUser As SecuritySystemUser
        Dim employee As HrEmployee
        Dim empPromotion As EmployeePromotion
        Dim maxScaleDSerial As Integer
        Dim employeePromotionCollection As CollectionSource
        Dim scaleDCollection As CollectionSource
        ' Audit fields below are stamped with the current user, loaded in this object space.
        loginUser = ObjectSpace.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)

        employee = CType(View.CurrentObject, HrEmployee)

        ' Highest degree serial in the employee's current header, read with raw SQL. The join on
        ' Oid brings in the BasicDefinitionObject row that shares the ScaleD key.
        maxScaleDSerial = CType(employee.Session.ExecuteScalar("select MAX(SerialNo) from ScaleD inner join BasicDefinitionObject on ScaleD.Oid = BasicDefinitionObject.Oid where ScaleH = @p0", New QueryParameterCollection(New OperandValue(employee.ScaleH.Oid))), Integer)

        ' Refused at the last degree of header 1, for example degree 7 of 7. Header 1 is treated
        ' as the top because header changes move to a lower header serial. Also refused when
        ' StopPromotion is StopPromoteYears. VB And and Or evaluate both sides.
        If (employee.ScaleH.SerialNo = 1 And employee.ScaleD.SerialNo = maxScaleDSerial) Or employee.StopPromotion = HrEmployee.StopPromotionList.StopPromoteYears Then

            DevExpress.XtraEditors.XtraMessageBox.Show(DevExpress.ExpressApp.Utils.CaptionHelper.GetLocalizedText("Messages", "CantPromot"))
            Exit Sub

        End If

        '1-Get Employee Promotions
        employeePromotionCollection = New CollectionSource(ObjectSpace, GetType(EmployeePromotion))
        employeePromotionCollection.BeginUpdateCriteria()
        ' The filter keyed "EmployeePromotion" limits the list to this employee's rows, and
        ' Begin/EndUpdateCriteria apply it once.
        employeePromotionCollection.Criteria.Add("EmployeePromotion", New BinaryOperator("HrEmployee", employee))
        employeePromotionCollection.EndUpdateCriteria()


        '2-Stop Employee Promotions
        For Each empPromotion In employeePromotionCollection.List

            '3-Check IsStop
            If empPromotion.IsStop = False Then

                ' Every still-open promotion is closed with today's date, so after the insert
                ' below only the new row is open.
                empPromotion.IsStop = True
                empPromotion.StoppingDate = Date.Now
                empPromotion.LUUser = loginUser
                empPromotion.LUDate = Date.Now
            End If

        Next



        employeePromotionCollection.Dispose()

        'Insert Allowance D
        'If Is New Scale H ?
        scaleDCollection = New CollectionSource(ObjectSpace, GetType(ScaleD))
        scaleDCollection.BeginUpdateCriteria()
        ' Finds degrees above the current one in the same header. If there are none, the employee
        ' is at the header's last degree and must change header. Otherwise the next degree is
        ' taken.
        scaleDCollection.Criteria.Add("ScaleD", New BinaryOperator("ScaleH", employee.ScaleH) And CriteriaOperator.Parse("SerialNo > " & employee.ScaleD.SerialNo))
        scaleDCollection.EndUpdateCriteria()

        If scaleDCollection.List.Count = 0 Then
            ' With StopPromoteDegrees the header change is skipped and the scale stays as it is,
            ' but a new promotion row is still inserted below.
            If employee.StopPromotion <> HrEmployee.StopPromotionList.StopPromoteDegrees Then
                ' The new header is the one in the same cadre whose serial is one lower, entered
                ' at degree 1. For example, header 3 at its last degree becomes header 2, degree
                ' 1.
                Dim newScaleH As ScaleH = ObjectSpace.FindObject(Of ScaleH)(New BinaryOperator("SerialNo", employee.ScaleH.SerialNo - 1) And New BinaryOperator("Cadre", employee.Cadre))
                employee.ScaleH = newScaleH
                Dim newScaleD As ScaleD = ObjectSpace.FindObject(Of ScaleD)(New BinaryOperator("SerialNo", 1) And New BinaryOperator("ScaleH", newScaleH))
                employee.ScaleD = newScaleD
                'insert Allowance D
                Dim allowanceDetails As AllowanceD = employee.Cadre.AllowanceDetails
                Dim allowanceHeader As AllowanceH = employee.Cadre.AllowanceHeader

                ' If the cadre lacks either allowance definition, a message is shown and no
                ' allowance row is made. The promotion itself still goes on and is committed.
                If IsNothing(allowanceDetails) Or IsNothing(allowanceHeader) Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(DevExpress.ExpressApp.Utils.CaptionHelper.GetLocalizedText("Messages", "MustSelectAllowanceDegree"))
                Else
                    'Insert Allowance Degree
                    Dim allowanceDegree As EmployeeContinuousAllowance = ObjectSpace.CreateObject(Of EmployeeContinuousAllowance)()

                    allowanceDegree.HrEmployee = employee

                    ' The criteria is an empty And, so the maximum covers every
                    ' EmployeeContinuousAllowance row. For example, a maximum of 41 gives 42.
                    allowanceDegree.SerialNo = 1 + allowanceDegree.Session.Evaluate(GetType(EmployeeContinuousAllowance), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())

                    ' The header first: setting it clears the detail (EmployeeContinuousAllowance.OnChanged), so
                    ' the detail given before it was lost.
                    allowanceDegree.AllowanceH = allowanceHeader
                    allowanceDegree.AllowanceD = allowanceDetails
                    ' Rate, type, currency and tax status come from the cadre's allowance detail,
                    ' while AllowanceValue comes from the new header.
                    allowanceDegree.AllowanceRate = allowanceDetails.AllowanceRate
                    allowanceDegree.AllowanceType = CType(allowanceDetails.AllowanceType, EmployeeContinuousAllowance.AllowanceTypeList)
                    allowanceDegree.AllowanceValue = newScaleH.AllowanceValue
                    allowanceDegree.Currency = allowanceDetails.Currency
                    allowanceDegree.CurrencyName = allowanceDetails.Currency.NativeName
                    allowanceDegree.CurrencyNo = allowanceDetails.Currency.SerialNo
                    allowanceDegree.CurrencyRate = allowanceDetails.Currency.HrCurrencyRate
                    allowanceDegree.StartingDate = Date.Now
                    allowanceDegree.Cadre = employee.Cadre
                    allowanceDegree.TaxStatus = CType(allowanceDetails.TaxStatus, EmployeeContinuousAllowance.TaxStatusList)

                    allowanceDegree.LUUser = loginUser
                    allowanceDegree.CRUser = loginUser
                    allowanceDegree.LUDate = Date.Now
                    allowanceDegree.CRDate = Date.Now
                End If
            End If
        Else
            ' Takes the degree whose serial is exactly one higher in the same header, for example
            ' degree 4 becomes 5.
            Dim nextScaleD As ScaleD = ObjectSpace.FindObject(Of ScaleD)(New BinaryOperator("SerialNo", employee.ScaleD.SerialNo + 1) And New BinaryOperator("ScaleH", employee.ScaleH))
            employee.ScaleD = nextScaleD
        End If

        scaleDCollection.Dispose()

        '4-Insert New Promotion for Employee
        empPromotion = ObjectSpace.CreateObject(Of EmployeePromotion)()
        ' The serial is one above this employee's highest promotion serial, and ISNULL counts rows
        ' with a null serial as 0.
        empPromotion.SerialNo = 1 + empPromotion.Session.ExecuteScalar("select Max(ISNULL(SerialNo,0)) from EmployeePromotion where HrEmployee = @p0", New QueryParameterCollection(New OperandValue(employee.Oid)))
        empPromotion.Cadre = employee.Cadre
        ' Copies the employee's scale after the move above, so the row records the promoted
        ' position.
        empPromotion.ScaleH = employee.ScaleH
        empPromotion.ScaleD = employee.ScaleD
        empPromotion.HrEmployee = employee
        empPromotion.StartingDate = Date.Now
        empPromotion.LUUser = loginUser
        empPromotion.CRUser = loginUser
        empPromotion.LUDate = Date.Now
        empPromotion.CRDate = Date.Now

        employee.LUUser = loginUser
        employee.LUDate = Date.Now

        ' One commit saves the closed rows, the employee's new scale, any allowance and the new
        ' promotion together. Refresh then reloads the view's objects.
        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()

    End Sub

    ''' <summary>
    ''' Records the employee's current scale again as a fresh promotion without moving it. It closes
    ''' open rows and inserts one copying Cadre, ScaleH and ScaleD.
    ''' </summary>
    Private Sub UpdatePromotion_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles UpdatePromotion.Execute
        Dim loginUser As SecuritySystemUser
        Dim employee As HrEmployee
        Dim empPromotion As EmployeePromotion
        Dim employeePromotionCollection As CollectionSource
        Dim employeePromotionCollectionAfterDelete As CollectionSource
        Dim arrayOfEmployeePromotion() As Integer
        Dim index As Integer

        loginUser = ObjectSpace.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)

        employee = CType(View.CurrentObject, HrEmployee)


        '1-Get Employee Promotions
        employeePromotionCollection = New CollectionSource(ObjectSpace, GetType(EmployeePromotion))
        employeePromotionCollection.BeginUpdateCriteria()
        employeePromotionCollection.Criteria.Add("EmployeePromotion", New BinaryOperator("HrEmployee", employee))
        employeePromotionCollection.EndUpdateCriteria()


        '2-Stop Employee Promotions
        For Each employeePromotionBefore As EmployeePromotion In employeePromotionCollection.List

            '3-Check IsStop
            If employeePromotionBefore.IsStop = False Then
                employeePromotionBefore.IsStop = True
                employeePromotionBefore.StoppingDate = Date.Now
                employeePromotionBefore.LUUser = loginUser
                employeePromotionBefore.LUDate = Date.Now
            End If
        Next


        employeePromotionCollection.Dispose()

        '4-Insert New Promotion for Employee

        '5-Get all Employee Promotion

        empPromotion = ObjectSpace.CreateObject(Of EmployeePromotion)()
        employeePromotionCollectionAfterDelete = New CollectionSource(ObjectSpace, GetType(EmployeePromotion))


        ReDim arrayOfEmployeePromotion(employeePromotionCollectionAfterDelete.List.Count)
        index = 0


        '6-Put Serial of Employee Promotion in the array of Employee Promotions
        For Each employeePromotionAfterDelete As EmployeePromotion In employeePromotionCollectionAfterDelete.List
            arrayOfEmployeePromotion(index) = CInt(employeePromotionAfterDelete.SerialNo)
            index += 1
        Next

        '7-To Increase Serial of Employee Promotion  
        employeePromotionCollectionAfterDelete.Dispose()
        ' One above the highest SerialNo among this employee's promotions, for example 5 gives 6.
        empPromotion.SerialNo = 1 + empPromotion.Session.Evaluate(GetType(EmployeePromotion), CriteriaOperator.Parse("MAX(SerialNo)"), New BinaryOperator("HrEmployee", employee))

        empPromotion.Cadre = employee.Cadre
        empPromotion.ScaleH = employee.ScaleH
        empPromotion.ScaleD = employee.ScaleD
        empPromotion.HrEmployee = employee
        empPromotion.StartingDate = Date.Now
        empPromotion.LUUser = loginUser
        empPromotion.CRUser = loginUser
        empPromotion.LUDate = Date.Now
        empPromotion.CRDate = Date.Now

        employee.LUUser = loginUser
        employee.LUDate = Date.Now
        ' Saves the closed rows, the new promotion and the employee's audit fields in one commit,
        ' then reloads.
        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()

    End Sub

End Class
