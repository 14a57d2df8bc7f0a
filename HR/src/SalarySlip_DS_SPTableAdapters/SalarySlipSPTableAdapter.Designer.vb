Namespace SalarySlip_DS_SPTableAdapters
    
    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _ 
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Public Class SalarySlipSPTableAdapter
        Inherits Global.System.ComponentModel.Component
        
        Private WithEvents _adapter As Global.System.Data.SqlClient.SqlDataAdapter
        
        Private _connection As Global.System.Data.SqlClient.SqlConnection
        
        Private _transaction As Global.System.Data.SqlClient.SqlTransaction
        
        Private _commandCollection() As Global.System.Data.SqlClient.SqlCommand
        
        Private _clearBeforeFill As Boolean
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.ClearBeforeFill = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Friend ReadOnly Property Adapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Get
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter
                End If
                Return Me._adapter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Property Connection() As Global.System.Data.SqlClient.SqlConnection
            Get
                If (Me._connection Is Nothing) Then
                    Me.InitConnection
                End If
                Return Me._connection
            End Get
            Set
                Me._connection = value
                If (Not (Me.Adapter.InsertCommand) Is Nothing) Then
                    Me.Adapter.InsertCommand.Connection = value
                End If
                If (Not (Me.Adapter.DeleteCommand) Is Nothing) Then
                    Me.Adapter.DeleteCommand.Connection = value
                End If
                If (Not (Me.Adapter.UpdateCommand) Is Nothing) Then
                    Me.Adapter.UpdateCommand.Connection = value
                End If
                Dim i As Integer = 0
                Do While (i < Me.CommandCollection.Length)
                    If (Not (Me.CommandCollection(i)) Is Nothing) Then
                        CType(Me.CommandCollection(i),Global.System.Data.SqlClient.SqlCommand).Connection = value
                    End If
                    i = (i + 1)
                Loop
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Property Transaction() As Global.System.Data.SqlClient.SqlTransaction
            Get
                Return Me._transaction
            End Get
            Set
                Me._transaction = value
                Dim i As Integer = 0
                Do While (i < Me.CommandCollection.Length)
                    Me.CommandCollection(i).Transaction = Me._transaction
                    i = (i + 1)
                Loop
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.DeleteCommand) Is Nothing)) Then
                    Me.Adapter.DeleteCommand.Transaction = Me._transaction
                End If
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.InsertCommand) Is Nothing)) Then
                    Me.Adapter.InsertCommand.Transaction = Me._transaction
                End If
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.UpdateCommand) Is Nothing)) Then
                    Me.Adapter.UpdateCommand.Transaction = Me._transaction
                End If
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected ReadOnly Property CommandCollection() As Global.System.Data.SqlClient.SqlCommand()
            Get
                If (Me._commandCollection Is Nothing) Then
                    Me.InitCommandCollection
                End If
                Return Me._commandCollection
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set
                Me._clearBeforeFill = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitAdapter()
            Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter()
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping()
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "SalarySlipSP"
            tableMapping.ColumnMappings.Add("Oid", "Oid")
            tableMapping.ColumnMappings.Add("SalaryMonth", "SalaryMonth")
            tableMapping.ColumnMappings.Add("CalculatedDate", "CalculatedDate")
            tableMapping.ColumnMappings.Add("Printed", "Printed")
            tableMapping.ColumnMappings.Add("NoDayWorking", "NoDayWorking")
            tableMapping.ColumnMappings.Add("Approved", "Approved")
            tableMapping.ColumnMappings.Add("ApprovedBy", "ApprovedBy")
            tableMapping.ColumnMappings.Add("ApprovedDate", "ApprovedDate")
            tableMapping.ColumnMappings.Add("Selected", "Selected")
            tableMapping.ColumnMappings.Add("CurrencyNo", "CurrencyNo")
            tableMapping.ColumnMappings.Add("CurrencyName", "CurrencyName")
            tableMapping.ColumnMappings.Add("CurrencyRate", "CurrencyRate")
            tableMapping.ColumnMappings.Add("SecondCurrencyNo", "SecondCurrencyNo")
            tableMapping.ColumnMappings.Add("SecondCurrencyName", "SecondCurrencyName")
            tableMapping.ColumnMappings.Add("SecondCurrencyRate", "SecondCurrencyRate")
            tableMapping.ColumnMappings.Add("TaxLow", "TaxLow")
            tableMapping.ColumnMappings.Add("SerialNo", "SerialNo")
            tableMapping.ColumnMappings.Add("NativeName", "NativeName")
            tableMapping.ColumnMappings.Add("ForigenName", "ForigenName")
            tableMapping.ColumnMappings.Add("CRDate", "CRDate")
            tableMapping.ColumnMappings.Add("CRUser", "CRUser")
            tableMapping.ColumnMappings.Add("LUDate", "LUDate")
            tableMapping.ColumnMappings.Add("LUUser", "LUUser")
            tableMapping.ColumnMappings.Add("SecondCurrency", "SecondCurrency")
            tableMapping.ColumnMappings.Add("AllowCNew", "AllowCNew")
            tableMapping.ColumnMappings.Add("Currency", "Currency")
            tableMapping.ColumnMappings.Add("CalculateCurrencyDifference", "CalculateCurrencyDifference")
            tableMapping.ColumnMappings.Add("CurrencyDifference", "CurrencyDifference")
            tableMapping.ColumnMappings.Add("RatioOfCurrencyDifference", "RatioOfCurrencyDifference")
            tableMapping.ColumnMappings.Add("CreatedVoucher", "CreatedVoucher")
            tableMapping.ColumnMappings.Add("OptimisticLockField", "OptimisticLockField")
            tableMapping.ColumnMappings.Add("GCRecord", "GCRecord")
            tableMapping.ColumnMappings.Add("HasMonthlyVariables", "HasMonthlyVariables")
            tableMapping.ColumnMappings.Add("ObligationCreated", "ObligationCreated")
            tableMapping.ColumnMappings.Add("BankOfRetirement", "BankOfRetirement")
            tableMapping.ColumnMappings.Add("RetirementAmount", "RetirementAmount")
            tableMapping.ColumnMappings.Add("CanceledApproved", "CanceledApproved")
            tableMapping.ColumnMappings.Add("Oid1", "Oid1")
            tableMapping.ColumnMappings.Add("EmployeeSalaryH", "EmployeeSalaryH")
            tableMapping.ColumnMappings.Add("MaritalNo", "MaritalNo")
            tableMapping.ColumnMappings.Add("ParentsNo", "ParentsNo")
            tableMapping.ColumnMappings.Add("UniversityStudentsNo", "UniversityStudentsNo")
            tableMapping.ColumnMappings.Add("ChildrensNo", "ChildrensNo")
            tableMapping.ColumnMappings.Add("Notes", "Notes")
            tableMapping.ColumnMappings.Add("EmployeeNo", "EmployeeNo")
            tableMapping.ColumnMappings.Add("EmployeeName", "EmployeeName")
            tableMapping.ColumnMappings.Add("Rent", "Rent")
            tableMapping.ColumnMappings.Add("CadreNo", "CadreNo")
            tableMapping.ColumnMappings.Add("Qualification", "Qualification")
            tableMapping.ColumnMappings.Add("DepartmentName", "DepartmentName")
            tableMapping.ColumnMappings.Add("SupDepartmentName", "SupDepartmentName")
            tableMapping.ColumnMappings.Add("BankName", "BankName")
            tableMapping.ColumnMappings.Add("BankAccountNo", "BankAccountNo")
            tableMapping.ColumnMappings.Add("TaxStatus", "TaxStatus")
            tableMapping.ColumnMappings.Add("EmployeeSalaryType", "EmployeeSalaryType")
            tableMapping.ColumnMappings.Add("SavingFundAccountNo", "SavingFundAccountNo")
            tableMapping.ColumnMappings.Add("CurrencyNo1", "CurrencyNo1")
            tableMapping.ColumnMappings.Add("CurrencyName1", "CurrencyName1")
            tableMapping.ColumnMappings.Add("CurrencyRate1", "CurrencyRate1")
            tableMapping.ColumnMappings.Add("SerialNo1", "SerialNo1")
            tableMapping.ColumnMappings.Add("NativeName1", "NativeName1")
            tableMapping.ColumnMappings.Add("ForigenName1", "ForigenName1")
            tableMapping.ColumnMappings.Add("CRDate1", "CRDate1")
            tableMapping.ColumnMappings.Add("CRUser1", "CRUser1")
            tableMapping.ColumnMappings.Add("LUDate1", "LUDate1")
            tableMapping.ColumnMappings.Add("LUUser1", "LUUser1")
            tableMapping.ColumnMappings.Add("HrEmployee", "HrEmployee")
            tableMapping.ColumnMappings.Add("EmployeeId", "EmployeeId")
            tableMapping.ColumnMappings.Add("AccountNo", "AccountNo")
            tableMapping.ColumnMappings.Add("TotalSalary", "TotalSalary")
            tableMapping.ColumnMappings.Add("NetSalary", "NetSalary")
            tableMapping.ColumnMappings.Add("TaxAmount", "TaxAmount")
            tableMapping.ColumnMappings.Add("FundSavingAmount", "FundSavingAmount")
            tableMapping.ColumnMappings.Add("CurrentLoans", "CurrentLoans")
            tableMapping.ColumnMappings.Add("StalledLoans", "StalledLoans")
            tableMapping.ColumnMappings.Add("SavingFundBalance", "SavingFundBalance")
            tableMapping.ColumnMappings.Add("Account", "Account")
            tableMapping.ColumnMappings.Add("CostCenter", "CostCenter")
            tableMapping.ColumnMappings.Add("Project", "Project")
            tableMapping.ColumnMappings.Add("Fund", "Fund")
            tableMapping.ColumnMappings.Add("Activity", "Activity")
            tableMapping.ColumnMappings.Add("BankAccountNumber", "BankAccountNumber")
            tableMapping.ColumnMappings.Add("VoucherAmount", "VoucherAmount")
            tableMapping.ColumnMappings.Add("Currency1", "Currency1")
            tableMapping.ColumnMappings.Add("Bank", "Bank")
            tableMapping.ColumnMappings.Add("VacationBalanceForCurrentYear", "VacationBalanceForCurrentYear")
            tableMapping.ColumnMappings.Add("VacationBalanceForCurrentMonth", "VacationBalanceForCurrentMonth")
            tableMapping.ColumnMappings.Add("SavingFundForMonth", "SavingFundForMonth")
            tableMapping.ColumnMappings.Add("Cadre", "Cadre")
            tableMapping.ColumnMappings.Add("Degree", "Degree")
            tableMapping.ColumnMappings.Add("Year", "Year")
            tableMapping.ColumnMappings.Add("OptimisticLockField1", "OptimisticLockField1")
            tableMapping.ColumnMappings.Add("GCRecord1", "GCRecord1")
            tableMapping.ColumnMappings.Add("TotalSalaryForTax", "TotalSalaryForTax")
            tableMapping.ColumnMappings.Add("HealthInsuranceFromCompany", "HealthInsuranceFromCompany")
            tableMapping.ColumnMappings.Add("HealthInsuranceFromEmployee", "HealthInsuranceFromEmployee")
            tableMapping.ColumnMappings.Add("NetSalaryForTax", "NetSalaryForTax")
            tableMapping.ColumnMappings.Add("Seniority", "Seniority")
            tableMapping.ColumnMappings.Add("WorkDays", "WorkDays")
            tableMapping.ColumnMappings.Add("Major", "Major")
            tableMapping.ColumnMappings.Add("SeniorityMonth", "SeniorityMonth")
            tableMapping.ColumnMappings.Add("SeniorityDay", "SeniorityDay")
            tableMapping.ColumnMappings.Add("BasicSalary", "BasicSalary")
            tableMapping.ColumnMappings.Add("Deductions", "Deductions")
            tableMapping.ColumnMappings.Add("Bonuses", "Bonuses")
            tableMapping.ColumnMappings.Add("VacationBalanceForCurrentMonthHours", "VacationBalanceForCurrentMonthHours")
            tableMapping.ColumnMappings.Add("VacationBalanceForCurrentMonthMinutes", "VacationBalanceForCurrentMonthMinutes")
            tableMapping.ColumnMappings.Add("VacationBalanceForCurrentYearMinutes", "VacationBalanceForCurrentYearMinutes")
            tableMapping.ColumnMappings.Add("VacationBalanceForCurrentYearHours", "VacationBalanceForCurrentYearHours")
            tableMapping.ColumnMappings.Add("Supervisor", "Supervisor")
            tableMapping.ColumnMappings.Add("MaritalStatus", "MaritalStatus")
            tableMapping.ColumnMappings.Add("Role", "Role")
            tableMapping.ColumnMappings.Add("EmployeeType", "EmployeeType")
            tableMapping.ColumnMappings.Add("Category", "Category")
            tableMapping.ColumnMappings.Add("JobStatus", "JobStatus")
            tableMapping.ColumnMappings.Add("HealthInsurance", "HealthInsurance")
            tableMapping.ColumnMappings.Add("Division", "Division")
            tableMapping.ColumnMappings.Add("SalryBeforeUpdate", "SalryBeforeUpdate")
            tableMapping.ColumnMappings.Add("CalculateHealthInsurance", "CalculateHealthInsurance")
            tableMapping.ColumnMappings.Add("Oid2", "Oid2")
            tableMapping.ColumnMappings.Add("EmployeeSalaryD", "EmployeeSalaryD")
            tableMapping.ColumnMappings.Add("CadreType", "CadreType")
            tableMapping.ColumnMappings.Add("TaxStatus1", "TaxStatus1")
            tableMapping.ColumnMappings.Add("Note", "Note")
            tableMapping.ColumnMappings.Add("Amount", "Amount")
            tableMapping.ColumnMappings.Add("CurrencyNo2", "CurrencyNo2")
            tableMapping.ColumnMappings.Add("CurrencyName2", "CurrencyName2")
            tableMapping.ColumnMappings.Add("CurrencyRate2", "CurrencyRate2")
            tableMapping.ColumnMappings.Add("SalaryItem", "SalaryItem")
            tableMapping.ColumnMappings.Add("TransAmount", "TransAmount")
            tableMapping.ColumnMappings.Add("TransType", "TransType")
            tableMapping.ColumnMappings.Add("SerialNo2", "SerialNo2")
            tableMapping.ColumnMappings.Add("NativeName2", "NativeName2")
            tableMapping.ColumnMappings.Add("ForigenName2", "ForigenName2")
            tableMapping.ColumnMappings.Add("CRDate2", "CRDate2")
            tableMapping.ColumnMappings.Add("CRUser2", "CRUser2")
            tableMapping.ColumnMappings.Add("LUDate2", "LUDate2")
            tableMapping.ColumnMappings.Add("LUUser2", "LUUser2")
            tableMapping.ColumnMappings.Add("Order", "Order")
            tableMapping.ColumnMappings.Add("CostCenter1", "CostCenter1")
            tableMapping.ColumnMappings.Add("Project1", "Project1")
            tableMapping.ColumnMappings.Add("Fund1", "Fund1")
            tableMapping.ColumnMappings.Add("Activity1", "Activity1")
            tableMapping.ColumnMappings.Add("Currency2", "Currency2")
            tableMapping.ColumnMappings.Add("Account1", "Account1")
            tableMapping.ColumnMappings.Add("NoteRef", "NoteRef")
            tableMapping.ColumnMappings.Add("SalaryGroup", "SalaryGroup")
            tableMapping.ColumnMappings.Add("ItemType", "ItemType")
            tableMapping.ColumnMappings.Add("ItemSerialNo", "ItemSerialNo")
            tableMapping.ColumnMappings.Add("OptimisticLockField2", "OptimisticLockField2")
            tableMapping.ColumnMappings.Add("GCRecord2", "GCRecord2")
            tableMapping.ColumnMappings.Add("CalculatingRetirement", "CalculatingRetirement")
            tableMapping.ColumnMappings.Add("AccountRef", "AccountRef")
            tableMapping.ColumnMappings.Add("FundSource", "FundSource")
            tableMapping.ColumnMappings.Add("DoesNotDependOnTheAccountOfEmployee", "DoesNotDependOnTheAccountOfEmployee")
            tableMapping.ColumnMappings.Add("Unit", "Unit")
            tableMapping.ColumnMappings.Add("GeneralNotes", "GeneralNotes")
            tableMapping.ColumnMappings.Add("TenureDate", "TenureDate")
            tableMapping.ColumnMappings.Add("jobtitle", "jobtitle")
            Me._adapter.TableMappings.Add(tableMapping)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
            Me._connection.ConnectionString = Global.FundAccountingSys.Module.UpdaterConnectionString.ConnectionStr
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "dbo.SalarySlipSP"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.StoredProcedure
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@RETURN_VALUE", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.ReturnValue, 10, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@EmployeeNameParam", Global.System.Data.SqlDbType.NVarChar, 100, Global.System.Data.ParameterDirection.Input, 0, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SalaryMonthParam", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 10, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SubDepartmentParam", Global.System.Data.SqlDbType.NVarChar, 100, Global.System.Data.ParameterDirection.Input, 0, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Type", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 10, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As SalarySlip_DS_SP.SalarySlipSPDataTable, ByVal EmployeeNameParam As String, ByVal SalaryMonthParam As Global.System.Nullable(Of Integer), ByVal SubDepartmentParam As String, ByVal Type As Global.System.Nullable(Of Integer)) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (EmployeeNameParam Is Nothing) Then
                Me.Adapter.SelectCommand.Parameters(1).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.SelectCommand.Parameters(1).Value = CType(EmployeeNameParam,String)
            End If
            If (SalaryMonthParam.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(2).Value = CType(SalaryMonthParam.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(2).Value = Global.System.DBNull.Value
            End If
            If (SubDepartmentParam Is Nothing) Then
                Me.Adapter.SelectCommand.Parameters(3).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.SelectCommand.Parameters(3).Value = CType(SubDepartmentParam,String)
            End If
            If (Type.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(4).Value = CType(Type.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(4).Value = Global.System.DBNull.Value
            End If
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], true)>  _
        Public Overloads Overridable Function GetData(ByVal EmployeeNameParam As String, ByVal SalaryMonthParam As Global.System.Nullable(Of Integer), ByVal SubDepartmentParam As String, ByVal Type As Global.System.Nullable(Of Integer)) As SalarySlip_DS_SP.SalarySlipSPDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (EmployeeNameParam Is Nothing) Then
                Me.Adapter.SelectCommand.Parameters(1).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.SelectCommand.Parameters(1).Value = CType(EmployeeNameParam,String)
            End If
            If (SalaryMonthParam.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(2).Value = CType(SalaryMonthParam.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(2).Value = Global.System.DBNull.Value
            End If
            If (SubDepartmentParam Is Nothing) Then
                Me.Adapter.SelectCommand.Parameters(3).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.SelectCommand.Parameters(3).Value = CType(SubDepartmentParam,String)
            End If
            If (Type.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(4).Value = CType(Type.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(4).Value = Global.System.DBNull.Value
            End If
            Dim dataTable As SalarySlip_DS_SP.SalarySlipSPDataTable = New SalarySlip_DS_SP.SalarySlipSPDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
    End Class
    
End Namespace
