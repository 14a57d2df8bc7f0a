Namespace AccountBalanceDSTableAdapters
    
    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _ 
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Public Class SP_AccountBalance_ReportTableAdapter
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
            tableMapping.DataSetTable = "SP_AccountBalance_Report"
            tableMapping.ColumnMappings.Add("AccountID", "AccountID")
            tableMapping.ColumnMappings.Add("CurrencyID", "CurrencyID")
            tableMapping.ColumnMappings.Add("Amount", "Amount")
            tableMapping.ColumnMappings.Add("LocalAmount", "LocalAmount")
            tableMapping.ColumnMappings.Add("AccountName", "AccountName")
            tableMapping.ColumnMappings.Add("AccountNo", "AccountNo")
            tableMapping.ColumnMappings.Add("fund", "fund")
            tableMapping.ColumnMappings.Add("fundName", "fundName")
            tableMapping.ColumnMappings.Add("AccountTypeName", "AccountTypeName")
            tableMapping.ColumnMappings.Add("AccountTypeSerialno", "AccountTypeSerialno")
            tableMapping.ColumnMappings.Add("AccountClassName", "AccountClassName")
            tableMapping.ColumnMappings.Add("AccountClassSerialno", "AccountClassSerialno")
            tableMapping.ColumnMappings.Add("AccountGroupName", "AccountGroupName")
            tableMapping.ColumnMappings.Add("AccountGroupSerialno", "AccountGroupSerialno")
            tableMapping.ColumnMappings.Add("CurrencyName", "CurrencyName")
            tableMapping.ColumnMappings.Add("CurrencySign", "CurrencySign")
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
            Me._commandCollection(0).CommandText = "dbo.SP_AccountBalance_Report"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.StoredProcedure
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@RETURN_VALUE", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.ReturnValue, 10, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@To", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 23, 3, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Account", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 10, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AccountTypeFrom", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 10, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AccountTypeTo", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 10, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AccountclassificationFrom", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 10, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AccountclassificationTo", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 10, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AccountGroupFrom", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 10, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AccountGroupTo", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 10, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@FundFrom", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 10, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@FundTo", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 10, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ActivityFrom", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 10, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ActivityTo", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 10, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CostCenterFrom", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 10, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CostCenterTo", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 10, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectFrom", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 10, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectTo", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 10, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SectorFrom", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 10, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SectorTo", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 10, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@FundSourceFrom", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 10, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@FundSourceTo", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 10, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ShowAllAccounts", Global.System.Data.SqlDbType.Bit, 1, Global.System.Data.ParameterDirection.Input, 1, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ShowZeroBalance", Global.System.Data.SqlDbType.Bit, 1, Global.System.Data.ParameterDirection.Input, 1, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ShowLocalAmounts", Global.System.Data.SqlDbType.Bit, 1, Global.System.Data.ParameterDirection.Input, 1, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As AccountBalanceDS.SP_AccountBalance_ReportDataTable, ByVal _To As Global.System.Nullable(Of Date), ByVal Account As Global.System.Nullable(Of Integer), ByVal AccountTypeFrom As Global.System.Nullable(Of Integer), ByVal AccountTypeTo As Global.System.Nullable(Of Integer), ByVal AccountclassificationFrom As Global.System.Nullable(Of Integer), ByVal AccountclassificationTo As Global.System.Nullable(Of Integer), ByVal AccountGroupFrom As Global.System.Nullable(Of Integer), ByVal AccountGroupTo As Global.System.Nullable(Of Integer), ByVal FundFrom As Global.System.Nullable(Of Integer), ByVal FundTo As Global.System.Nullable(Of Integer), ByVal ActivityFrom As Global.System.Nullable(Of Integer), ByVal ActivityTo As Global.System.Nullable(Of Integer), ByVal CostCenterFrom As Global.System.Nullable(Of Integer), ByVal CostCenterTo As Global.System.Nullable(Of Integer), ByVal ProjectFrom As Global.System.Nullable(Of Integer), ByVal ProjectTo As Global.System.Nullable(Of Integer), ByVal SectorFrom As Global.System.Nullable(Of Integer), ByVal SectorTo As Global.System.Nullable(Of Integer), ByVal FundSourceFrom As Global.System.Nullable(Of Integer), ByVal FundSourceTo As Global.System.Nullable(Of Integer), ByVal ShowAllAccounts As Global.System.Nullable(Of Boolean), ByVal ShowZeroBalance As Global.System.Nullable(Of Boolean), ByVal ShowLocalAmounts As Global.System.Nullable(Of Boolean)) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (_To.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(1).Value = CType(_To.Value,Date)
            Else
                Me.Adapter.SelectCommand.Parameters(1).Value = Global.System.DBNull.Value
            End If
            If (Account.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(2).Value = CType(Account.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(2).Value = Global.System.DBNull.Value
            End If
            If (AccountTypeFrom.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(3).Value = CType(AccountTypeFrom.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(3).Value = Global.System.DBNull.Value
            End If
            If (AccountTypeTo.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(4).Value = CType(AccountTypeTo.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(4).Value = Global.System.DBNull.Value
            End If
            If (AccountclassificationFrom.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(5).Value = CType(AccountclassificationFrom.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(5).Value = Global.System.DBNull.Value
            End If
            If (AccountclassificationTo.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(6).Value = CType(AccountclassificationTo.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(6).Value = Global.System.DBNull.Value
            End If
            If (AccountGroupFrom.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(7).Value = CType(AccountGroupFrom.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(7).Value = Global.System.DBNull.Value
            End If
            If (AccountGroupTo.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(8).Value = CType(AccountGroupTo.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(8).Value = Global.System.DBNull.Value
            End If
            If (FundFrom.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(9).Value = CType(FundFrom.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(9).Value = Global.System.DBNull.Value
            End If
            If (FundTo.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(10).Value = CType(FundTo.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(10).Value = Global.System.DBNull.Value
            End If
            If (ActivityFrom.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(11).Value = CType(ActivityFrom.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(11).Value = Global.System.DBNull.Value
            End If
            If (ActivityTo.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(12).Value = CType(ActivityTo.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(12).Value = Global.System.DBNull.Value
            End If
            If (CostCenterFrom.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(13).Value = CType(CostCenterFrom.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(13).Value = Global.System.DBNull.Value
            End If
            If (CostCenterTo.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(14).Value = CType(CostCenterTo.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(14).Value = Global.System.DBNull.Value
            End If
            If (ProjectFrom.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(15).Value = CType(ProjectFrom.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(15).Value = Global.System.DBNull.Value
            End If
            If (ProjectTo.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(16).Value = CType(ProjectTo.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(16).Value = Global.System.DBNull.Value
            End If
            If (SectorFrom.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(17).Value = CType(SectorFrom.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(17).Value = Global.System.DBNull.Value
            End If
            If (SectorTo.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(18).Value = CType(SectorTo.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(18).Value = Global.System.DBNull.Value
            End If
            If (FundSourceFrom.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(19).Value = CType(FundSourceFrom.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(19).Value = Global.System.DBNull.Value
            End If
            If (FundSourceTo.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(20).Value = CType(FundSourceTo.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(20).Value = Global.System.DBNull.Value
            End If
            If (ShowAllAccounts.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(21).Value = CType(ShowAllAccounts.Value,Boolean)
            Else
                Me.Adapter.SelectCommand.Parameters(21).Value = Global.System.DBNull.Value
            End If
            If (ShowZeroBalance.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(22).Value = CType(ShowZeroBalance.Value,Boolean)
            Else
                Me.Adapter.SelectCommand.Parameters(22).Value = Global.System.DBNull.Value
            End If
            If (ShowLocalAmounts.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(23).Value = CType(ShowLocalAmounts.Value,Boolean)
            Else
                Me.Adapter.SelectCommand.Parameters(23).Value = Global.System.DBNull.Value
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
        Public Overloads Overridable Function GetData(ByVal _To As Global.System.Nullable(Of Date), ByVal Account As Global.System.Nullable(Of Integer), ByVal AccountTypeFrom As Global.System.Nullable(Of Integer), ByVal AccountTypeTo As Global.System.Nullable(Of Integer), ByVal AccountclassificationFrom As Global.System.Nullable(Of Integer), ByVal AccountclassificationTo As Global.System.Nullable(Of Integer), ByVal AccountGroupFrom As Global.System.Nullable(Of Integer), ByVal AccountGroupTo As Global.System.Nullable(Of Integer), ByVal FundFrom As Global.System.Nullable(Of Integer), ByVal FundTo As Global.System.Nullable(Of Integer), ByVal ActivityFrom As Global.System.Nullable(Of Integer), ByVal ActivityTo As Global.System.Nullable(Of Integer), ByVal CostCenterFrom As Global.System.Nullable(Of Integer), ByVal CostCenterTo As Global.System.Nullable(Of Integer), ByVal ProjectFrom As Global.System.Nullable(Of Integer), ByVal ProjectTo As Global.System.Nullable(Of Integer), ByVal SectorFrom As Global.System.Nullable(Of Integer), ByVal SectorTo As Global.System.Nullable(Of Integer), ByVal FundSourceFrom As Global.System.Nullable(Of Integer), ByVal FundSourceTo As Global.System.Nullable(Of Integer), ByVal ShowAllAccounts As Global.System.Nullable(Of Boolean), ByVal ShowZeroBalance As Global.System.Nullable(Of Boolean), ByVal ShowLocalAmounts As Global.System.Nullable(Of Boolean)) As AccountBalanceDS.SP_AccountBalance_ReportDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (_To.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(1).Value = CType(_To.Value,Date)
            Else
                Me.Adapter.SelectCommand.Parameters(1).Value = Global.System.DBNull.Value
            End If
            If (Account.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(2).Value = CType(Account.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(2).Value = Global.System.DBNull.Value
            End If
            If (AccountTypeFrom.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(3).Value = CType(AccountTypeFrom.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(3).Value = Global.System.DBNull.Value
            End If
            If (AccountTypeTo.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(4).Value = CType(AccountTypeTo.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(4).Value = Global.System.DBNull.Value
            End If
            If (AccountclassificationFrom.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(5).Value = CType(AccountclassificationFrom.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(5).Value = Global.System.DBNull.Value
            End If
            If (AccountclassificationTo.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(6).Value = CType(AccountclassificationTo.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(6).Value = Global.System.DBNull.Value
            End If
            If (AccountGroupFrom.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(7).Value = CType(AccountGroupFrom.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(7).Value = Global.System.DBNull.Value
            End If
            If (AccountGroupTo.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(8).Value = CType(AccountGroupTo.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(8).Value = Global.System.DBNull.Value
            End If
            If (FundFrom.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(9).Value = CType(FundFrom.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(9).Value = Global.System.DBNull.Value
            End If
            If (FundTo.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(10).Value = CType(FundTo.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(10).Value = Global.System.DBNull.Value
            End If
            If (ActivityFrom.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(11).Value = CType(ActivityFrom.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(11).Value = Global.System.DBNull.Value
            End If
            If (ActivityTo.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(12).Value = CType(ActivityTo.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(12).Value = Global.System.DBNull.Value
            End If
            If (CostCenterFrom.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(13).Value = CType(CostCenterFrom.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(13).Value = Global.System.DBNull.Value
            End If
            If (CostCenterTo.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(14).Value = CType(CostCenterTo.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(14).Value = Global.System.DBNull.Value
            End If
            If (ProjectFrom.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(15).Value = CType(ProjectFrom.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(15).Value = Global.System.DBNull.Value
            End If
            If (ProjectTo.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(16).Value = CType(ProjectTo.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(16).Value = Global.System.DBNull.Value
            End If
            If (SectorFrom.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(17).Value = CType(SectorFrom.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(17).Value = Global.System.DBNull.Value
            End If
            If (SectorTo.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(18).Value = CType(SectorTo.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(18).Value = Global.System.DBNull.Value
            End If
            If (FundSourceFrom.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(19).Value = CType(FundSourceFrom.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(19).Value = Global.System.DBNull.Value
            End If
            If (FundSourceTo.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(20).Value = CType(FundSourceTo.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(20).Value = Global.System.DBNull.Value
            End If
            If (ShowAllAccounts.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(21).Value = CType(ShowAllAccounts.Value,Boolean)
            Else
                Me.Adapter.SelectCommand.Parameters(21).Value = Global.System.DBNull.Value
            End If
            If (ShowZeroBalance.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(22).Value = CType(ShowZeroBalance.Value,Boolean)
            Else
                Me.Adapter.SelectCommand.Parameters(22).Value = Global.System.DBNull.Value
            End If
            If (ShowLocalAmounts.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(23).Value = CType(ShowLocalAmounts.Value,Boolean)
            Else
                Me.Adapter.SelectCommand.Parameters(23).Value = Global.System.DBNull.Value
            End If
            Dim dataTable As AccountBalanceDS.SP_AccountBalance_ReportDataTable = New AccountBalanceDS.SP_AccountBalance_ReportDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
    End Class
    
End Namespace
