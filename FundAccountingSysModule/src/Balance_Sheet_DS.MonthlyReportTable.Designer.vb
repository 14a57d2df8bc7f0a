Option Strict Off
Option Explicit On

Partial Public Class Balance_Sheet_DS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP_Monthly_Financial_ReportDataTable
        Inherits Global.System.Data.TypedTableBase(Of SP_Monthly_Financial_ReportRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAmount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property localAmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlocalAmount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PreviousAmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPreviousAmount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NetAmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNetAmount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CreditLocalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCreditLocal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DebitLocalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDebitLocal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AnnualAllocationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAnnualAllocation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProgressColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProgress
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FreeCreditColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFreeCredit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AccountGroupSerialNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccountGroupSerialNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AccountGroupNativeNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccountGroupNativeName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AccountTypeSerialNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccountTypeSerialNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AccountTypeNativeNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccountTypeNativeName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AccountClassSerialNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccountClassSerialNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AccountClassNativeNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccountClassNativeName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ReportGroupColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReportGroup
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ReportGroupNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReportGroupName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AllCashColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAllCash
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NetBalanceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNetBalance
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FundSerialNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFundSerialNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FundNativeNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFundNativeName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectNativeNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectNativeName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As SP_Monthly_Financial_ReportRow
            Get
                Return CType(Me.Rows(index),SP_Monthly_Financial_ReportRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SP_Monthly_Financial_ReportRowChanging As SP_Monthly_Financial_ReportRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SP_Monthly_Financial_ReportRowChanged As SP_Monthly_Financial_ReportRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SP_Monthly_Financial_ReportRowDeleting As SP_Monthly_Financial_ReportRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SP_Monthly_Financial_ReportRowDeleted As SP_Monthly_Financial_ReportRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddSP_Monthly_Financial_ReportRow(ByVal row As SP_Monthly_Financial_ReportRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddSP_Monthly_Financial_ReportRow( _
                    ByVal AccountID As System.Guid,  _
                    ByVal AccountsSerialNo As Long,  _
                    ByVal AccountsNativeName As String,  _
                    ByVal Amount As Double,  _
                    ByVal localAmount As Double,  _
                    ByVal PreviousAmount As Double,  _
                    ByVal NetAmount As Double,  _
                    ByVal CreditLocal As Double,  _
                    ByVal DebitLocal As Double,  _
                    ByVal AnnualAllocation As Double,  _
                    ByVal Progress As Double,  _
                    ByVal FreeCredit As Double,  _
                    ByVal AccountGroupSerialNo As Long,  _
                    ByVal AccountGroupNativeName As String,  _
                    ByVal AccountTypeSerialNo As Long,  _
                    ByVal AccountTypeNativeName As String,  _
                    ByVal AccountClassSerialNo As Long,  _
                    ByVal AccountClassNativeName As String,  _
                    ByVal ReportGroup As Long,  _
                    ByVal ReportGroupName As String,  _
                    ByVal AllCash As Double,  _
                    ByVal NetBalance As Double,  _
                    ByVal FundSerialNo As Long,  _
                    ByVal FundNativeName As String,  _
                    ByVal ProjectNativeName As String) As SP_Monthly_Financial_ReportRow
            Dim rowSP_Monthly_Financial_ReportRow As SP_Monthly_Financial_ReportRow = CType(Me.NewRow,SP_Monthly_Financial_ReportRow)
            Dim columnValuesArray() As Object = New Object() {AccountID, AccountsSerialNo, AccountsNativeName, Amount, localAmount, PreviousAmount, NetAmount, CreditLocal, DebitLocal, AnnualAllocation, Progress, FreeCredit, AccountGroupSerialNo, AccountGroupNativeName, AccountTypeSerialNo, AccountTypeNativeName, AccountClassSerialNo, AccountClassNativeName, ReportGroup, ReportGroupName, AllCash, NetBalance, FundSerialNo, FundNativeName, ProjectNativeName}
            rowSP_Monthly_Financial_ReportRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSP_Monthly_Financial_ReportRow)
            Return rowSP_Monthly_Financial_ReportRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SP_Monthly_Financial_ReportDataTable = CType(MyBase.Clone,SP_Monthly_Financial_ReportDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SP_Monthly_Financial_ReportDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnAccountID = MyBase.Columns("AccountID")
            Me.columnAccountsSerialNo = MyBase.Columns("AccountsSerialNo")
            Me.columnAccountsNativeName = MyBase.Columns("AccountsNativeName")
            Me.columnAmount = MyBase.Columns("Amount")
            Me.columnlocalAmount = MyBase.Columns("localAmount")
            Me.columnPreviousAmount = MyBase.Columns("PreviousAmount")
            Me.columnNetAmount = MyBase.Columns("NetAmount")
            Me.columnCreditLocal = MyBase.Columns("CreditLocal")
            Me.columnDebitLocal = MyBase.Columns("DebitLocal")
            Me.columnAnnualAllocation = MyBase.Columns("AnnualAllocation")
            Me.columnProgress = MyBase.Columns("Progress")
            Me.columnFreeCredit = MyBase.Columns("FreeCredit")
            Me.columnAccountGroupSerialNo = MyBase.Columns("AccountGroupSerialNo")
            Me.columnAccountGroupNativeName = MyBase.Columns("AccountGroupNativeName")
            Me.columnAccountTypeSerialNo = MyBase.Columns("AccountTypeSerialNo")
            Me.columnAccountTypeNativeName = MyBase.Columns("AccountTypeNativeName")
            Me.columnAccountClassSerialNo = MyBase.Columns("AccountClassSerialNo")
            Me.columnAccountClassNativeName = MyBase.Columns("AccountClassNativeName")
            Me.columnReportGroup = MyBase.Columns("ReportGroup")
            Me.columnReportGroupName = MyBase.Columns("ReportGroupName")
            Me.columnAllCash = MyBase.Columns("AllCash")
            Me.columnNetBalance = MyBase.Columns("NetBalance")
            Me.columnFundSerialNo = MyBase.Columns("FundSerialNo")
            Me.columnFundNativeName = MyBase.Columns("FundNativeName")
            Me.columnProjectNativeName = MyBase.Columns("ProjectNativeName")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnAccountID = New Global.System.Data.DataColumn("AccountID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAccountID)
            Me.columnAccountsSerialNo = New Global.System.Data.DataColumn("AccountsSerialNo", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAccountsSerialNo)
            Me.columnAccountsNativeName = New Global.System.Data.DataColumn("AccountsNativeName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAccountsNativeName)
            Me.columnAmount = New Global.System.Data.DataColumn("Amount", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAmount)
            Me.columnlocalAmount = New Global.System.Data.DataColumn("localAmount", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlocalAmount)
            Me.columnPreviousAmount = New Global.System.Data.DataColumn("PreviousAmount", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPreviousAmount)
            Me.columnNetAmount = New Global.System.Data.DataColumn("NetAmount", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNetAmount)
            Me.columnCreditLocal = New Global.System.Data.DataColumn("CreditLocal", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCreditLocal)
            Me.columnDebitLocal = New Global.System.Data.DataColumn("DebitLocal", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDebitLocal)
            Me.columnAnnualAllocation = New Global.System.Data.DataColumn("AnnualAllocation", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAnnualAllocation)
            Me.columnProgress = New Global.System.Data.DataColumn("Progress", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProgress)
            Me.columnFreeCredit = New Global.System.Data.DataColumn("FreeCredit", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFreeCredit)
            Me.columnAccountGroupSerialNo = New Global.System.Data.DataColumn("AccountGroupSerialNo", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAccountGroupSerialNo)
            Me.columnAccountGroupNativeName = New Global.System.Data.DataColumn("AccountGroupNativeName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAccountGroupNativeName)
            Me.columnAccountTypeSerialNo = New Global.System.Data.DataColumn("AccountTypeSerialNo", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAccountTypeSerialNo)
            Me.columnAccountTypeNativeName = New Global.System.Data.DataColumn("AccountTypeNativeName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAccountTypeNativeName)
            Me.columnAccountClassSerialNo = New Global.System.Data.DataColumn("AccountClassSerialNo", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAccountClassSerialNo)
            Me.columnAccountClassNativeName = New Global.System.Data.DataColumn("AccountClassNativeName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAccountClassNativeName)
            Me.columnReportGroup = New Global.System.Data.DataColumn("ReportGroup", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReportGroup)
            Me.columnReportGroupName = New Global.System.Data.DataColumn("ReportGroupName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReportGroupName)
            Me.columnAllCash = New Global.System.Data.DataColumn("AllCash", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAllCash)
            Me.columnNetBalance = New Global.System.Data.DataColumn("NetBalance", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNetBalance)
            Me.columnFundSerialNo = New Global.System.Data.DataColumn("FundSerialNo", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFundSerialNo)
            Me.columnFundNativeName = New Global.System.Data.DataColumn("FundNativeName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFundNativeName)
            Me.columnProjectNativeName = New Global.System.Data.DataColumn("ProjectNativeName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectNativeName)
            Me.columnAccountsNativeName.MaxLength = 100
            Me.columnAccountGroupNativeName.MaxLength = 100
            Me.columnAccountTypeNativeName.MaxLength = 100
            Me.columnAccountClassNativeName.MaxLength = 100
            Me.columnReportGroupName.MaxLength = 100
            Me.columnFundNativeName.MaxLength = 100
            Me.columnProjectNativeName.MaxLength = 100
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewSP_Monthly_Financial_ReportRow() As SP_Monthly_Financial_ReportRow
            Return CType(Me.NewRow,SP_Monthly_Financial_ReportRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SP_Monthly_Financial_ReportRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SP_Monthly_Financial_ReportRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SP_Monthly_Financial_ReportRowChangedEvent) Is Nothing) Then
                RaiseEvent SP_Monthly_Financial_ReportRowChanged(Me, New SP_Monthly_Financial_ReportRowChangeEvent(CType(e.Row,SP_Monthly_Financial_ReportRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SP_Monthly_Financial_ReportRowChangingEvent) Is Nothing) Then
                RaiseEvent SP_Monthly_Financial_ReportRowChanging(Me, New SP_Monthly_Financial_ReportRowChangeEvent(CType(e.Row,SP_Monthly_Financial_ReportRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SP_Monthly_Financial_ReportRowDeletedEvent) Is Nothing) Then
                RaiseEvent SP_Monthly_Financial_ReportRowDeleted(Me, New SP_Monthly_Financial_ReportRowChangeEvent(CType(e.Row,SP_Monthly_Financial_ReportRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SP_Monthly_Financial_ReportRowDeletingEvent) Is Nothing) Then
                RaiseEvent SP_Monthly_Financial_ReportRowDeleting(Me, New SP_Monthly_Financial_ReportRowChangeEvent(CType(e.Row,SP_Monthly_Financial_ReportRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveSP_Monthly_Financial_ReportRow(ByVal row As SP_Monthly_Financial_ReportRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
