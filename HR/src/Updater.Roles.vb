' Seeds the application's security data: one method creates three roles and a batch of
' type-permission objects, sets five access flags on each object it later links, and adds those
' objects to the roles. Data moves in four passes over the same local variables: create the
' objects, set each TargetType, set the flags, then call TypePermissions.Add. All objects come
' from the ObjectSpace that ModuleUpdater supplies, so they share one unit of work and are saved
' together. Only the final Add pass decides which role owns a permission, so a permission that is
' never added grants nothing.
Imports DevExpress.ExpressApp
Imports DevExpress.Xpo
Imports System.Reflection
Imports DevExpress.ExpressApp.Updating
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports FundAccountingSys.[Module]

Partial Public Class Updater
    Inherits DevExpress.ExpressApp.Updating.ModuleUpdater
#Region "Roles"
#Region "Sec"


    ''' <summary>
    ''' Seeds the three roles and every type permission they hold. Each call creates new objects
    ''' because nothing looks up an existing role by name, so a second run adds another "Employee
    ''' Role", "Supervisor Role" and "HR Role", each with its own permissions. One run attaches 86
    ''' permissions to the roles: 7 for employees, 7 for supervisors and 72 for HR. Nothing here
    ''' commits, so the objects reach the database only when ObjectSpace is committed.
    ''' </summary>
    Private Sub updateRole()
        ' No user is assigned to any of these roles here. Until users are given one of them, the
        ' rights below apply to nobody.
        Dim employeeRole As ExtendedSecurityRole = ObjectSpace.CreateObject(Of ExtendedSecurityRole)()
        ' Name is the only property set on each role here, so every other role setting keeps the
        ' value a new ExtendedSecurityRole starts with. The names are plain literals, so code that
        ' finds these roles by name must spell them exactly as written here.
        employeeRole.Name = "Employee Role"
        ' All three roles are created before any permission so that the Add calls at the end have
        ' their owners ready. Roles and permissions live in the same object space, so the links
        ' between them are saved along with them.
        Dim supervisorRole As ExtendedSecurityRole = ObjectSpace.CreateObject(Of ExtendedSecurityRole)()
        supervisorRole.Name = "Supervisor Role"
        ' The variable HR holds the HR role itself, not a business type. This role ends up with 72
        ' of the 86 permissions seeded here, against 7 each for the other two roles.
        Dim HR As ExtendedSecurityRole = ObjectSpace.CreateObject(Of ExtendedSecurityRole)()
        HR.Name = "HR Role"

        ' Variable numbers do not show which role a permission belongs to; only the
        ' TypePermissions.Add calls at the end decide that. Objects 1 and 3 to 8 go to the
        ' employee role.
        Dim SecuritySystemTypePermissionObject1 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        ' CreateObject registers each permission with the same ObjectSpace as the roles, so the
        ' same commit saves it and it needs no save call of its own. No object 2 is declared; the
        ' numbering skips that name.
        Dim SecuritySystemTypePermissionObject3 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim SecuritySystemTypePermissionObject4 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        ' Objects 3, 4 and 5 all withhold create, delete and navigate, and so do objects 7 and 8.
        Dim SecuritySystemTypePermissionObject5 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        ' Object 6 is the employee permission on EmployeeLoanH. It and object 1 are the only
        ' employee objects later given create, delete and navigate.
        Dim SecuritySystemTypePermissionObject6 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        ' Although it is declared with the employee group, SecuritySystemTypePermissionObject11 is
        ' added to the supervisor role, together with 9, 10 and c1 to c4.
        Dim SecuritySystemTypePermissionObject11 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()

        ' Objects 7 and 8 are declared after 11 but are employee permissions. Declaration order
        ' has no effect here, because each variable is used only by its own name and the
        ' CreateObject calls do not depend on one another.
        Dim SecuritySystemTypePermissionObject7 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim SecuritySystemTypePermissionObject8 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        ' Objects 9 and 10 open the supervisor set and mirror objects 1 and 3: 9 targets Vacation
        ' and 10 targets HrEmployee.
        Dim SecuritySystemTypePermissionObject9 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim SecuritySystemTypePermissionObject10 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()


        ' Every object from c5 on is added to the HR role; c1 to c4 belong to the supervisor role.
        Dim c1 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        ' c1 to c4 complete the supervisor set with Leave and the three loan types, mirroring
        ' employee objects 5 to 8.
        Dim c2 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c3 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c4 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        ' c5 is the first HR object. The c series skips c11, so the names c5 to c77 cover 73 minus
        ' 1, that is 72 objects, which matches the 72 HR Add calls below.
        Dim c5 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c6 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c7 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c8 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c9 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c10 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        ' c12 directly follows c10. The absent c11 shifts nothing, because every variable is
        ' referenced by its own name in all three later passes.
        Dim c12 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c13 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c14 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c15 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c16 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c17 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()

        Dim c18 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c19 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c20 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c21 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c22 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c23 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c24 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c25 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c26 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c27 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c28 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c29 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c30 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c31 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c32 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c33 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c34 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c35 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c36 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c37 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c38 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c39 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c40 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c41 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c42 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c43 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c44 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c45 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c46 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c47 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c48 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c49 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c50 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c51 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c52 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c53 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c54 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c55 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c56 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c57 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c58 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c59 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c60 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim c61 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        Dim unassignedPermission As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        ' c62 is the last object created in this block. c63 to c77 are created further down, next
        ' to their TargetType lines.
        Dim c62 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()


        ' TargetType ties a permission to exactly one business class, so covering seven types
        ' takes seven objects. The employee set spans vacations, employee records, leave and
        ' loans.
        SecuritySystemTypePermissionObject1.TargetType = GetType(Vacation)
        ' Object 3 is the employee permission on HrEmployee. Object 10 and c40 also target this
        ' class, for the supervisor and HR roles.
        SecuritySystemTypePermissionObject3.TargetType = GetType(HrEmployee)
        SecuritySystemTypePermissionObject4.TargetType = GetType(VacationType)
        SecuritySystemTypePermissionObject5.TargetType = GetType(Leave)

        ' EmployeeLoanH and EmployeeLoanD are separate classes with separate permission objects.
        ' That separation is what lets the flags below give the first full rights and the second
        ' reading only.
        SecuritySystemTypePermissionObject6.TargetType = GetType(EmployeeLoanH)
        SecuritySystemTypePermissionObject7.TargetType = GetType(EmployeeLoanD)
        SecuritySystemTypePermissionObject8.TargetType = GetType(LoanType)


        ' The supervisor role covers the same seven types as the employee block above, in the same
        ' order. It uses separate objects rather than sharing them, because a type permission has
        ' a single owner role: adding one object to a second role's TypePermissions would move it
        ' rather than share it.
        SecuritySystemTypePermissionObject9.TargetType = GetType(Vacation)
        ' Object 10 targets the same class as object 3 but is a distinct object, so its flags are
        ' set independently later.
        SecuritySystemTypePermissionObject10.TargetType = GetType(HrEmployee)
        SecuritySystemTypePermissionObject11.TargetType = GetType(VacationType)
        ' c1 is a supervisor permission, even though the c prefix otherwise marks HR objects.
        c1.TargetType = GetType(Leave)

        ' c2 to c4 repeat the employee loan group (EmployeeLoanH, EmployeeLoanD and LoanType), so
        ' supervisors get the same three loan rights that employees have.
        c2.TargetType = GetType(EmployeeLoanH)
        c3.TargetType = GetType(EmployeeLoanD)
        c4.TargetType = GetType(LoanType)
        ' c5 starts the HR list. It is mostly alphabetical by class name with a tbl prefix ignored
        ' (tblBank falls under B, tblCurrency at c19 under C); c60 and c61 break that order.
        c5.TargetType = GetType(Account)
        c6.TargetType = GetType(AllowanceD)
        c7.TargetType = GetType(AllowanceH)
        c8.TargetType = GetType(tblBank)
        c9.TargetType = GetType(BankAccount)
        c10.TargetType = GetType(BasicDefinition)
        c12.TargetType = GetType(BasicDefinitionObject)
        c13.TargetType = GetType(BonusesAndDeductionsKind)
        c14.TargetType = GetType(Cadre)
        c15.TargetType = GetType(CalendarTable)
        c16.TargetType = GetType(CityD)
        c17.TargetType = GetType(CityH)
        c18.TargetType = GetType(ClockData)
        c19.TargetType = GetType(tblCurrency)
        c20.TargetType = GetType(DefaultPage)
        c21.TargetType = GetType(Department)
        c22.TargetType = GetType(EmployeeBonusesAndDeductions)
        c23.TargetType = GetType(EmployeeChildren)
        c24.TargetType = GetType(EmployeeContinuousAllowance)
        c25.TargetType = GetType(EmployeeExperience)
        c26.TargetType = GetType(EmployeeLanguages)
        ' c27 and c28 give HR its own EmployeeLoanD and EmployeeLoanH permissions. The other two
        ' roles already hold permissions on these classes, but each role needs objects of its own.
        c27.TargetType = GetType(EmployeeLoanD)
        c28.TargetType = GetType(EmployeeLoanH)
        c29.TargetType = GetType(EmployeePlan)
        c30.TargetType = GetType(EmployeeProcedure)
        c31.TargetType = GetType(EmployeePromotion)
        c32.TargetType = GetType(EmployeeQualifications)
        c33.TargetType = GetType(EmployeeSalaryD)
        c34.TargetType = GetType(EmployeeSalaryH)
        c35.TargetType = GetType(EmployeeSalaryItem)
        c36.TargetType = GetType(EmployeesServices)
        c37.TargetType = GetType(EmployeeVacationBalance)
        c38.TargetType = GetType(GeneralSetting)
        c39.TargetType = GetType(HrBasicDefinitionObject)
        ' c40 is HR's HrEmployee permission. Across the three roles this type is read-only for
        ' employees, readable and writable for supervisors, and given all five rights here.
        c40.TargetType = GetType(HrEmployee)
        c41.TargetType = GetType(JobApplicationForm)
        c42.TargetType = GetType(JobTitle)
        ' c43 here and c45 below cover Leave and LoanType for HR. The other two roles may edit
        ' these types but not add or delete records, while HR may do both.
        c43.TargetType = GetType(Leave)
        c44.TargetType = GetType(LeaveGroup)
        c45.TargetType = GetType(LoanType)
        c46.TargetType = GetType(Major)
        c47.TargetType = GetType(Qualification)
        c48.TargetType = GetType(ReportData)
        c49.TargetType = GetType(RetirementEquation)
        c50.TargetType = GetType(SalaryItem)
        c51.TargetType = GetType(SalaryType)
        c52.TargetType = GetType(SavingFund)
        c53.TargetType = GetType(ScaleD)
        c54.TargetType = GetType(ScaleH)
        ' These entries target the security classes themselves. With the read-only rights set
        ' below, the HR role can view users and roles but cannot add, edit or delete them.
        c56.TargetType = GetType(SecuritySystemRole)
        c57.TargetType = GetType(SecuritySystemUser)
        c58.TargetType = GetType(SubDepartment)
        c59.TargetType = GetType(TaxLow)
        ' c60 targets tblAccount, a class distinct from Account at c5. The two get very different
        ' rights below.
        c60.TargetType = GetType(tblAccount)
        c61.TargetType = GetType(tblCurrency)
        ' c62 is the last object from the upper declaration block to receive a type.
        c62.TargetType = GetType(TempCreateEmployeePlan)
        ' Objects from c63 on are declared where their type is set. They still get their flags in
        ' the rights section and join the HR role in the Add list below.
        Dim c63 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        ' Declaring and typing c63 in one place still leaves two steps for it elsewhere: a flag
        ' block and an Add line. Leaving out the Add line would give HR no rights through this
        ' object.
        c63.TargetType = GetType(TempPlan)

        Dim c64 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        ' c64 targets TenureStatus. Like every object from c63 on, it later gets all five rights.
        c64.TargetType = GetType(TenureStatus)

        Dim c65 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()

        ' c65 and c66 target TestForPivot and TestObjectForBonus. They are granted the same full
        ' rights as the rest of this tail.
        c65.TargetType = GetType(TestForPivot)

        Dim c66 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        c66.TargetType = GetType(TestObjectForBonus)

        Dim c67 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        c67.TargetType = GetType(TimesEmployeeTable)

        Dim c68 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        c68.TargetType = GetType(TrainingCourse)

        Dim c69 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        c69.TargetType = GetType(TransactionType)

        Dim c70 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        ' c70 is the third permission object on Vacation, after employee object 1 and supervisor
        ' object 9. All three grant full rights, which makes Vacation and EmployeeLoanH the two
        ' types with full rights in every role.
        c70.TargetType = GetType(Vacation)

        Dim c71 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        c71.TargetType = GetType(VacationGroup)

        Dim c72 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        ' c72 is HR's VacationType permission. Employees and supervisors may only edit existing
        ' VacationType records, while HR may also add and delete them.
        c72.TargetType = GetType(VacationType)

        Dim c73 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        ' c73 and c74 give HR full rights on Voucher and VoucherDetail.
        c73.TargetType = GetType(Voucher)

        Dim c74 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        c74.TargetType = GetType(VoucherDetail)

        Dim c75 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        c75.TargetType = GetType(WorkingTable)

        Dim c76 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        c76.TargetType = GetType(WorkPeriod)

        Dim c77 As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
        ' c77 is the last permission object created. Its Add call is also the last statement of
        ' the method.
        c77.TargetType = GetType(YearlyAllowance)


        ' In both the employee and supervisor roles, Vacation and EmployeeLoanH get all five
        ' rights. Every other type in those two roles is either read-only or read and write.
        SecuritySystemTypePermissionObject1.AllowRead = True
        ' Every flag block that follows sets all five flags, including the False ones. As a
        ' result, no linked permission depends on the defaults a new
        ' SecuritySystemTypePermissionObject carries.
        SecuritySystemTypePermissionObject1.AllowCreate = True
        SecuritySystemTypePermissionObject1.AllowWrite = True
        SecuritySystemTypePermissionObject1.AllowDelete = True
        ' AllowNavigate governs whether the type's navigation item is offered to the role. Of the
        ' seven employee permissions, only this one and object 6 set it.
        SecuritySystemTypePermissionObject1.AllowNavigate = True

        ' This is read-only: employees can see HrEmployee records but cannot change, add or delete
        ' them, and navigation to the type is not granted. It is the one type whose rights differ
        ' from the supervisor role, which also allows writing to HrEmployee.
        SecuritySystemTypePermissionObject3.AllowRead = True
        SecuritySystemTypePermissionObject3.AllowCreate = False
        SecuritySystemTypePermissionObject3.AllowWrite = False
        SecuritySystemTypePermissionObject3.AllowDelete = False
        SecuritySystemTypePermissionObject3.AllowNavigate = False

        ' This grants write without create or delete. Existing VacationType records can be edited,
        ' but none can be added or removed under this role.
        SecuritySystemTypePermissionObject4.AllowRead = True
        SecuritySystemTypePermissionObject4.AllowCreate = False
        ' As an example, with read and write but not create, an employee may change a field on an
        ' existing VacationType and save it, but adding a new VacationType or deleting one is
        ' refused.
        SecuritySystemTypePermissionObject4.AllowWrite = True
        SecuritySystemTypePermissionObject4.AllowDelete = False
        SecuritySystemTypePermissionObject4.AllowNavigate = False

        ' Leave follows the same pattern as VacationType: existing records can be edited but not
        ' added or deleted, and the type gets no navigation right.
        SecuritySystemTypePermissionObject5.AllowRead = True
        ' Because AllowCreate is False, Leave records must be added under a role that allows it,
        ' such as HR through c43.
        SecuritySystemTypePermissionObject5.AllowCreate = False
        SecuritySystemTypePermissionObject5.AllowWrite = True
        SecuritySystemTypePermissionObject5.AllowDelete = False
        SecuritySystemTypePermissionObject5.AllowNavigate = False

        ' EmployeeLoanH gets full rights, while EmployeeLoanD below is read-only. Under this role
        ' alone, EmployeeLoanD records can be viewed but not added, edited or deleted.
        SecuritySystemTypePermissionObject6.AllowRead = True
        ' Object 6 sets the same five True flags as object 1.
        SecuritySystemTypePermissionObject6.AllowCreate = True
        SecuritySystemTypePermissionObject6.AllowWrite = True
        SecuritySystemTypePermissionObject6.AllowDelete = True
        SecuritySystemTypePermissionObject6.AllowNavigate = True

        SecuritySystemTypePermissionObject7.AllowRead = True
        ' Object 7 repeats object 3's pattern: only AllowRead is True.
        SecuritySystemTypePermissionObject7.AllowCreate = False
        SecuritySystemTypePermissionObject7.AllowWrite = False
        SecuritySystemTypePermissionObject7.AllowDelete = False
        SecuritySystemTypePermissionObject7.AllowNavigate = False

        ' LoanType is editable but cannot be added or deleted, matching VacationType and Leave.
        SecuritySystemTypePermissionObject8.AllowRead = True
        SecuritySystemTypePermissionObject8.AllowCreate = False
        ' Employees can change existing loan types but cannot add them. HR's c45 is the permission
        ' that allows adding.
        SecuritySystemTypePermissionObject8.AllowWrite = True
        SecuritySystemTypePermissionObject8.AllowDelete = False
        ' The employee set therefore has two types with full rights (Vacation and EmployeeLoanH),
        ' three with read and write, and two read-only (HrEmployee and EmployeeLoanD), which makes
        ' seven.
        SecuritySystemTypePermissionObject8.AllowNavigate = False

        ' Supervisor rights match the employee block type for type. The only exception is
        ' HrEmployee (SecuritySystemTypePermissionObject10), which here also allows writing.
        SecuritySystemTypePermissionObject9.AllowRead = True
        ' Object 9 copies object 1's Vacation flags exactly.
        SecuritySystemTypePermissionObject9.AllowCreate = True
        SecuritySystemTypePermissionObject9.AllowWrite = True
        SecuritySystemTypePermissionObject9.AllowDelete = True
        SecuritySystemTypePermissionObject9.AllowNavigate = True

        ' Setting AllowWrite to True is the only difference from the employee role's HrEmployee
        ' permission. Creating, deleting and navigating stay withheld.
        SecuritySystemTypePermissionObject10.AllowRead = True
        SecuritySystemTypePermissionObject10.AllowCreate = False
        SecuritySystemTypePermissionObject10.AllowWrite = True
        SecuritySystemTypePermissionObject10.AllowDelete = False
        SecuritySystemTypePermissionObject10.AllowNavigate = False

        ' Object 11 copies object 4: supervisors may edit VacationType records but may not add
        ' them, delete them or navigate to them.
        SecuritySystemTypePermissionObject11.AllowRead = True
        SecuritySystemTypePermissionObject11.AllowCreate = False
        SecuritySystemTypePermissionObject11.AllowWrite = True
        SecuritySystemTypePermissionObject11.AllowDelete = False
        SecuritySystemTypePermissionObject11.AllowNavigate = False


        ' c1 copies object 5's rights on Leave.
        c1.AllowRead = True
        c1.AllowCreate = False
        c1.AllowWrite = True
        c1.AllowDelete = False
        c1.AllowNavigate = False

        ' c2 copies object 6, which gives supervisors full rights on EmployeeLoanH.
        c2.AllowRead = True
        c2.AllowCreate = True
        c2.AllowWrite = True
        c2.AllowDelete = True
        c2.AllowNavigate = True

        ' EmployeeLoanD stays read-only here, as in the employee role, so supervisors cannot
        ' change it either.
        c3.AllowRead = True
        c3.AllowCreate = False
        c3.AllowWrite = False
        c3.AllowDelete = False
        c3.AllowNavigate = False

        ' c4 copies object 8's rights on LoanType. The supervisor set then has two types with full
        ' rights, four with read and write, and one read-only, which makes seven.
        c4.AllowRead = True
        c4.AllowCreate = False
        c4.AllowWrite = True
        c4.AllowDelete = False
        c4.AllowNavigate = False

        ' From here on every HR permission grants all five rights, except c60 (tblAccount), c56
        ' (SecuritySystemRole) and c57 (SecuritySystemUser), which are read-only. HR's types also
        ' include all seven types of the other two roles (Vacation,
        ' HrEmployee, VacationType, Leave, EmployeeLoanH, EmployeeLoanD and LoanType), each with
        ' full rights.
        c5.AllowRead = True
        ' c5 grants all five rights on Account.
        c5.AllowCreate = True
        c5.AllowWrite = True
        c5.AllowDelete = True
        c5.AllowNavigate = True

        c6.AllowRead = True
        c6.AllowCreate = True
        c6.AllowWrite = True
        c6.AllowDelete = True
        c6.AllowNavigate = True

        c7.AllowRead = True
        c7.AllowCreate = True
        c7.AllowWrite = True
        c7.AllowDelete = True
        c7.AllowNavigate = True

        c8.AllowRead = True
        c8.AllowCreate = True
        c8.AllowWrite = True
        c8.AllowDelete = True
        c8.AllowNavigate = True

        ' c9 gives full rights on BankAccount, and c8 just above does the same for tblBank.
        c9.AllowRead = True
        c9.AllowCreate = True
        c9.AllowWrite = True
        c9.AllowDelete = True
        c9.AllowNavigate = True

        c10.AllowRead = True
        c10.AllowCreate = True
        c10.AllowWrite = True
        c10.AllowDelete = True
        c10.AllowNavigate = True


        ' c12 directly follows c10 in the flag pass as well; no c11 exists.
        c12.AllowRead = True
        c12.AllowCreate = True
        c12.AllowWrite = True
        c12.AllowDelete = True
        c12.AllowNavigate = True

        c13.AllowRead = True
        c13.AllowCreate = True
        c13.AllowWrite = True
        c13.AllowDelete = True
        c13.AllowNavigate = True

        c14.AllowRead = True
        c14.AllowCreate = True
        c14.AllowWrite = True
        c14.AllowDelete = True
        c14.AllowNavigate = True

        c15.AllowRead = True
        c15.AllowCreate = True
        c15.AllowWrite = True
        c15.AllowDelete = True
        c15.AllowNavigate = True

        c16.AllowRead = True
        c16.AllowCreate = True
        c16.AllowWrite = True
        c16.AllowDelete = True
        c16.AllowNavigate = True

        c17.AllowRead = True
        c17.AllowCreate = True
        c17.AllowWrite = True
        c17.AllowDelete = True
        c17.AllowNavigate = True

        ' c18 grants full rights on ClockData, as does every block from c5 to c54.
        c18.AllowRead = True
        c18.AllowCreate = True
        c18.AllowWrite = True
        c18.AllowDelete = True
        c18.AllowNavigate = True

        c19.AllowRead = True
        c19.AllowCreate = True
        c19.AllowWrite = True
        c19.AllowDelete = True
        c19.AllowNavigate = True

        c20.AllowRead = True
        c20.AllowCreate = True
        c20.AllowWrite = True
        c20.AllowDelete = True
        c20.AllowNavigate = True

        ' c21 gives HR full rights on Department, and c58 does the same for SubDepartment.
        c21.AllowRead = True
        c21.AllowCreate = True
        c21.AllowWrite = True
        c21.AllowDelete = True
        c21.AllowNavigate = True

        c22.AllowRead = True
        c22.AllowCreate = True
        c22.AllowWrite = True
        c22.AllowDelete = True
        c22.AllowNavigate = True

        c23.AllowRead = True
        c23.AllowCreate = True
        c23.AllowWrite = True
        c23.AllowDelete = True
        c23.AllowNavigate = True

        c24.AllowRead = True
        c24.AllowCreate = True
        c24.AllowWrite = True
        c24.AllowDelete = True
        c24.AllowNavigate = True

        c25.AllowRead = True
        c25.AllowCreate = True
        c25.AllowWrite = True
        c25.AllowDelete = True
        c25.AllowNavigate = True

        c26.AllowRead = True
        c26.AllowCreate = True
        c26.AllowWrite = True
        c26.AllowDelete = True
        c26.AllowNavigate = True

        ' c27 gives HR create, write and delete on EmployeeLoanD, a type that both other roles can
        ' only read.
        c27.AllowRead = True
        c27.AllowCreate = True
        c27.AllowWrite = True
        c27.AllowDelete = True
        c27.AllowNavigate = True

        ' c28 is HR's full-rights permission on EmployeeLoanH, matching what employees and
        ' supervisors already have on that type.
        c28.AllowRead = True
        c28.AllowCreate = True
        c28.AllowWrite = True
        c28.AllowDelete = True
        c28.AllowNavigate = True

        c29.AllowRead = True
        c29.AllowCreate = True
        c29.AllowWrite = True
        c29.AllowDelete = True
        c29.AllowNavigate = True

        c30.AllowRead = True
        c30.AllowCreate = True
        c30.AllowWrite = True
        c30.AllowDelete = True
        c30.AllowNavigate = True

        c31.AllowRead = True
        c31.AllowCreate = True
        c31.AllowWrite = True
        c31.AllowDelete = True
        c31.AllowNavigate = True

        c32.AllowRead = True
        c32.AllowCreate = True
        c32.AllowWrite = True
        c32.AllowDelete = True
        c32.AllowNavigate = True

        c33.AllowRead = True
        c33.AllowCreate = True
        c33.AllowWrite = True
        c33.AllowDelete = True
        c33.AllowNavigate = True

        c34.AllowRead = True
        c34.AllowCreate = True
        c34.AllowWrite = True
        c34.AllowDelete = True
        c34.AllowNavigate = True

        c35.AllowRead = True
        c35.AllowCreate = True
        c35.AllowWrite = True
        c35.AllowDelete = True
        c35.AllowNavigate = True


        c36.AllowRead = True
        c36.AllowCreate = True
        c36.AllowWrite = True
        c36.AllowDelete = True
        c36.AllowNavigate = True


        c37.AllowRead = True
        c37.AllowCreate = True
        c37.AllowWrite = True
        c37.AllowDelete = True
        c37.AllowNavigate = True


        c38.AllowRead = True
        c38.AllowCreate = True
        c38.AllowWrite = True
        c38.AllowDelete = True
        c38.AllowNavigate = True


        c39.AllowRead = True
        c39.AllowCreate = True
        c39.AllowWrite = True
        c39.AllowDelete = True
        c39.AllowNavigate = True

        c40.AllowRead = True
        c40.AllowCreate = True
        c40.AllowWrite = True
        c40.AllowDelete = True
        c40.AllowNavigate = True

        c41.AllowRead = True
        c41.AllowCreate = True
        c41.AllowWrite = True
        c41.AllowDelete = True
        c41.AllowNavigate = True

        c42.AllowRead = True
        c42.AllowCreate = True
        c42.AllowWrite = True
        c42.AllowDelete = True
        c42.AllowNavigate = True


        c43.AllowRead = True
        c43.AllowCreate = True
        c43.AllowWrite = True
        c43.AllowDelete = True
        c43.AllowNavigate = True


        c44.AllowRead = True
        c44.AllowCreate = True
        c44.AllowWrite = True
        c44.AllowDelete = True
        c44.AllowNavigate = True


        c45.AllowRead = True
        c45.AllowCreate = True
        c45.AllowWrite = True
        c45.AllowDelete = True
        c45.AllowNavigate = True


        c46.AllowRead = True
        c46.AllowCreate = True
        c46.AllowWrite = True
        c46.AllowDelete = True
        c46.AllowNavigate = True


        c47.AllowRead = True
        c47.AllowCreate = True
        c47.AllowWrite = True
        c47.AllowDelete = True
        c47.AllowNavigate = True


        c48.AllowRead = True
        c48.AllowCreate = True
        c48.AllowWrite = True
        c48.AllowDelete = True
        c48.AllowNavigate = True


        c49.AllowRead = True
        c49.AllowCreate = True
        c49.AllowWrite = True
        c49.AllowDelete = True
        c49.AllowNavigate = True


        c50.AllowRead = True
        c50.AllowCreate = True
        c50.AllowWrite = True
        c50.AllowDelete = True
        c50.AllowNavigate = True


        c51.AllowRead = True
        c51.AllowCreate = True
        c51.AllowWrite = True
        c51.AllowDelete = True
        c51.AllowNavigate = True


        c52.AllowRead = True
        c52.AllowCreate = True
        c52.AllowWrite = True
        c52.AllowDelete = True
        c52.AllowNavigate = True

        c53.AllowRead = True
        c53.AllowCreate = True
        c53.AllowWrite = True
        c53.AllowDelete = True
        c53.AllowNavigate = True

        c54.AllowRead = True
        c54.AllowCreate = True
        c54.AllowWrite = True
        c54.AllowDelete = True
        c54.AllowNavigate = True


        ' Unlike c60, c56 keeps AllowNavigate True. HR therefore gets navigation to roles while
        ' create, write and delete stay False.
        c56.AllowRead = True
        c56.AllowCreate = False
        c56.AllowWrite = False
        c56.AllowDelete = False
        c56.AllowNavigate = True


        ' c57 mirrors c56 for users: they are readable and navigable, with no create, write or
        ' delete.
        c57.AllowRead = True
        c57.AllowCreate = False
        c57.AllowWrite = False
        c57.AllowDelete = False
        c57.AllowNavigate = True

        ' c55's flags are set after c56 and c57. Block order has no effect, because each block
        ' touches only its own object.
        c55.AllowRead = True
        c55.AllowCreate = True
        c55.AllowWrite = True
        c55.AllowDelete = True
        c55.AllowNavigate = True


        c58.AllowRead = True
        c58.AllowCreate = True
        c58.AllowWrite = True
        c58.AllowDelete = True
        c58.AllowNavigate = True

        c59.AllowRead = True
        c59.AllowCreate = True
        c59.AllowWrite = True
        c59.AllowDelete = True
        c59.AllowNavigate = True

        ' tblAccount is read-only in the HR role, while Account (c5) gets full
        ' rights. Reading is granted; creating, writing, deleting and navigating are not.
        c60.AllowRead = True
        ' c60 is the one HR permission that also withholds AllowNavigate, so HR is not given
        ' navigation to tblAccount.
        c60.AllowCreate = False
        c60.AllowWrite = False
        c60.AllowDelete = False
        c60.AllowNavigate = False


        c61.AllowRead = True
        c61.AllowCreate = True
        c61.AllowWrite = True
        c61.AllowDelete = True
        c61.AllowNavigate = True

        c62.AllowRead = True
        c62.AllowCreate = True
        c62.AllowWrite = True
        c62.AllowDelete = True
        c62.AllowNavigate = True

        ' c63 to c77 each get all five flags set to True, in the same way as c5 to c54.
        c63.AllowRead = True
        c63.AllowCreate = True
        c63.AllowWrite = True
        c63.AllowDelete = True
        c63.AllowNavigate = True

        c64.AllowRead = True
        c64.AllowCreate = True
        c64.AllowWrite = True
        c64.AllowDelete = True
        c64.AllowNavigate = True

        c65.AllowRead = True
        c65.AllowCreate = True
        c65.AllowWrite = True
        c65.AllowDelete = True
        c65.AllowNavigate = True

        c66.AllowRead = True
        c66.AllowCreate = True
        c66.AllowWrite = True
        c66.AllowDelete = True
        c66.AllowNavigate = True

        c67.AllowRead = True
        c67.AllowCreate = True
        c67.AllowWrite = True
        c67.AllowDelete = True
        c67.AllowNavigate = True

        c68.AllowRead = True
        c68.AllowCreate = True
        c68.AllowWrite = True
        c68.AllowDelete = True
        c68.AllowNavigate = True

        c69.AllowRead = True
        c69.AllowCreate = True
        c69.AllowWrite = True
        c69.AllowDelete = True
        c69.AllowNavigate = True

        ' c70 grants full rights on Vacation, the same as objects 1 and 9 in the other roles.
        c70.AllowRead = True
        c70.AllowCreate = True
        c70.AllowWrite = True
        c70.AllowDelete = True
        c70.AllowNavigate = True

        c71.AllowRead = True
        c71.AllowCreate = True
        c71.AllowWrite = True
        c71.AllowDelete = True
        c71.AllowNavigate = True

        c72.AllowRead = True
        c72.AllowCreate = True
        c72.AllowWrite = True
        c72.AllowDelete = True
        c72.AllowNavigate = True

        c73.AllowRead = True
        c73.AllowCreate = True
        c73.AllowWrite = True
        c73.AllowDelete = True
        c73.AllowNavigate = True

        c74.AllowRead = True
        c74.AllowCreate = True
        c74.AllowWrite = True
        c74.AllowDelete = True
        c74.AllowNavigate = True

        c75.AllowRead = True
        c75.AllowCreate = True
        c75.AllowWrite = True
        c75.AllowDelete = True
        c75.AllowNavigate = True

        c76.AllowRead = True
        c76.AllowCreate = True
        c76.AllowWrite = True
        c76.AllowDelete = True
        c76.AllowNavigate = True

        ' c77's block is the last flag block; only the Add calls remain after it.
        c77.AllowRead = True
        c77.AllowCreate = True
        c77.AllowWrite = True
        c77.AllowDelete = True
        c77.AllowNavigate = True


        ' Only permissions added to a role's TypePermissions take effect for that role's users;
        ' setting TargetType and the flags alone grants nothing. The employee role gets 7
        ' permissions here, one for each of its types.
        employeeRole.TypePermissions.Add(SecuritySystemTypePermissionObject1)
        ' The order of Add calls within a role does not change its rights. Each Add makes the role
        ' the owner of that one object.
        employeeRole.TypePermissions.Add(SecuritySystemTypePermissionObject3)
        employeeRole.TypePermissions.Add(SecuritySystemTypePermissionObject4)
        employeeRole.TypePermissions.Add(SecuritySystemTypePermissionObject5)
        employeeRole.TypePermissions.Add(SecuritySystemTypePermissionObject6)
        employeeRole.TypePermissions.Add(SecuritySystemTypePermissionObject7)
        employeeRole.TypePermissions.Add(SecuritySystemTypePermissionObject8)

        ' The supervisor role also gets seven permissions, one per type, in the same positions as
        ' the employee list above.
        supervisorRole.TypePermissions.Add(SecuritySystemTypePermissionObject9)
        ' Each supervisor Add uses an object distinct from the employee ones, so the employee role
        ' keeps all seven of its own.
        supervisorRole.TypePermissions.Add(SecuritySystemTypePermissionObject10)
        supervisorRole.TypePermissions.Add(SecuritySystemTypePermissionObject11)
        supervisorRole.TypePermissions.Add(c1)
        supervisorRole.TypePermissions.Add(c2)
        supervisorRole.TypePermissions.Add(c3)
        supervisorRole.TypePermissions.Add(c4)

        ' The HR role gets 72 permissions, running from c5 to c77 in mixed order. Dropping a line
        ' here removes HR's rights on that type, even though the object and its flags are still
        ' created above.
        HR.TypePermissions.Add(c5)
        ' The HR Adds run from c5 to c54 without c11, then c56, c57 and c55, then c58 to c77. That
        ' gives 49 plus 3 plus 20, which is 72.
        HR.TypePermissions.Add(c6)
        HR.TypePermissions.Add(c7)
        HR.TypePermissions.Add(c8)
        HR.TypePermissions.Add(c9)
        HR.TypePermissions.Add(c10)
        HR.TypePermissions.Add(c12)
        HR.TypePermissions.Add(c13)
        HR.TypePermissions.Add(c14)
        HR.TypePermissions.Add(c15)
        HR.TypePermissions.Add(c16)
        HR.TypePermissions.Add(c17)
        HR.TypePermissions.Add(c18)
        HR.TypePermissions.Add(c19)
        HR.TypePermissions.Add(c20)
        HR.TypePermissions.Add(c21)
        HR.TypePermissions.Add(c22)
        HR.TypePermissions.Add(c23)
        HR.TypePermissions.Add(c24)
        HR.TypePermissions.Add(c25)
        HR.TypePermissions.Add(c26)
        HR.TypePermissions.Add(c27)
        HR.TypePermissions.Add(c28)
        HR.TypePermissions.Add(c29)
        HR.TypePermissions.Add(c30)
        HR.TypePermissions.Add(c31)
        HR.TypePermissions.Add(c32)
        HR.TypePermissions.Add(c33)
        HR.TypePermissions.Add(c34)
        HR.TypePermissions.Add(c35)
        HR.TypePermissions.Add(c36)
        HR.TypePermissions.Add(c37)
        HR.TypePermissions.Add(c38)
        HR.TypePermissions.Add(c39)
        HR.TypePermissions.Add(c40)
        HR.TypePermissions.Add(c41)
        HR.TypePermissions.Add(c42)
        HR.TypePermissions.Add(c43)
        HR.TypePermissions.Add(c44)
        HR.TypePermissions.Add(c45)
        HR.TypePermissions.Add(c46)
        HR.TypePermissions.Add(c47)
        HR.TypePermissions.Add(c48)
        HR.TypePermissions.Add(c49)
        HR.TypePermissions.Add(c50)
        HR.TypePermissions.Add(c51)
        HR.TypePermissions.Add(c52)
        HR.TypePermissions.Add(c53)
        HR.TypePermissions.Add(c54)
        ' c56 and c57 are added before c55. The order does not matter, because only membership
        ' counts.
        HR.TypePermissions.Add(c56)
        HR.TypePermissions.Add(c57)
        HR.TypePermissions.Add(c55)
        HR.TypePermissions.Add(c58)
        HR.TypePermissions.Add(c59)
        ' c60 is added even though it is read-only. Without this Add, HR would hold no permission
        ' on tblAccount at all.
        HR.TypePermissions.Add(c60)
        HR.TypePermissions.Add(c61)
        HR.TypePermissions.Add(c62)
        HR.TypePermissions.Add(c63)
        HR.TypePermissions.Add(c64)
        HR.TypePermissions.Add(c65)
        HR.TypePermissions.Add(c66)
        HR.TypePermissions.Add(c67)

        ' c68 to c77 are the last ten HR Adds.
        HR.TypePermissions.Add(c68)
        HR.TypePermissions.Add(c69)
        HR.TypePermissions.Add(c70)
        HR.TypePermissions.Add(c71)
        HR.TypePermissions.Add(c72)
        HR.TypePermissions.Add(c73)
        HR.TypePermissions.Add(c74)
        HR.TypePermissions.Add(c75)
        HR.TypePermissions.Add(c76)
        ' Any permission object declared in future must also be added in this list, or it will
        ' belong to no role.
        HR.TypePermissions.Add(c77)

    End Sub

#End Region
#End Region

End Class
