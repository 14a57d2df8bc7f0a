' Seeds the HR database from a fixed series of comma-delimited text files in a relative Data
' folder. Each row becomes a new persistent object in the updater's ObjectSpace, stamped with the
' Admin user and the current time. The sections run in dependency order: lookup tables such as
' Qualification, Cadre, ScaleH, CityH, Department and Major load before the rows that find them by
' SerialNo, and employees load before their allowances, loans, promotions and children. Most
' sections sit in their own Try, so a bad file or row shows a message box, keeps the rows read so
' far and moves on to the next file. Only GeneralSetting and the three trailing seed records are
' checked for existence first; the file imports add new rows on every run.
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Updating
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo
Imports DevExpress.Persistent.BaseImpl
Imports FundAccountingSys.Module
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.OleDb

Partial Public Class Updater
    Inherits ModuleUpdater


    ''' <summary>
    ''' Runs every import section in one pass and returns nothing. The outcome of each section shows
    ''' only as rows in the database or as a message box, so a failing file does not stop the
    ''' sections after it, except in the first section.
    ''' </summary>
    Private Sub UpdateDataNew()
        Dim Qry As String = ""
        Dim Delimiter As String = ","
        Dim Fields() As String

        ' Looked up once and reused as creator and last updater on every imported record. If no
        ' user has UserName Admin, the lookup yields Nothing and the audit user fields stay empty.
        Dim AdminUser As SecuritySystemUser = ObjectSpace.FindObject(Of SecuritySystemUser)(New BinaryOperator("UserName", "Admin"))

        ' Qry holds the path of the file being read and is reassigned by each section. The path is
        ' relative, so it resolves against the process's current directory, not the assembly's
        ' folder.
        Qry = "Data\Qualification.txt"
        ' The Using block disposes the parser, which closes the file, even when a row throws
        ' partway through.
        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(Qry)

            ' Only commas split fields. The single quotes around values are removed field by field
            ' with Replace, not by the parser. Field indexes are zero-based, so Fields(1) is the
            ' second column.
            MyReader.SetDelimiters(New String() {Delimiter})

            ' EndOfData is already true for an empty file, so no objects are created for it.
            While Not MyReader.EndOfData
                Fields = MyReader.ReadFields()
                Dim Obj As Qualification = ObjectSpace.CreateObject(Of Qualification)()
                ' Committing right after CreateObject saves the new row while it is still empty.
                ' The properties set below are saved by the next CommitChanges, which is either
                ' the following row's commit or the commit after the loop. The last row's values
                ' therefore depend on that later commit.
                ObjectSpace.CommitChanges()

                ' Replace strips every single quote, so 'A12' becomes A12. Any conversion to the
                ' property's type happens implicitly on assignment, so text that cannot convert
                ' throws.
                Obj.SerialNo = Replace(Fields(1), "'", "")
                Obj.NativeName = Replace(Fields(2), "'", "")

                Obj.LUUser = AdminUser
                Obj.CRUser = AdminUser
                Obj.LUDate = Date.Now
                Obj.CRDate = Date.Now

            End While
        End Using
        ' This section has no Try. A missing Qualification.txt, or a row with fewer than three
        ' fields, ends the whole method with the exception before any later file is read.
        ObjectSpace.CommitChanges()

        'Empoyee Vacation Type form Txt
        Try
            ' Vacation types use the same column layout as qualifications: column 1 gives SerialNo
            ' and column 2 gives NativeName.
            Qry = "Data\VacationTypes.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(Qry)

                MyReader.SetDelimiters(New String() {Delimiter})

                While Not MyReader.EndOfData
                    Fields = MyReader.ReadFields()
                    Dim Obj As VacationType = ObjectSpace.CreateObject(Of VacationType)()
                    ObjectSpace.CommitChanges()

                    Obj.SerialNo = Replace(Fields(1), "'", "")
                    Obj.NativeName = Replace(Fields(2), "'", "")

                    Obj.LUUser = AdminUser
                    Obj.CRUser = AdminUser
                    Obj.LUDate = Date.Now
                    Obj.CRDate = Date.Now

                End While
            End Using
        Catch ex As Exception
            ' The message names the file but not the row. Rows created before the failure stay in
            ' the ObjectSpace and are committed by the CommitChanges after End Try.
            MsgBox("Error in filling Vacation Type")
        End Try
        ObjectSpace.CommitChanges()

        'Empoyee Group form Txt
        Try
            Qry = "Data\VacationGroup.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(Qry)

                MyReader.SetDelimiters(New String() {Delimiter})

                While Not MyReader.EndOfData
                    Fields = MyReader.ReadFields()
                    Dim Obj As VacationGroup = ObjectSpace.CreateObject(Of VacationGroup)()
                    ObjectSpace.CommitChanges()

                    Obj.SerialNo = Replace(Fields(1), "'", "")
                    Obj.NativeName = Replace(Fields(2), "'", "")
                    ' The two day counts come from columns 4 and 5; column 3 is not read. The
                    ' implicit conversion happens on assignment, so text that does not fit these
                    ' properties stops the rest of VacationGroup.txt.
                    Obj.DaysNo = Replace(Fields(4), "'", "")
                    Obj.MaximumDaysNo = Replace(Fields(5), "'", "")

                    Obj.LUUser = AdminUser
                    Obj.CRUser = AdminUser
                    Obj.LUDate = Date.Now
                    Obj.CRDate = Date.Now

                End While
            End Using
        Catch ex As Exception
            MsgBox("Error in filling Vacation Group")
        End Try
        ObjectSpace.CommitChanges()


        'Empoyee Degree form Txt
        Try
            ' Cadre has to load before AllowanceH, AllowanceD, ScaleH, employees and promotions,
            ' because each of those finds its cadre by SerialNo.
            Qry = "Data\Cadre.txt"

            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(Qry)
                MyReader.SetDelimiters(New String() {Delimiter})
                While Not MyReader.EndOfData
                    Fields = MyReader.ReadFields()
                    Dim Obj As Cadre = ObjectSpace.CreateObject(Of Cadre)()
                    ObjectSpace.CommitChanges()

                    Obj.SerialNo = Replace(Fields(1), "'", "")
                    Obj.NativeName = Replace(Fields(2), "'", "")
                    ' Every imported cadre gets FixedAllowance. The file supplies only the serial
                    ' and the name.
                    Obj.YearlyIncrementType = Cadre.YearlyIncrementTypeList.FixedAllowance

                    Obj.LUUser = AdminUser
                    Obj.CRUser = AdminUser
                    Obj.LUDate = Date.Now
                    Obj.CRDate = Date.Now
                End While
            End Using
        Catch ex As Exception
            MsgBox("Error in filling Cadre")
        End Try
        ObjectSpace.CommitChanges()


        ' Allowance Header 

        Try
            Qry = "Data\AllowanceH.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(Qry)
                MyReader.SetDelimiters(New String() {Delimiter})
                While Not MyReader.EndOfData
                    Fields = MyReader.ReadFields()
                    Dim Obj As AllowanceH = ObjectSpace.CreateObject(Of AllowanceH)()
                    ObjectSpace.CommitChanges()
                    ' AllowanceH keeps three keys: the group number from column 0, the serial from
                    ' column 1 and the cadre from column 2. AllowanceD and the employee allowance
                    ' import later find a header by all three together.
                    Obj.AllowanceGroupNo = Replace(Fields(0), "'", "")
                    Obj.SerialNo = Replace(Fields(1), "'", "")
                    Obj.NativeName = Replace(Fields(3), "'", "")
                    ' If no cadre has that SerialNo, Cadre is left Nothing. Such a header can
                    ' never be matched later by a criteria that names a cadre.
                    Obj.Cadre = ObjectSpace.FindObject(Of Cadre)(New BinaryOperator("SerialNo", Replace(Fields(2), "'", "")))
                    Obj.LUUser = AdminUser
                    Obj.CRUser = AdminUser
                    Obj.LUDate = Date.Now
                    Obj.CRDate = Date.Now
                End While
            End Using
        Catch ex As Exception
            MsgBox("Error in filling AllowanceH")
        End Try
        ObjectSpace.CommitChanges()


        'Allowance Data

        Try
            Qry = "Data\AllowanceD.txt"
            Dim I As Integer = 0
            Dim ObjectId As Integer
            Dim ScaleHId As Integer
            Dim ScaleDId As Integer
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(Qry)
                MyReader.SetDelimiters(New String() {Delimiter})
                While Not MyReader.EndOfData
                    Fields = MyReader.ReadFields()
                    Dim Obj As AllowanceD = ObjectSpace.CreateObject(Of AllowanceD)()
                    ObjectSpace.CommitChanges()
                    ' ObjectId and ScaleHId take the header's group number and serial as Integers
                    ' through implicit conversion. An empty column throws here and ends the
                    ' AllowanceD import.
                    ObjectId = Replace(Fields(0), "'", "")
                    ScaleHId = Replace(Fields(1), "'", "")
                    Obj.SerialNo = Replace(Fields(2), "'", "")
                    Obj.NativeName = Replace(Fields(4), "'", "")
                    ' The header is chosen by the same three keys it was imported with. For
                    ' example, if columns 0 and 1 are 4 and 2 and the cadre's Oid is G, the parsed
                    ' criteria becomes AllowanceGroupNo == 4 AND SerialNo == 2 and Cadre == 'G'.
                    ' If column 3 names no cadre, PayGrade is Nothing, reading its Oid throws, and
                    ' the rest of the file is skipped.
                    Dim PayGrade As Cadre = ObjectSpace.FindObject(Of Cadre)(New BinaryOperator("SerialNo", Replace(Fields(3), "'", "")))
                    Obj.AllowanceH = ObjectSpace.FindObject(Of AllowanceH)(CriteriaOperator.Parse("AllowanceGroupNo == " & ObjectId & " AND SerialNo == " & ScaleHId & " and Cadre == '" & PayGrade.Oid.ToString & "' "))

                    Obj.AllowanceValue = Replace(Fields(5), "'", "")
                    Obj.AllowanceRate = Replace(Fields(6), "'", "")
                    ' The source code is shifted down by one before it becomes TaxStatus: 1
                    ' becomes 0 and 2 becomes 1.
                    Obj.TaxStatus = Replace(Fields(8), "'", "") - 1


                    ' Non-zero type codes move one step away from zero: 3 becomes 4 and -2 becomes
                    ' -3, while 0 maps to NetMinus. Bonus kinds, loan types and employee
                    ' allowances use the same mapping, so all four keep matching values.
                    ScaleDId = Replace(Fields(10), "'", "")
                    If ScaleDId > 0 Then
                        Obj.AllowanceType = ScaleDId + 1
                    ElseIf ScaleDId < 0 Then
                        Obj.AllowanceType = ScaleDId - 1
                    Else
                        Obj.AllowanceType = AllowanceD.AllowanceTypeList.NetMinus
                    End If


                    ' IIf evaluates both branches, and here both are plain Replace calls. An empty
                    ' column defaults the code to 1.
                    Dim CurrencyId As Integer = IIf(Replace(Fields(7), "'", "") = "", 1, Replace(Fields(7), "'", ""))
                    ' Codes 1 and 101 both pick the currency with SerialNo 2, code 2 picks
                    ' SerialNo 1 and code 3 picks SerialNo 3. Any other code leaves Currency
                    ' unset. For example, an empty column becomes code 1 and so SerialNo 2.
                    If CurrencyId = 1 Or CurrencyId = 101 Then
                        Obj.Currency = ObjectSpace.FindObject(Of tblCurrency)(New BinaryOperator("SerialNo", 2))
                    ElseIf CurrencyId = 2 Then
                        Obj.Currency = ObjectSpace.FindObject(Of tblCurrency)(New BinaryOperator("SerialNo", 1))
                    ElseIf CurrencyId = 3 Then
                        Obj.Currency = ObjectSpace.FindObject(Of tblCurrency)(New BinaryOperator("SerialNo", 3))
                    End If

                    Obj.LUUser = AdminUser
                    Obj.CRUser = AdminUser
                    Obj.LUDate = Date.Now
                    Obj.CRDate = Date.Now
                    I = I + 1

                End While
            End Using
        Catch ex As Exception
            MsgBox("Error in filling AllowanceD")
        End Try
        ObjectSpace.CommitChanges()

        ' Bonuses And Deductions Kinds
        Try
            Qry = "Data\Bonuses.txt"
            Dim AllowanceTypeId As Integer
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(Qry)
                MyReader.SetDelimiters(New String() {Delimiter})
                While Not MyReader.EndOfData
                    Fields = MyReader.ReadFields()
                    Dim Obj As BonusesAndDeductionsKind = ObjectSpace.CreateObject(Of BonusesAndDeductionsKind)()
                    ObjectSpace.CommitChanges()
                    Obj.SerialNo = Replace(Fields(1), "'", "")
                    ' Bonus kinds take their name from column 4 rather than column 2, and their
                    ' type code from column 10.
                    Obj.NativeName = Replace(Fields(4), "'", "")
                    ' AllowanceTypeId is declared inside this Try, so the loan section below
                    ' declares its own copy. An empty column 10 fails the Integer conversion and
                    ' ends the file.
                    AllowanceTypeId = Replace(Fields(10), "'", "")
                    If AllowanceTypeId > 0 Then
                        Obj.AllowanceType = AllowanceTypeId + 1
                    ElseIf AllowanceTypeId < 0 Then
                        Obj.AllowanceType = AllowanceTypeId - 1
                    Else
                        Obj.AllowanceType = BonusesAndDeductionsKind.AllowanceTypeList.NetMinus
                    End If
                    Obj.LUUser = AdminUser
                    Obj.CRUser = AdminUser
                    Obj.LUDate = Date.Now
                    Obj.CRDate = Date.Now
                End While
            End Using
        Catch ex As Exception
            MsgBox("Error in filling Bonuses And Deductions Kinds")
        End Try
        ObjectSpace.CommitChanges()


        'Loan Types
        Try
            ' Loan types read the same column layout as Bonuses.txt. They must load before
            ' EMP_LOAN_H.txt, which finds its loan type by SerialNo.
            Qry = "Data\LoanTypes.txt"
            Dim AllowanceTypeId As Integer
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(Qry)
                MyReader.SetDelimiters(New String() {Delimiter})
                While Not MyReader.EndOfData
                    Fields = MyReader.ReadFields()
                    Dim Obj As LoanType = ObjectSpace.CreateObject(Of LoanType)()
                    ObjectSpace.CommitChanges()
                    Obj.SerialNo = Replace(Fields(1), "'", "")
                    Obj.NativeName = Replace(Fields(4), "'", "")
                    AllowanceTypeId = Replace(Fields(10), "'", "")
                    If AllowanceTypeId > 0 Then
                        Obj.AllowanceType = AllowanceTypeId + 1
                    ElseIf AllowanceTypeId < 0 Then
                        Obj.AllowanceType = AllowanceTypeId - 1
                    Else
                        Obj.AllowanceType = LoanType.AllowanceTypeList.NetMinus
                    End If
                    Obj.LUUser = AdminUser
                    Obj.CRUser = AdminUser
                    Obj.LUDate = Date.Now
                    Obj.CRDate = Date.Now
                End While
            End Using
        Catch ex As Exception
            MsgBox("Error in filling Loan Types")
        End Try
        ObjectSpace.CommitChanges()

        'Majors form Txt
        Try
            ' Majors must load before the employee import, which reads a major's NativeName by
            ' SerialNo.
            Qry = "Data\Majors.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(Qry)

                MyReader.SetDelimiters(New String() {Delimiter})

                While Not MyReader.EndOfData
                    Fields = MyReader.ReadFields()
                    Dim Obj As Major = ObjectSpace.CreateObject(Of Major)()
                    ObjectSpace.CommitChanges()

                    Obj.SerialNo = Replace(Fields(1), "'", "")
                    Obj.NativeName = Replace(Fields(2), "'", "")

                    Obj.LUUser = AdminUser
                    Obj.CRUser = AdminUser
                    Obj.LUDate = Date.Now
                    Obj.CRDate = Date.Now

                End While
            End Using
        Catch ex As Exception
            MsgBox("Error in filling Majors")
        End Try
        ObjectSpace.CommitChanges()


        'Tenure Status
        Try
            ' Tenure statuses are looked up by SerialNo from each employee row, so this file has
            ' to precede Employees.txt.
            Qry = "Data\TenureStatus.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(Qry)
                MyReader.SetDelimiters(New String() {Delimiter})
                While Not MyReader.EndOfData
                    Fields = MyReader.ReadFields()
                    Dim Obj As TenureStatus = ObjectSpace.CreateObject(Of TenureStatus)()
                    ObjectSpace.CommitChanges()
                    Obj.SerialNo = Replace(Fields(1), "'", "")
                    Obj.NativeName = Replace(Fields(2), "'", "")
                    Obj.LUUser = AdminUser
                    Obj.CRUser = AdminUser
                    Obj.LUDate = Date.Now
                    Obj.CRDate = Date.Now
                End While
            End Using
        Catch ex As Exception
            MsgBox("Error in filling Tenure Status")
        End Try
        ObjectSpace.CommitChanges()


        'Job Titles form Txt
        Try
            ' Job titles are likewise looked up by SerialNo from the employee rows.
            Qry = "Data\JobTitles.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(Qry)

                MyReader.SetDelimiters(New String() {Delimiter})

                While Not MyReader.EndOfData
                    Fields = MyReader.ReadFields()
                    Dim Obj As JobTitle = ObjectSpace.CreateObject(Of JobTitle)()
                    ObjectSpace.CommitChanges()

                    Obj.SerialNo = Replace(Fields(1), "'", "")
                    Obj.NativeName = Replace(Fields(2), "'", "")

                    Obj.LUUser = AdminUser
                    Obj.CRUser = AdminUser
                    Obj.LUDate = Date.Now
                    Obj.CRDate = Date.Now

                End While
            End Using
        Catch ex As Exception
            MsgBox("Error in filling Job Titles")
        End Try
        ObjectSpace.CommitChanges()


        'Scale(Degree) form Txt
        Try
            ' In this file the serial is column 0 and the cadre serial is column 1. ScaleD and
            ' promotions later find a scale header by its serial together with its cadre.
            Qry = "Data\ScaleH.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(Qry)
                MyReader.SetDelimiters(New String() {Delimiter})

                While Not MyReader.EndOfData
                    Fields = MyReader.ReadFields()
                    Dim Obj As ScaleH = ObjectSpace.CreateObject(Of ScaleH)()
                    ObjectSpace.CommitChanges()

                    Obj.SerialNo = Replace(Fields(0), "'", "")
                    Obj.NativeName = Replace(Fields(2), "'", "")
                    ' Column 3 supplies the yearly increment, and column 2 the name.
                    Obj.YearlyIncrement = Replace(Fields(3), "'", "")
                    Obj.Cadre = ObjectSpace.FindObject(Of Cadre)(New BinaryOperator("SerialNo", Replace(Fields(1), "'", "")))

                    Obj.LUUser = AdminUser
                    Obj.CRUser = AdminUser
                    Obj.LUDate = Date.Now
                    Obj.CRDate = Date.Now
                End While
            End Using
        Catch ex As Exception
            MsgBox("Error in filling Scale (Degree)")
        End Try
        ObjectSpace.CommitChanges()


        'Scale (Years) form Txt
        Try
            Qry = "Data\ScaleD.txt"
            Dim I As Integer
            Dim Salary As Double
            Dim YearlyIncremental As Double
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(Qry)
                MyReader.SetDelimiters(New String() {Delimiter})
                While Not MyReader.EndOfData
                    Fields = MyReader.ReadFields()
                    Dim Obj As ScaleD = ObjectSpace.CreateObject(Of ScaleD)()
                    ObjectSpace.CommitChanges()
                    ' The year number in column 1 becomes both SerialNo and NativeName, so
                    ' NativeName holds its text form: 5 gives "5".
                    I = Replace(Fields(1), "'", "")

                    Obj.SerialNo = I
                    Obj.NativeName = I
                    ' The header is matched on its serial from column 0 and on the cadre found
                    ' from column 2, the same pair ScaleH rows were imported with. If nothing
                    ' matches, ScaleH is left Nothing.
                    Obj.ScaleH = ObjectSpace.FindObject(Of ScaleH)(New BinaryOperator("SerialNo", Replace(Fields(0), "'", "")) _
                                                                And New BinaryOperator("Cadre", ObjectSpace.FindObject(Of Cadre) _
                                                                                              (New BinaryOperator("SerialNo", Replace(Fields(2), "'", "")))))
                    ' Salary passes through a Double, so column 4 must be numeric text. Empty text
                    ' throws and ends the ScaleD import.
                    Salary = Replace(Fields(4), "'", "")
                    YearlyIncremental = Replace(Fields(5), "'", "")
                    Obj.Salary = Salary
                    Obj.YearlyIncremental = Replace(Fields(5), "'", "")
                    Obj.LUUser = AdminUser
                    Obj.CRUser = AdminUser
                    Obj.LUDate = Date.Now
                    Obj.CRDate = Date.Now
                End While
            End Using
        Catch ex As Exception
            MsgBox("Error in filling Scale (Years)")
        End Try
        ObjectSpace.CommitChanges()

        'CityH from Txt

        Try
            Qry = "Data\City.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(Qry)
                MyReader.SetDelimiters(New String() {Delimiter})
                While Not MyReader.EndOfData
                    Fields = MyReader.ReadFields()
                    Dim Obj As CityH = ObjectSpace.CreateObject(Of CityH)()
                    ObjectSpace.CommitChanges()

                    ' City rows use column 0 for the serial and column 1 for the name. Areas and
                    ' employees later find a city by that serial.
                    Obj.SerialNo = Replace(Fields(0), "'", "")
                    Obj.NativeName = Replace(Fields(1), "'", "")

                    Obj.LUUser = AdminUser
                    Obj.CRUser = AdminUser
                    Obj.LUDate = Date.Now
                    Obj.CRDate = Date.Now
                End While
            End Using
        Catch ex As Exception
            MsgBox("Error in filling Citys")
        End Try
        ObjectSpace.CommitChanges()

        'Area D

        Try
            Qry = "Data\CityD.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(Qry)
                MyReader.SetDelimiters(New String() {Delimiter})
                While Not MyReader.EndOfData
                    Fields = MyReader.ReadFields()
                    Dim Obj As CityD = ObjectSpace.CreateObject(Of CityD)()
                    ObjectSpace.CommitChanges()
                    Obj.SerialNo = Replace(Fields(1), "'", "")
                    ' The parent city comes from column 0, while the area's own serial is column
                    ' 1. City.txt must therefore be imported first.
                    Obj.CityH = ObjectSpace.FindObject(Of CityH)(New BinaryOperator("SerialNo", Replace(Fields(0), "'", "")))
                    Obj.NativeName = Replace(Fields(2), "'", "")

                    Obj.LUUser = AdminUser
                    Obj.CRUser = AdminUser
                    Obj.LUDate = Date.Now
                    Obj.CRDate = Date.Now
                End While
            End Using
        Catch ex As Exception
            MsgBox("Error in filling Areas")
        End Try
        ObjectSpace.CommitChanges()

        'Department

        Try
            Qry = "Data\Department.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(Qry)
                MyReader.SetDelimiters(New String() {Delimiter})
                While Not MyReader.EndOfData
                    Fields = MyReader.ReadFields()
                    Dim Obj As Department = ObjectSpace.CreateObject(Of Department)()
                    ObjectSpace.CommitChanges()
                    ' Departments use column 0 for the serial and column 1 for the name.
                    ' SubDepartment.txt and employees look them up by that serial.
                    Obj.SerialNo = Replace(Fields(0), "'", "")
                    Obj.NativeName = Replace(Fields(1), "'", "")

                    Obj.LUUser = AdminUser
                    Obj.CRUser = AdminUser
                    Obj.LUDate = Date.Now
                    Obj.CRDate = Date.Now
                End While
            End Using
        Catch ex As Exception
            MsgBox("Error in filling Department")
        End Try
        ObjectSpace.CommitChanges()


        'SubDepartment

        Try
            Qry = "Data\SubDepartment.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(Qry)
                MyReader.SetDelimiters(New String() {Delimiter})
                While Not MyReader.EndOfData
                    Fields = MyReader.ReadFields()
                    Dim Obj As SubDepartment = ObjectSpace.CreateObject(Of SubDepartment)()
                    ObjectSpace.CommitChanges()
                    Obj.SerialNo = Replace(Fields(1), "'", "")
                    ' The parent department comes from column 0 and the sub-department's own
                    ' serial from column 1. If the serial is unknown, Department stays Nothing.
                    Obj.Department = ObjectSpace.FindObject(Of Department)(New BinaryOperator("SerialNo", Replace(Fields(0), "'", "")))
                    Obj.NativeName = Replace(Fields(2), "'", "")
                    Obj.LUUser = AdminUser
                    Obj.CRUser = AdminUser
                    Obj.LUDate = Date.Now
                    Obj.CRDate = Date.Now
                End While
            End Using
        Catch ex As Exception
            MsgBox("Error in filling SubDepartment")
        End Try
        ObjectSpace.CommitChanges()

        'General

        Try
            ' The record is created only when no GeneralSetting with SerialNo 1 exists, so reruns
            ' keep a single record. This block has no commit of its own; the record is saved by
            ' the next CommitChanges in the employee import.
            If IsNothing(ObjectSpace.FindObject(Of HR.GeneralSetting)(New BinaryOperator("SerialNo", 1))) Then
                Dim Obj As GeneralSetting = ObjectSpace.CreateObject(Of GeneralSetting)()
                Obj.SerialNo = 1
            End If
        Catch ex As Exception
            MsgBox("Error in filling GeneralSetting")
        End Try

        'Employees form Txt
        Try

            Qry = "Data\Employees.txt"
            Dim Status As Integer
            Dim GenderId As Integer
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(Qry)
                MyReader.SetDelimiters(New String() {Delimiter})

                While Not MyReader.EndOfData
                    Fields = MyReader.ReadFields()
                    Dim Obj As HrEmployee = ObjectSpace.CreateObject(Of HrEmployee)()
                    ObjectSpace.CommitChanges()
                    ' The employee number in column 0 becomes SerialNo, CardNo and
                    ' EmployeeArchiveCode. Every later file finds employees by this SerialNo.
                    Obj.SerialNo = Replace(Fields(0), "'", "")
                    Obj.CardNo = Replace(Fields(0), "'", "")

                    Obj.NativeName = Replace(Fields(1), "'", "")
                    ' A source value of 1 yields 1, and any other number yields 0. The text is
                    ' compared numerically, so an empty column throws and ends the employee
                    ' import.
                    Obj.SalaryType = IIf(Replace(Fields(2), "'", "") = 1, 1, 0)
                    Obj.JobStatus = Replace(Fields(3), "'", "")
                    Obj.EmployeeArchiveCode = Replace(Fields(0), "'", "")
                    ' Only code 1 maps to Male; every other code, including 0, gives Female. An
                    ' empty column fails the Integer conversion.
                    GenderId = Replace(Fields(5), "'", "")
                    If GenderId = 1 Then
                        Obj.Gender = HrEmployee.GenderList.Male
                    Else
                        Obj.Gender = HrEmployee.GenderList.Female
                    End If
                    ' Dates are parsed only when the column is non-empty, so a blank date leaves
                    ' the property at its default. Date.Parse reads the text in the current
                    ' culture's format.
                    If Replace(Fields(6), "'", "") <> "" Then Obj.BirthDate = Date.Parse(Replace(Fields(6), "'", ""))
                    Obj.IdNo = Replace(Fields(7), "'", "")
                    ' City and area are each looked up by their own SerialNo. The CityD lookup is
                    ' not limited to the chosen CityH.
                    Obj.CityH = ObjectSpace.FindObject(Of CityH)(New BinaryOperator("SerialNo", Replace(Fields(8), "'", "")))
                    Obj.CityD = ObjectSpace.FindObject(Of CityD)(New BinaryOperator("SerialNo", Replace(Fields(9), "'", "")))
                    ' The three address columns are joined with " - " even when some are empty.
                    ' For example, Main, 4 and an empty third column give "Main - 4 - ".
                    Obj.AddressDescription = Replace(Fields(10), "'", "") & " - " & Replace(Fields(11), "'", "") & " - " & Replace(Fields(12), "'", "")
                    Obj.Telephone = Replace(Fields(13), "'", "")
                    Obj.MobileNo = Replace(Fields(14), "'", "")

                    ' A qualification record is added only when column 16 is filled, and it always
                    ' gets SerialNo 1. Major stores the major's NativeName text, not a reference.
                    ' It is skipped when column 17 is empty or 0, and AndAlso keeps the numeric
                    ' comparison from running on empty text. A major serial that matches nothing
                    ' makes reading NativeName throw, which ends the employee import.
                    If Replace(Fields(16), "'", "") <> "" Then
                        Dim objHrEmployeeQualifications As EmployeeQualifications = ObjectSpace.CreateObject(Of EmployeeQualifications)()
                        objHrEmployeeQualifications.SerialNo = 1

                        objHrEmployeeQualifications.Qualification = ObjectSpace.FindObject(Of Qualification)(New BinaryOperator("SerialNo", Replace(Fields(16), "'", "")))
                        If Replace(Fields(17), "'", "") <> "" AndAlso Replace(Fields(17), "'", "") <> 0 Then objHrEmployeeQualifications.Major = (ObjectSpace.FindObject(Of Major)(New BinaryOperator("SerialNo", Replace(Fields(17), "'", "")))).NativeName
                        objHrEmployeeQualifications.UniversityName = Replace(Fields(18), "'", "")
                    End If
                    ' HireDate uses Date.Parse while TenureDate uses CDate. Both read the text in
                    ' the current culture's format and run only for non-empty text.
                    If Replace(Fields(20), "'", "") <> "" Then Obj.HireDate = Date.Parse(Replace(Fields(20), "'", ""))
                    If Replace(Fields(21), "'", "") <> "" Then Obj.TenureDate = CDate(Replace(Fields(21), "'", ""))
                    Obj.Department = ObjectSpace.FindObject(Of Department)(New BinaryOperator("SerialNo", Replace(Fields(22), "'", "")))
                    Obj.SubDepartment = ObjectSpace.FindObject(Of SubDepartment)(New BinaryOperator("SerialNo", Replace(Fields(23), "'", "")))
                    Obj.TenureStatus = ObjectSpace.FindObject(Of TenureStatus)(New BinaryOperator("SerialNo", Replace(Fields(24), "'", "")))
                    Status = Replace(Fields(25), "'", "")
                    ' Codes 1 to 4 map to Single, Married, Divorced and Widowed, and any other
                    ' number leaves MaritalStatus unset. An empty column already throws when
                    ' converted to Status.
                    If Status = 1 Then
                        Obj.MaritalStatus = HrEmployee.MaritalStatusList.Single
                    ElseIf Status = 2 Then
                        Obj.MaritalStatus = HrEmployee.MaritalStatusList.Married
                    ElseIf Status = 3 Then
                        Obj.MaritalStatus = HrEmployee.MaritalStatusList.Divorced
                    ElseIf Status = 4 Then
                        Obj.MaritalStatus = HrEmployee.MaritalStatusList.Widowed
                    End If
                    Obj.Cadre = ObjectSpace.FindObject(Of Cadre)(New BinaryOperator("SerialNo", Replace(Fields(26), "'", "")))
                    ' MinimumSalary is set only when column 27 is filled; otherwise it keeps its
                    ' default.
                    If Replace(Fields(27), "'", "") <> "" Then Obj.MinimumSalary = Replace(Fields(27), "'", "")

                    ' This uses the same currency code mapping as AllowanceD, read from column 28.
                    ' An empty column again defaults to code 1.
                    Dim Kind As Integer = IIf(Replace(Fields(28), "'", "") = "", 1, Replace(Fields(28), "'", ""))
                    If Kind = 1 Or Kind = 101 Then
                        Obj.Currency = ObjectSpace.FindObject(Of tblCurrency)(New BinaryOperator("SerialNo", 2))
                    ElseIf Kind = 2 Then
                        Obj.Currency = ObjectSpace.FindObject(Of tblCurrency)(New BinaryOperator("SerialNo", 1))
                    ElseIf Kind = 3 Then
                        Obj.Currency = ObjectSpace.FindObject(Of tblCurrency)(New BinaryOperator("SerialNo", 3))
                    End If

                    ' VacationGroup, SalaryAmount and TaxStatus are set only from non-empty
                    ' columns. TaxStatus is shifted down by one, as in AllowanceD, so 2 stores 1.
                    If Replace(Fields(29), "'", "") <> "" Then Obj.VacationGroup = ObjectSpace.FindObject(Of VacationGroup)(New BinaryOperator("SerialNo", Replace(Fields(29), "'", "")))
                    If Replace(Fields(31), "'", "") <> "" Then Obj.SalaryAmount = Replace(Fields(31), "'", "")
                    If Replace(Fields(36), "'", "") <> "" Then Obj.TaxStatus = Replace(Fields(36), "'", "") - 1
                    ' The bank lookup is skipped when the code is empty or 0. AccountNo is copied
                    ' as it stands, even when empty.
                    If Replace(Fields(38), "'", "") <> "" AndAlso Replace(Fields(38), "'", "") <> 0 Then Obj.Bank = ObjectSpace.FindObject(Of tblBank)(New BinaryOperator("SerialNo", Replace(Fields(38), "'", "")))
                    Obj.AccountNo = Replace(Fields(39), "'", "")
                    ' The job title is looked up only when column 42 is filled. The description,
                    ' passport and saving-share columns after it are assigned without an empty
                    ' check.
                    If Replace(Fields(42), "'", "") <> "" Then Obj.JobTitle = ObjectSpace.FindObject(Of JobTitle)(New BinaryOperator("SerialNo", Replace(Fields(42), "'", "")))

                    Obj.JobDescription = Replace(Fields(43), "'", "")
                    Obj.PassportId = Replace(Fields(44), "'", "")
                    Obj.PassportSource = Replace(Fields(45), "'", "")
                    Obj.SavingEmployeeShareValue = Replace(Fields(46), "'", "")
                    Obj.LUUser = AdminUser
                    Obj.CRUser = AdminUser
                    Obj.LUDate = Date.Now
                    Obj.CRDate = Date.Now


                End While
            End Using

        Catch ex As Exception
            ' Unlike the earlier sections, this handler adds the exception text to the message.
            ' The employees created before the failure are still committed below.
            MsgBox("Error in filling Employees... " & ex.Message.ToString)
        End Try
        ObjectSpace.CommitChanges()


        'EMP CONT ALLWANCE

        Try
            Qry = "Data\EMP_CONT_ALLWANCE.txt"
            Dim I As Integer = 0
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(Qry)
                MyReader.SetDelimiters(New String() {Delimiter})
                While Not MyReader.EndOfData
                    Fields = MyReader.ReadFields()
                    Dim Obj As EmployeeContinuousAllowance = ObjectSpace.CreateObject(Of EmployeeContinuousAllowance)()
                    ObjectSpace.CommitChanges()

                    ' The employee is found by the SerialNo it received from column 0 of
                    ' Employees.txt. An unknown number leaves HrEmployee as Nothing.
                    Obj.HrEmployee = ObjectSpace.FindObject(Of HrEmployee)((New BinaryOperator("SerialNo", Replace(Fields(0), "'", ""))))
                    Obj.SerialNo = Replace(Fields(5), "'", "")
                    ' The allowance header is matched on its serial from column 2, its group
                    ' number from column 1 and its cadre from column 4. These are the three keys
                    ' AllowanceH was imported with.
                    Obj.AllowanceH = ObjectSpace.FindObject(Of AllowanceH)(New BinaryOperator("SerialNo", Replace(Fields(2), "'", "")) _
                                                                           And New BinaryOperator("AllowanceGroupNo", Replace(Fields(1), "'", "")) _
                                                                           And New BinaryOperator("Cadre", ObjectSpace.FindObject(Of Cadre) _
                                                                                              (New BinaryOperator("SerialNo", Replace(Fields(4), "'", "")))))

                    ' The detail row is matched on its serial from column 3 and on the header
                    ' found by the same three keys. That header is looked up a second time here
                    ' rather than reusing Obj.AllowanceH.
                    Obj.AllowanceD = ObjectSpace.FindObject(Of AllowanceD)(New BinaryOperator("SerialNo", Replace(Fields(3), "'", "")) _
                                                                           And New BinaryOperator("AllowanceH", ObjectSpace.FindObject(Of AllowanceH)(New BinaryOperator("SerialNo", Replace(Fields(2), "'", "")) _
                                                                           And New BinaryOperator("AllowanceGroupNo", Replace(Fields(1), "'", "")) _
                                                                           And New BinaryOperator("Cadre", ObjectSpace.FindObject(Of Cadre) _
                                                                                              (New BinaryOperator("SerialNo", Replace(Fields(4), "'", "")))))))

                    Obj.Cadre = ObjectSpace.FindObject(Of Cadre)(New BinaryOperator("SerialNo", Replace(Fields(4), "'", "")))

                    If Replace(Fields(6), "'", "") <> "" Then Obj.StartingDate = Date.Parse(Replace(Fields(6), "'", ""))

                    ' The flag text is converted implicitly to the property type, so numeric text
                    ' such as 0 or 1 converts.
                    Obj.IsStopped = Replace(Fields(7), "'", "")
                    If Replace(Fields(8), "'", "") <> "" Then Obj.StoppedDate = Date.Parse(Replace(Fields(8), "'", ""))

                    ' A non-empty, non-zero value in column 9 wins and makes the allowance a fixed
                    ' Value. Otherwise a filled column 10 makes it a Ratio, and with neither it is
                    ' a Value of 0. Examples: 12 and 5 give Value 12 with rate 0; empty and 5 give
                    ' Ratio 5; 0 and empty give Value 0 with rate 0.
                    If Replace(Fields(9), "'", "") <> "" Then
                        If Replace(Fields(9), "'", "") <> 0 Then
                            Obj.ValueType = EmployeeContinuousAllowance.ValueTypeList.Value
                            Obj.AllowanceValue = Replace(Fields(9), "'", "")
                            Obj.AllowanceRate = 0
                        Else
                            If Replace(Fields(10), "'", "") <> "" Then
                                Obj.ValueType = EmployeeContinuousAllowance.ValueTypeList.Ratio
                                Obj.AllowanceValue = 0
                                Obj.AllowanceRate = Replace(Fields(10), "'", "")
                            Else
                                Obj.ValueType = EmployeeContinuousAllowance.ValueTypeList.Value
                                Obj.AllowanceValue = 0
                                Obj.AllowanceRate = 0
                            End If
                        End If
                    Else
                        If Replace(Fields(10), "'", "") <> "" Then
                            Obj.ValueType = EmployeeContinuousAllowance.ValueTypeList.Ratio
                            Obj.AllowanceValue = 0
                            Obj.AllowanceRate = Replace(Fields(10), "'", "")
                        Else
                            Obj.ValueType = EmployeeContinuousAllowance.ValueTypeList.Value
                            Obj.AllowanceValue = 0
                            Obj.AllowanceRate = 0
                        End If
                    End If


                    Dim AllowanceTypeId As Integer
                    ' For employee allowances the type code comes from column 11, not column 10.
                    ' It then passes through the same shift-by-one mapping.
                    AllowanceTypeId = Replace(Fields(11), "'", "")
                    If AllowanceTypeId > 0 Then
                        Obj.AllowanceType = AllowanceTypeId + 1
                    ElseIf AllowanceTypeId < 0 Then
                        Obj.AllowanceType = AllowanceTypeId - 1
                    Else
                        Obj.AllowanceType = EmployeeContinuousAllowance.AllowanceTypeList.NetMinus
                    End If

                    ' An empty currency column defaults to code 1. The reference, name, serial and
                    ' HrCurrencyRate are all taken from the mapped currency, which is found again
                    ' for each property.
                    Dim CurrencyId As Integer = IIf(Replace(Fields(12), "'", "") = "", 1, Replace(Fields(12), "'", ""))
                    If CurrencyId = 1 Or CurrencyId = 101 Then
                        ' If the mapped currency does not exist, reading NativeName on Nothing
                        ' throws, and the rest of EMP_CONT_ALLWANCE.txt is skipped.
                        Obj.Currency = ObjectSpace.FindObject(Of tblCurrency)(New BinaryOperator("SerialNo", 2))
                        Obj.CurrencyName = ObjectSpace.FindObject(Of tblCurrency)(New BinaryOperator("SerialNo", 2)).NativeName
                        Obj.CurrencyNo = ObjectSpace.FindObject(Of tblCurrency)(New BinaryOperator("SerialNo", 2)).SerialNo
                        Obj.CurrencyRate = ObjectSpace.FindObject(Of tblCurrency)(New BinaryOperator("SerialNo", 2)).HrCurrencyRate
                    ElseIf CurrencyId = 2 Then
                        Obj.Currency = ObjectSpace.FindObject(Of tblCurrency)(New BinaryOperator("SerialNo", 1))
                        Obj.CurrencyName = ObjectSpace.FindObject(Of tblCurrency)(New BinaryOperator("SerialNo", 1)).NativeName
                        Obj.CurrencyNo = ObjectSpace.FindObject(Of tblCurrency)(New BinaryOperator("SerialNo", 1)).SerialNo
                        Obj.CurrencyRate = ObjectSpace.FindObject(Of tblCurrency)(New BinaryOperator("SerialNo", 1)).HrCurrencyRate
                    ElseIf CurrencyId = 3 Then
                        Obj.Currency = ObjectSpace.FindObject(Of tblCurrency)(New BinaryOperator("SerialNo", 3))
                        Obj.CurrencyName = ObjectSpace.FindObject(Of tblCurrency)(New BinaryOperator("SerialNo", 3)).NativeName
                        Obj.CurrencyNo = ObjectSpace.FindObject(Of tblCurrency)(New BinaryOperator("SerialNo", 3)).SerialNo
                        Obj.CurrencyRate = ObjectSpace.FindObject(Of tblCurrency)(New BinaryOperator("SerialNo", 3)).HrCurrencyRate
                    End If

                    ' Every imported allowance gets TaxStatus Dependent. This file supplies no
                    ' column for it.
                    Obj.TaxStatus = EmployeeContinuousAllowance.TaxStatusList.Dependent
                    Obj.LUUser = AdminUser
                    Obj.CRUser = AdminUser
                    Obj.LUDate = Date.Now
                    Obj.CRDate = Date.Now
                    I = I + 1

                End While
            End Using
        Catch ex As Exception
            MsgBox("Error in filling EMP CONT ALLWANCE... " & ex.Message.ToString)
        End Try
        ObjectSpace.CommitChanges()


        'EMP LOAN H

        Try
            Qry = "Data\EMP_LOAN_H.txt"

            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(Qry)
                MyReader.SetDelimiters(New String() {Delimiter})
                While Not MyReader.EndOfData
                    Fields = MyReader.ReadFields()
                    Dim Obj As EmployeeLoanH = ObjectSpace.CreateObject(Of EmployeeLoanH)()
                    ObjectSpace.CommitChanges()

                    ' The employee comes from column 0, the loan's own serial from column 1, and
                    ' the loan type from column 2. LoanTypes.txt therefore has to be loaded first.
                    Obj.HrEmployee = ObjectSpace.FindObject(Of HrEmployee)((New BinaryOperator("SerialNo", Replace(Fields(0), "'", ""))))
                    Obj.SerialNo = Replace(Fields(1), "'", "")
                    Obj.LoanType = ObjectSpace.FindObject(Of LoanType)(New BinaryOperator("SerialNo", Replace(Fields(2), "'", "")))

                    ' The loan date and the first installment date are parsed only when filled.
                    ' The amounts and stop flags are converted implicitly on assignment.
                    If Replace(Fields(3), "'", "") <> "" Then Obj.LoanDate = Date.Parse(Replace(Fields(3), "'", ""))

                    Obj.LoanAmount = Replace(Fields(4), "'", "")
                    Obj.InstallmentAmount = Replace(Fields(5), "'", "")
                    If Replace(Fields(6), "'", "") <> "" Then Obj.LoanInstallmentDate = Date.Parse(Replace(Fields(6), "'", ""))
                    Obj.TemporaryStopped = Replace(Fields(7), "'", "")
                    Obj.PermanentStopped = Replace(Fields(8), "'", "")
                    Obj.Note = Replace(Fields(9), "'", "")

                    ' The 1/101, 2, 3 currency mapping used elsewhere is applied here to the value
                    ' read from column 1.
                    Dim Kind As Integer = IIf(Replace(Fields(1), "'", "") = "", 1, Replace(Fields(1), "'", ""))
                    If Kind = 1 Or Kind = 101 Then
                        Obj.Currency = ObjectSpace.FindObject(Of tblCurrency)(New BinaryOperator("SerialNo", 2))
                    ElseIf Kind = 2 Then
                        Obj.Currency = ObjectSpace.FindObject(Of tblCurrency)(New BinaryOperator("SerialNo", 1))
                    ElseIf Kind = 3 Then
                        Obj.Currency = ObjectSpace.FindObject(Of tblCurrency)(New BinaryOperator("SerialNo", 3))
                    End If

                    Obj.LUUser = AdminUser
                    Obj.CRUser = AdminUser
                    Obj.LUDate = Date.Now
                    Obj.CRDate = Date.Now

                    ' Every imported loan is marked approved, both through the Approved flag and
                    ' through its Status.
                    Obj.Approved = True
                    Obj.Status = EmployeeLoanH.LoanStatusList.Approved
                End While
            End Using
        Catch ex As Exception
            MsgBox("Error in filling EMP LOAN H... " & ex.Message.ToString)
        End Try
        ObjectSpace.CommitChanges()
        'EMP LOAN D

        Try
            Qry = "Data\EMP_LOAN_D.txt"

            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(Qry)
                MyReader.SetDelimiters(New String() {Delimiter})
                While Not MyReader.EndOfData
                    Fields = MyReader.ReadFields()
                    Dim Obj As EmployeeLoanD = ObjectSpace.CreateObject(Of EmployeeLoanD)()
                    ObjectSpace.CommitChanges()

                    ' The loan header is found by SerialNo alone from column 1, so EMP_LOAN_H.txt
                    ' must be imported first. When several headers share a serial, the criteria
                    ' does not pick among them.
                    Obj.EmployeeLoanH = ObjectSpace.FindObject(Of EmployeeLoanH)((New BinaryOperator("SerialNo", Replace(Fields(1), "'", ""))))
                    Obj.SerialNo = Replace(Fields(2), "'", "")
                    ' Only type code 1 means FromSalary, and any other number gives Cash. Empty
                    ' text fails the numeric comparison and ends the file.
                    If Replace(Fields(3), "'", "") = 1 Then
                        Obj.Type = EmployeeLoanD.PayTypeList.FromSalary
                    Else
                        Obj.Type = EmployeeLoanD.PayTypeList.Cash
                    End If
                    ' The nested Try swallows a bad or empty pay date, leaving PayDate unset while
                    ' the row continues. Other dates in this method are instead checked for empty
                    ' text before parsing.
                    Try
                        Obj.PayDate = Date.Parse(Replace(Fields(4), "'", ""))
                    Catch ex As Exception
                    End Try

                    Obj.PayAmount = Replace(Fields(5), "'", "")
                    Obj.Note = Replace(Fields(7), "'", "")
                    ' ExecuteMonth defaults to 0 when column 6 is empty.
                    Obj.ExecuteMonth = IIf(Replace(Fields(6), "'", "") = "", 0, Replace(Fields(6), "'", ""))
                    Obj.LUUser = AdminUser
                    Obj.CRUser = AdminUser
                    Obj.LUDate = Date.Now
                    Obj.CRDate = Date.Now
                End While
            End Using
        Catch ex As Exception
            MsgBox("Error in filling EMP LOAN D... " & ex.Message.ToString)
        End Try
        ObjectSpace.CommitChanges()


        'EMP PROMOTIONS
        Try
            Qry = "Data\EmpPromotion.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(Qry)
                MyReader.SetDelimiters(New String() {Delimiter})
                ' Serial numbers promotions in file order, so the first row gets 1 and the second
                ' 2, whatever the file contains.
                Dim Serial As Integer = 0
                ' The direct cast requires the updater's ObjectSpace to be an XPObjectSpace. Its
                ' session runs the raw SQL update further down.
                Dim sess As DevExpress.Xpo.Session = CType(ObjectSpace, XPObjectSpace).Session
                While Not MyReader.EndOfData
                    Fields = MyReader.ReadFields()
                    Dim Obj As EmployeePromotion = ObjectSpace.CreateObject(Of EmployeePromotion)()
                    ObjectSpace.CommitChanges()
                    Obj.SerialNo = Serial + 1
                    Obj.HrEmployee = ObjectSpace.FindObject(Of HrEmployee)(New BinaryOperator("SerialNo", Replace(Fields(0), "'", "")))
                    Obj.Cadre = ObjectSpace.FindObject(Of Cadre)(New BinaryOperator("SerialNo", Replace(Fields(3), "'", "")))
                    ' The scale header is found by its serial from column 1 and the cadre from
                    ' column 3. The scale step is then found by its serial from column 2 within
                    ' that header.
                    Obj.ScaleH = ObjectSpace.FindObject(Of ScaleH)(New BinaryOperator("SerialNo", Replace(Fields(1), "'", "")) _
                                                                And New BinaryOperator("Cadre", ObjectSpace.FindObject(Of Cadre) _
                                                                (New BinaryOperator("SerialNo", Replace(Fields(3), "'", "")))))
                    Obj.ScaleD = ObjectSpace.FindObject(Of ScaleD)(New BinaryOperator("SerialNo", Replace(Fields(2), "'", "")) _
                                                                And New BinaryOperator("ScaleH", Obj.ScaleH))
                    If Replace(Fields(4), "'", "") <> "" Then Obj.StartingDate = Date.Parse(Replace(Fields(4), "'", ""))

                    ' Column 5 supplies the stop flag, and it decides below whether the employee's
                    ' current scale is overwritten.
                    Obj.IsStop = Replace(Fields(5), "'", "")
                    If Replace(Fields(6), "'", "") <> "" Then Obj.StoppingDate = Date.Parse(Replace(Fields(6), "'", ""))
                    Obj.Notes = Replace(Fields(7), "'", "")
                    Obj.LUUser = AdminUser
                    Obj.CRUser = AdminUser
                    Obj.LUDate = Date.Now
                    Obj.CRDate = Date.Now
                    Serial = Serial + 1
                    Try
                        ' For rows not marked stopped whose employee was found, ScaleH and ScaleD
                        ' are written straight to the HrEmployee table by SQL, outside the
                        ' ObjectSpace. Rows run in file order, so when an employee has several
                        ' active promotions the last row wins. A missing ScaleH or ScaleD makes
                        ' reading Oid throw; the inner Try reports it and moves on to the next
                        ' row.
                        If Replace(Fields(5), "'", "") = 0 And Not IsNothing(Obj.HrEmployee) Then
                            sess.ExecuteNonQuery("Update HrEmployee set ScaleH = '" & Obj.ScaleH.Oid.ToString & "' , ScaleD = '" & Obj.ScaleD.Oid.ToString & "' " & "WHERE Oid = '" & Obj.HrEmployee.Oid.ToString & "' ")
                        End If
                    Catch ex As Exception
                        MsgBox("Error in EMP Promotions... " & ex.Message.ToString)
                    End Try
                End While
            End Using
        Catch ex As Exception
            MsgBox("Error in filling EMP Promotions... " & ex.Message.ToString)
        End Try
        ObjectSpace.CommitChanges()

        'EMP CHILDREN
        Try
            Qry = "Data\EMP_CHILDREN.txt"

            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(Qry)
                MyReader.SetDelimiters(New String() {Delimiter})
                While Not MyReader.EndOfData
                    Fields = MyReader.ReadFields()
                    Dim Obj As EmployeeChildren = ObjectSpace.CreateObject(Of EmployeeChildren)()
                    ObjectSpace.CommitChanges()

                    ' Children are attached by the employee SerialNo in column 0, so Employees.txt
                    ' must load first.
                    Obj.HrEmployee = ObjectSpace.FindObject(Of HrEmployee)(New BinaryOperator("SerialNo", Replace(Fields(0), "'", "")))
                    Obj.SerialNo = Replace(Fields(1), "'", "")
                    If Replace(Fields(2), "'", "") <> "" Then Obj.RegistrationDate = Date.Parse(Replace(Fields(2), "'", ""))

                    Obj.NativeName = Replace(Fields(3), "'", "")
                    Obj.ChildId = Replace(Fields(4), "'", "")
                    If Replace(Fields(5), "'", "") <> "" Then Obj.BirthDate = Date.Parse(Replace(Fields(5), "'", ""))

                    ' The flag columns default to 0 when empty and otherwise convert implicitly.
                    ' The same pattern is used for TaxAvailable, AllowanceAvailable and Student.
                    Obj.IsStopped = IIf(Replace(Fields(6), "'", "") = "", 0, Replace(Fields(6), "'", ""))
                    If Replace(Fields(7), "'", "") <> "" Then Obj.StoppedDate = Date.Parse(Replace(Fields(7), "'", ""))
                    Obj.StoppedReason = Replace(Fields(8), "'", "")
                    ' Codes 1 to 4 map to Son, Parent, Brother and Wife, and any other number
                    ' leaves Relation unset. Each branch converts column 9 again, and empty text
                    ' throws at the first comparison.
                    If Replace(Fields(9), "'", "") = 1 Then
                        Obj.Relation = EmployeeChildren.RelationList.Son
                    ElseIf Replace(Fields(9), "'", "") = 2 Then
                        Obj.Relation = EmployeeChildren.RelationList.Parent
                    ElseIf Replace(Fields(9), "'", "") = 3 Then
                        Obj.Relation = EmployeeChildren.RelationList.Brother
                    ElseIf Replace(Fields(9), "'", "") = 4 Then
                        Obj.Relation = EmployeeChildren.RelationList.Wife
                    End If
                    Obj.TaxAvailable = IIf(Replace(Fields(10), "'", "") = "", 0, Replace(Fields(10), "'", ""))
                    Obj.AllowanceAvailable = IIf(Replace(Fields(11), "'", "") = "", 0, Replace(Fields(11), "'", ""))
                    Obj.Student = IIf(Replace(Fields(12), "'", "") = "", 0, Replace(Fields(12), "'", ""))
                    Obj.LUUser = AdminUser
                    Obj.CRUser = AdminUser
                    Obj.LUDate = Date.Now
                    Obj.CRDate = Date.Now
                End While
            End Using
        Catch ex As Exception
            MsgBox("Error in filling EMP CHILDREN... " & ex.Message.ToString)
        End Try
        ObjectSpace.CommitChanges()

        ' TestObjectForBonus
        If IsNothing(ObjectSpace.FindObject(Of TestObjectForBonus)(New BinaryOperator("Id", 1))) Then
            ' The record is created only when no TestObjectForBonus with Id 1 exists, so reruns
            ' keep a single seed record with BonusValue 0.
            Dim Obj As TestObjectForBonus = ObjectSpace.CreateObject(Of TestObjectForBonus)()
            Obj.BonusValue = 0
            Obj.Id = 1
        End If
        ObjectSpace.CommitChanges()

        ' TempCreateEmployeePlan 
        If IsNothing(ObjectSpace.FindObject(Of TempCreateEmployeePlan)(New BinaryOperator("SerialNo", 1))) Then
            ' The same create-if-missing rule applies here, keyed on SerialNo 1. An existing plan
            ' record is left untouched.
            Dim Obj As TempCreateEmployeePlan = ObjectSpace.CreateObject(Of TempCreateEmployeePlan)()
            Obj.SerialNo = 1
        End If
        ObjectSpace.CommitChanges()


        ' DeviceMangement
        If IsNothing(ObjectSpace.FindObject(Of DeviceManagement)(New BinaryOperator("SerialNo", 1))) Then
            ' Seeds one DeviceManagement record with fixed connection values when none with
            ' SerialNo 1 exists. An existing record keeps its current values, so reruns never
            ' overwrite an edited device setting.
            Dim Obj As DeviceManagement = ObjectSpace.CreateObject(Of DeviceManagement)()
            Obj.SerialNo = 1
            Obj.IP = "10.0.0.201"
            Obj.Model = DeviceManagement.ModelList.ZK
            Obj.Port = "4370"
            Obj.ConnectionType = DeviceManagement.ConnectionTypeList.IP
        End If
        ' This final commit saves the seed records created just above it.
        ObjectSpace.CommitChanges()


    End Sub

End Class
