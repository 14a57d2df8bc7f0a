Partial Public Class DataSet_DBDetail
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP_ChangeOfNetAssets_ReportRow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_ChangeOfNetAssets_Report As SP_ChangeOfNetAssets_ReportDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DefaultCurrency() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_ChangeOfNetAssets_Report.DefaultCurrencyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DefaultCurrency' in table 'SP_ChangeOfNetAssets_Report' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_ChangeOfNetAssets_Report.DefaultCurrencyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MainNativeName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_ChangeOfNetAssets_Report.MainNativeNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MainNativeName' in table 'SP_ChangeOfNetAssets_Report' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_ChangeOfNetAssets_Report.MainNativeNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NetOFAssetsNativeName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_ChangeOfNetAssets_Report.NetOFAssetsNativeNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NetOFAssetsNativeName' in table 'SP_ChangeOfNetAssets_Repo"& _ 
                            "rt' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_ChangeOfNetAssets_Report.NetOFAssetsNativeNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SubNativeName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_ChangeOfNetAssets_Report.SubNativeNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SubNativeName' in table 'SP_ChangeOfNetAssets_Report' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_ChangeOfNetAssets_Report.SubNativeNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FIRST_FUNDLocalAmount() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_ChangeOfNetAssets_Report.FIRST_FUNDLocalAmountColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FIRST_FUNDLocalAmount' in table 'SP_ChangeOfNetAssets_Repor"& _ 
                            "t' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_ChangeOfNetAssets_Report.FIRST_FUNDLocalAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FIRST_FUND_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_ChangeOfNetAssets_Report.FIRST_FUND_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FIRST_FUND_name' in table 'SP_ChangeOfNetAssets_Report' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_ChangeOfNetAssets_Report.FIRST_FUND_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SECOND_FUNDLocalAmount() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_ChangeOfNetAssets_Report.SECOND_FUNDLocalAmountColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SECOND_FUNDLocalAmount' in table 'SP_ChangeOfNetAssets_Repo"& _ 
                            "rt' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_ChangeOfNetAssets_Report.SECOND_FUNDLocalAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Second_FUND_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_ChangeOfNetAssets_Report.Second_FUND_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Second_FUND_name' in table 'SP_ChangeOfNetAssets_Report' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_ChangeOfNetAssets_Report.Second_FUND_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Third_FUNDLocalAmount() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_ChangeOfNetAssets_Report.Third_FUNDLocalAmountColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Third_FUNDLocalAmount' in table 'SP_ChangeOfNetAssets_Report"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_ChangeOfNetAssets_Report.Third_FUNDLocalAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ErrorMessage() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_ChangeOfNetAssets_Report.ErrorMessageColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ErrorMessage' in table 'SP_ChangeOfNetAssets_Report' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_ChangeOfNetAssets_Report.ErrorMessageColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDefaultCurrencyNull() As Boolean
            Return Me.IsNull(Me.tableSP_ChangeOfNetAssets_Report.DefaultCurrencyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDefaultCurrencyNull()
            Me(Me.tableSP_ChangeOfNetAssets_Report.DefaultCurrencyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMainNativeNameNull() As Boolean
            Return Me.IsNull(Me.tableSP_ChangeOfNetAssets_Report.MainNativeNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMainNativeNameNull()
            Me(Me.tableSP_ChangeOfNetAssets_Report.MainNativeNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsNetOFAssetsNativeNameNull() As Boolean
            Return Me.IsNull(Me.tableSP_ChangeOfNetAssets_Report.NetOFAssetsNativeNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetNetOFAssetsNativeNameNull()
            Me(Me.tableSP_ChangeOfNetAssets_Report.NetOFAssetsNativeNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSubNativeNameNull() As Boolean
            Return Me.IsNull(Me.tableSP_ChangeOfNetAssets_Report.SubNativeNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSubNativeNameNull()
            Me(Me.tableSP_ChangeOfNetAssets_Report.SubNativeNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsFIRST_FUNDLocalAmountNull() As Boolean
            Return Me.IsNull(Me.tableSP_ChangeOfNetAssets_Report.FIRST_FUNDLocalAmountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetFIRST_FUNDLocalAmountNull()
            Me(Me.tableSP_ChangeOfNetAssets_Report.FIRST_FUNDLocalAmountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsFIRST_FUND_nameNull() As Boolean
            Return Me.IsNull(Me.tableSP_ChangeOfNetAssets_Report.FIRST_FUND_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetFIRST_FUND_nameNull()
            Me(Me.tableSP_ChangeOfNetAssets_Report.FIRST_FUND_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSECOND_FUNDLocalAmountNull() As Boolean
            Return Me.IsNull(Me.tableSP_ChangeOfNetAssets_Report.SECOND_FUNDLocalAmountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSECOND_FUNDLocalAmountNull()
            Me(Me.tableSP_ChangeOfNetAssets_Report.SECOND_FUNDLocalAmountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSecond_FUND_nameNull() As Boolean
            Return Me.IsNull(Me.tableSP_ChangeOfNetAssets_Report.Second_FUND_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSecond_FUND_nameNull()
            Me(Me.tableSP_ChangeOfNetAssets_Report.Second_FUND_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsThird_FUNDLocalAmountNull() As Boolean
            Return Me.IsNull(Me.tableSP_ChangeOfNetAssets_Report.Third_FUNDLocalAmountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetThird_FUNDLocalAmountNull()
            Me(Me.tableSP_ChangeOfNetAssets_Report.Third_FUNDLocalAmountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsErrorMessageNull() As Boolean
            Return Me.IsNull(Me.tableSP_ChangeOfNetAssets_Report.ErrorMessageColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetErrorMessageNull()
            Me(Me.tableSP_ChangeOfNetAssets_Report.ErrorMessageColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class SP_Activity_ChangeOfNetAssets_ReportRow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_Activity_ChangeOfNetAssets_Report As SP_Activity_ChangeOfNetAssets_ReportDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_Activity_ChangeOfNetAssets_Report = CType(Me.Table,SP_Activity_ChangeOfNetAssets_ReportDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ActivitySerialNO() As Long
            Get
                Try 
                    Return CType(Me(Me.tableSP_Activity_ChangeOfNetAssets_Report.ActivitySerialNOColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ActivitySerialNO' in table 'SP_Activity_ChangeOfNetAssets_Re"& _ 
                            "port' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_Activity_ChangeOfNetAssets_Report.ActivitySerialNOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ActivityName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_Activity_ChangeOfNetAssets_Report.ActivityNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ActivityName' in table 'SP_Activity_ChangeOfNetAssets_Repo"& _ 
                            "rt' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_Activity_ChangeOfNetAssets_Report.ActivityNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LocalAmount() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_Activity_ChangeOfNetAssets_Report.LocalAmountColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LocalAmount' in table 'SP_Activity_ChangeOfNetAssets_Report"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_Activity_ChangeOfNetAssets_Report.LocalAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ActivitySub() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_Activity_ChangeOfNetAssets_Report.ActivitySubColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ActivitySub' in table 'SP_Activity_ChangeOfNetAssets_Report"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_Activity_ChangeOfNetAssets_Report.ActivitySubColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ActivitySubSerialNo() As Long
            Get
                Try 
                    Return CType(Me(Me.tableSP_Activity_ChangeOfNetAssets_Report.ActivitySubSerialNoColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ActivitySubSerialNo' in table 'SP_Activity_ChangeOfNetAssets"& _ 
                            "_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_Activity_ChangeOfNetAssets_Report.ActivitySubSerialNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ActivityMainSerialNo() As Long
            Get
                Try 
                    Return CType(Me(Me.tableSP_Activity_ChangeOfNetAssets_Report.ActivityMainSerialNoColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ActivityMainSerialNo' in table 'SP_Activity_ChangeOfNetAsset"& _ 
                            "s_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_Activity_ChangeOfNetAssets_Report.ActivityMainSerialNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ActivityMainName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_Activity_ChangeOfNetAssets_Report.ActivityMainNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ActivityMainName' in table 'SP_Activity_ChangeOfNetAssets_R"& _ 
                            "eport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_Activity_ChangeOfNetAssets_Report.ActivityMainNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LocalAmount_Expenses() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_Activity_ChangeOfNetAssets_Report.LocalAmount_ExpensesColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LocalAmount_Expenses' in table 'SP_Activity_ChangeOfNetAsset"& _ 
                            "s_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_Activity_ChangeOfNetAssets_Report.LocalAmount_ExpensesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LocalAmount_Services() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_Activity_ChangeOfNetAssets_Report.LocalAmount_ServicesColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LocalAmount_Services' in table 'SP_Activity_ChangeOfNetAsset"& _ 
                            "s_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_Activity_ChangeOfNetAssets_Report.LocalAmount_ServicesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LocalAmount_Operetional() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_Activity_ChangeOfNetAssets_Report.LocalAmount_OperetionalColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LocalAmount_Operetional' in table 'SP_Activity_ChangeOfNetAs"& _ 
                            "sets_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_Activity_ChangeOfNetAssets_Report.LocalAmount_OperetionalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LocalAmount_Capital() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_Activity_ChangeOfNetAssets_Report.LocalAmount_CapitalColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LocalAmount_Capital' in table 'SP_Activity_ChangeOfNetAssets"& _ 
                            "_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_Activity_ChangeOfNetAssets_Report.LocalAmount_CapitalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TotalAmount_Expenses() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_Activity_ChangeOfNetAssets_Report.TotalAmount_ExpensesColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TotalAmount_Expenses' in table 'SP_Activity_ChangeOfNetAsset"& _ 
                            "s_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_Activity_ChangeOfNetAssets_Report.TotalAmount_ExpensesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TotalAmount_Services() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_Activity_ChangeOfNetAssets_Report.TotalAmount_ServicesColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TotalAmount_Services' in table 'SP_Activity_ChangeOfNetAsset"& _ 
                            "s_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_Activity_ChangeOfNetAssets_Report.TotalAmount_ServicesColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
