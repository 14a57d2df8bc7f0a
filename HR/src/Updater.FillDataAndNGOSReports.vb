' FillData seeds lookup tables from comma-delimited text files in a relative Data folder, creating
' one persistent object per line through ObjectSpace and stamping each with the Admin user and the
' current time. Each file is read in its own Try block, so an error ends only that file's loop,
' shows a message box and moves on to the next file; objects already created from earlier lines
' are left in ObjectSpace. AllowanceD lines find their AllowanceH by group and serial number, and
' the header file is read in the block just before. UpdateNGOSReports passes each report key, its
' Arabic title and a Boolean flag to UpdateReport, one call at a time, ignoring any exception.
Imports System.Data.SqlClient
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Updating
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Reports
Imports System.Reflection

Partial Public Class Updater
    Inherits ModuleUpdater
    ''' <summary>
    ''' Runs the six imports in a fixed order; each block uses the same fields array and the Admin
    ''' user looked up once at the start.
    ''' </summary>
    Private Sub FillData()
        Dim txtData As String = ""
        Dim fields() As String
        Dim delimiter As String = ","
        ' If no user named Admin exists this is Nothing, and every LUUser and CRUser set below is
        ' then Nothing too.
        Dim user As SecuritySystemUser = ObjectSpace.FindObject(Of SecuritySystemUser)(New BinaryOperator("UserName", "Admin"))

        Try
            ' A relative path, so it is resolved against the process's current working directory,
            ' not the assembly's folder.
            txtData = "Data\AllowanceH.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(txtData)
                MyReader.SetDelimiters(New String() {delimiter})
                ' TextFieldParser skips blank lines; a line with fewer than four fields makes
                ' fields(3) throw, which ends this whole file at the Catch.
                Do While Not MyReader.EndOfData
                    fields = MyReader.ReadFields()
                    Dim newAllowanceH As AllowanceH = ObjectSpace.CreateObject(Of AllowanceH)()
                    ' Single quotes are stripped from every field before use, so a value written
                    ' as '12' in the file arrives as 12; non-numeric text assigned to a numeric
                    ' property throws on conversion.
                    newAllowanceH.AllowanceGroupNo = Replace(fields(0), "'", "")
                    newAllowanceH.SerialNo = Replace(fields(1), "'", "")
                    newAllowanceH.NativeName = Replace(fields(2), "'", "")
                    newAllowanceH.ForigenName = Replace(fields(3), "'", "")
                    ' Every header is tied to the Cadre whose SerialNo is 1, whatever the file
                    ' says; if that Cadre is absent the property is Nothing.
                    newAllowanceH.Cadre = ObjectSpace.FindObject(Of Cadre)(New BinaryOperator("SerialNo", 1))
                    newAllowanceH.LUUser = user
                    newAllowanceH.CRUser = user
                    newAllowanceH.LUDate = Date.Now
                    newAllowanceH.CRDate = Date.Now
                Loop
            End Using
        Catch ex As Exception
            ' Only a fixed text is shown; the exception detail is discarded, and the method goes
            ' on to the next file.
            MsgBox("Error in filling AllowanceH")
        End Try

        Try
            txtData = "Data\AllowanceD.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(txtData)
                MyReader.SetDelimiters(New String() {delimiter})
                ' Serial numbers for details come from this counter, not from the file, so the
                ' third line read gets SerialNo 3.
                Dim counter As Integer = 0
                Do While Not MyReader.EndOfData
                    fields = MyReader.ReadFields()
                    Dim newAllowanceD As AllowanceD = ObjectSpace.CreateObject(Of AllowanceD)()
                    ' These two file columns are used only to find the parent header and are not
                    ' stored on the detail; assigning the cleaned text to Integer converts it
                    ' implicitly.
                    Dim allowanceGroupNo As Integer = Replace(fields(0), "'", "")
                    Dim serialNo As Integer = Replace(fields(1), "'", "")
                    newAllowanceD.SerialNo = counter + 1
                    newAllowanceD.NativeName = Replace(fields(2), "'", "")
                    newAllowanceD.ForigenName = Replace(fields(3), "'", "")
                    ' Built by concatenating the two integers, e.g. group 2 and serial 5 give
                    ' "AllowanceGroupNo == 2 AND SerialNo == 5"; if no header matches, the
                    ' detail's AllowanceH is Nothing.
                    newAllowanceD.AllowanceH = ObjectSpace.FindObject(Of AllowanceH) _
                        (CriteriaOperator.Parse("AllowanceGroupNo == " & allowanceGroupNo & " AND SerialNo == " & serialNo & ""))
                    newAllowanceD.AllowanceValue = Replace(fields(4), "'", "")
                    newAllowanceD.AllowanceRate = Replace(fields(5), "'", "")
                    ' The file's tax status is one-based while the enum is cast from a zero-based
                    ' value, so a field of '2' becomes "2" - 1 = 1 before the cast.
                    newAllowanceD.TaxStatus = CType(Replace(fields(6), "'", "") - 1, AllowanceD.TaxStatusList)
                    ' Unlike TaxStatus, the allowance type is cast without any offset, so the file
                    ' must hold the enum's own numeric value.
                    newAllowanceD.AllowanceType = CType(Replace(fields(7), "'", ""), AllowanceD.AllowanceTypeList)
                    ' Currency is matched on its SerialNo using the cleaned text from column 8; no
                    ' match leaves Currency as Nothing.
                    newAllowanceD.Currency = ObjectSpace.FindObject(Of FundAccountingSys.Module.tblCurrency) _
                        (New BinaryOperator("SerialNo", Replace(fields(8), "'", "")))
                    newAllowanceD.LUUser = user
                    newAllowanceD.CRUser = user
                    newAllowanceD.LUDate = Date.Now
                    newAllowanceD.CRDate = Date.Now
                    ' Incremented only after a line has been fully read, so the counter always
                    ' equals the number of details created in this block.
                    counter += 1
                Loop
            End Using
        Catch ex As Exception
            MsgBox("Error in filling AllowanceD")
        End Try

        Try
            txtData = "Data\BonusH.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(txtData)
                MyReader.SetDelimiters(New String() {delimiter})
                Do While Not MyReader.EndOfData
                    fields = MyReader.ReadFields()
                    ' Bonus and deduction kinds keep the serial number given in the file's first
                    ' column.
                    Dim newBonusesAndDeductionsKind As BonusesAndDeductionsKind = ObjectSpace.CreateObject(Of BonusesAndDeductionsKind)()

                    newBonusesAndDeductionsKind.SerialNo = Replace(fields(0), "'", "")
                    newBonusesAndDeductionsKind.NativeName = Replace(fields(1), "'", "")
                    newBonusesAndDeductionsKind.ForigenName = Replace(fields(2), "'", "")
                    ' Column 3 is cast directly to the kind's own AllowanceTypeList, with no
                    ' offset.
                    newBonusesAndDeductionsKind.AllowanceType = CType(Replace(fields(3), "'", ""), BonusesAndDeductionsKind.AllowanceTypeList)
                    newBonusesAndDeductionsKind.LUUser = user
                    newBonusesAndDeductionsKind.CRUser = user
                    newBonusesAndDeductionsKind.LUDate = Date.Now
                    newBonusesAndDeductionsKind.CRDate = Date.Now
                Loop
            End Using
        Catch ex As Exception
            MsgBox("Error in filling Bonuses And Deductions Kinds")
        End Try

        Try
            txtData = "Data\TenureStatus.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(txtData)
                MyReader.SetDelimiters(New String() {delimiter})
                ' Tenure statuses get SerialNo 1, 2, 3 in file order; the file holds only the
                ' native and foreign names.
                Dim counter As Integer = 0

                Do While Not MyReader.EndOfData
                    fields = MyReader.ReadFields()
                    Dim newTenureStatus As TenureStatus = ObjectSpace.CreateObject(Of TenureStatus)()
                    newTenureStatus.SerialNo = counter + 1
                    newTenureStatus.NativeName = Replace(fields(0), "'", "")
                    newTenureStatus.ForigenName = Replace(fields(1), "'", "")
                    newTenureStatus.LUUser = user
                    newTenureStatus.CRUser = user
                    newTenureStatus.LUDate = Date.Now
                    newTenureStatus.CRDate = Date.Now
                    counter += 1
                Loop
            End Using
        Catch ex As Exception
            MsgBox("Error in filling Tenure Status")
        End Try

        Try
            txtData = "Data\Qualification.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(txtData)
                MyReader.SetDelimiters(New String() {delimiter})
                Do While Not MyReader.EndOfData
                    fields = MyReader.ReadFields()
                    Dim newQualification As Qualification = ObjectSpace.CreateObject(Of Qualification)()
                    ' Qualifications keep the serial number from the file rather than a counter.
                    newQualification.SerialNo = Replace(fields(0), "'", "")
                    newQualification.NativeName = Replace(fields(1), "'", "")
                    newQualification.ForigenName = Replace(fields(2), "'", "")
                    newQualification.LUUser = user
                    newQualification.CRUser = user
                    newQualification.LUDate = Date.Now
                    newQualification.CRDate = Date.Now
                Loop
            End Using
        Catch ex As Exception
            MsgBox("Error in filling Tenure Status")
        End Try

        Try
            txtData = "Data\VacationTypes.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(txtData)
                MyReader.SetDelimiters(New String() {delimiter})
                Do While Not MyReader.EndOfData
                    fields = MyReader.ReadFields()
                    Dim newVacationType As VacationType = ObjectSpace.CreateObject(Of VacationType)()
                    newVacationType.SerialNo = Replace(fields(0), "'", "")
                    newVacationType.NativeName = Replace(fields(1), "'", "")
                    newVacationType.ForigenName = Replace(fields(2), "'", "")
                    ' NoDaysAllowed and IsPaid are converted from text; IsPaid accepts True/False
                    ' or numeric text, and anything else throws and ends this file.
                    newVacationType.NoDaysAllowed = Replace(fields(3), "'", "")
                    newVacationType.IsPaid = Replace(fields(4), "'", "")
                    newVacationType.LUUser = user
                    newVacationType.CRUser = user
                    newVacationType.LUDate = Date.Now
                    newVacationType.CRDate = Date.Now
                Loop
            End Using
        Catch ex As Exception
            MsgBox("Error in filling Vacation Type")
        End Try


    End Sub

    ''' <summary>
    ''' Each UpdateReport call has its own Try with an empty Catch, so a failing report is skipped
    ''' silently and the rest still run.
    ''' </summary>
    Private Sub UpdateNGOSReports()

        Try
            ' The first argument is a Latin-letter report key, the second an Arabic title, the
            ' third a flag passed through unchanged.
            UpdateReport("VacationsForAllEmployeeInPeriod", "إجازات الموظفين خلال فترة", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("TotalBonusesAndDeductions", "إجمالي الحسميات", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("TotalLoans", "إجمالي القروض", True)
        Catch ex As Exception
        End Try

        Try
            ' One of only two calls that pass False as the flag; the other is
            ' SalarySlipReportForSubDepartment.
            UpdateReport("LastSalarySlipForEmployee", "آخر قسيمة راتب لموظف", False)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("Tax", "الضريبة", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("FamilyInformationReport", "بطاقة العائلة", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("EmployeeCard1", "بطاقة موظف 1", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("EmployeeCard2", "بطاقة موظف 2", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("EmployeeCard3", "بطاقة موظف 3", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("HealthInsuranceToDirectorate", "تأمين الصحي لمديرة الصحة", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("TotalSalaryDetails", "تفاصيل إجمالي الرواتب حسب المقاطع", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("DeatilsOfEmployeeDeductions", "تفاصيل إقتطاعات الموظف حسب المقاطع", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("EmployeesInformationReport", "تقرير بيانات الموظف", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("EmployeeWorkingPlan", "خطة دوام الموظف", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("EmployeeVacationBalance", "رصيد إجازات الموظف", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("EmployeeAllowances", "علاوة الموظفين", True)
        Catch ex As Exception
        End Try

        Try
            ' The second and last call that passes False; every other report passes True.
            UpdateReport("SalarySlipReportForSubDepartment", "قسيمة الراتب للموظفين حسب القسم", False)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("SalarySlipReportForEmployee", "قسيمة راتب موظف", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("VacationsForEmployee", "كشف إجازات الموظف", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("TotalEmployeesWorkInPeriod", "كشف إجمالي دوام العمال", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("OverTimeReport", "كشف الأعمال الإضافية", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("InsuranceReport", "كشف التأمين الصحي", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("EmployeesBonusesAndDeductions", "كشف الحسومات والإضافات حسب النوع خلال شهر", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("BonusesAndDeductionsReport", "كشف الحسومات والإضافات خلال شهر", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("TotalSalaryReport", "كشف الرواتب الإجمالي", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("DetailsOfLoans", "كشف السلف الدورية", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("StopPeriodLoansReport", "كشف السلف الدورية المتوقفة", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("CurrentLoansReport", "كشف السلف الدورية المستحقة", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("MonthlyVariablesReport", "كشف المتغيرات الشهرية", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("StopSalaryForEmployeesReport", "كشف الموظفين المتوقف راتبهم", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("TenureEmployeesReports", "كشف الموظفين المثبتين", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("AbsenceReport", "كشف أيام الغياب", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("EmployeesSalaryDetail", "كشف تفصيلي لرواتب الموظفين", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("EmployeeAccountReport", "كشف حساب موظف", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("PeriodLoansPaymentReport", "كشف دفعات السلف الدورية", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("PeriodLoansPaymentDetailReport", "كشف دفعات السلف الدورية تفصيلي", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("RetirementBalanceReport", "كشف رصيد التقاعد", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("RetirementFundReport", "كشف صندوق التقاعد", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("RetirementFundReportForBank", "كشف صندوق التقاعد للبنك", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("SavingFundForEmployees", "كشف صندوق التوفير للموظفين", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("EmployeeRetirementFundReport", "كشف صندوق تقاعد موظف", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("SavingFundForEmployee", "كشف صندوق توفير موظف", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("EmployeesProductivityReport", "كشف عمولات الموظفين", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("NewEmployeesReport", "كشف للموظفين الجدد", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("EndOfServiceReportForEmployees", "كشف نهاية الخدمة للموظفين", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("VacationForm", "نموذج إجازة", True)
        Catch ex As Exception
        End Try

        Try
            ' The key and title are passed exactly as written; UpdateReport receives no other data
            ' from this method.
            UpdateReport("BonusesOrDeductionForm", "نموذج سلفة", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("LoanForm", "نموذج قرض", True)
        Catch ex As Exception
        End Try

        Try
            UpdateReport("LeaveForm", "نموذج مغادرة", True)
        Catch ex As Exception
        End Try

        Try
            ' The last report handled; no result or error from any call is reported back to the
            ' caller.
            UpdateReport("EmployeeEndServiceForm", "نموذج نهاية الخدمة", True)
        Catch ex As Exception
        End Try
    End Sub


End Class
