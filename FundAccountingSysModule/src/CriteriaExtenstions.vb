' Five custom functions for DevExpress criteria expressions, each implementing
' ICustomFunctionOperator and registering itself globally under its Name so criteria text can call
' it. Registration happens in each class's shared constructor, which runs on first use of the
' class, and calling the empty Register method is enough to trigger it. CurrentPeriod and
' MaskSerialNo compute values from shared state or operands. The two permission functions scan the
' current user's roles, and UniqueVoucherManualNo counts clashing voucher rows over its own
' database connection.
Imports DevExpress.Data.Filtering

''' <summary>
''' Criteria function CurrentPeriod(), which ignores its operands and yields the run period held in
''' UpdaterConnectionString.
''' </summary>
Public Class CurrentPeriod
    Implements ICustomFunctionOperator

    Private CuurentPeriod As System.Collections.ICollection
    Private criteria As CriteriaOperator
    Private sortProps As DevExpress.Xpo.SortingCollection
    Private sortPropsusers As DevExpress.Xpo.SortingCollection
    Private patcher As DevExpress.Xpo.Generators.CollectionCriteriaPatcher
    Private PeriodColl As System.Collections.ICollection
    Private objectSpace As DevExpress.ExpressApp.Xpo.XPObjectSpace
    Private uow As DevExpress.Xpo.UnitOfWork
    Public Shared period As Integer
    Private dataLayer As DevExpress.Xpo.IDataLayer


    Public ReadOnly Property Name As String Implements ICustomFunctionOperator.Name
        Get
            ' This string is both the name used in criteria text and the key looked up before
            ' registering.
            Return "CurrentPeriod"
        End Get
    End Property

    Public Function Evaluate(ByVal ParamArray operands() As Object) As Object Implements ICustomFunctionOperator.Evaluate
        ' Read on every evaluation, so a change to RunPeriod shows up in the next criteria
        ' evaluated.
        Return UpdaterConnectionString.RunPeriod

    End Function

    Public Function ResultType(ByVal ParamArray operands() As System.Type) As System.Type Implements ICustomFunctionOperator.ResultType
        ' Reports Object whatever the operand types, as every function in this file does.
        Return GetType(Object)
    End Function

    ''' <summary>
    ''' Runs once, before first use of the class; the lookup leaves any existing registration under
    ''' this name as it is.
    ''' </summary>
    Shared Sub New()
        Dim CurrentPeriodFunctionOperator As CurrentPeriod = New CurrentPeriod()
        If CriteriaOperator.GetCustomFunction(CurrentPeriodFunctionOperator.Name) Is Nothing Then
            CriteriaOperator.RegisterCustomFunction(CurrentPeriodFunctionOperator)
        End If
    End Sub

    ''' <summary>
    ''' Has no body, but calling it forces the shared constructor above to run and register the
    ''' function; later calls do nothing.
    ''' </summary>
    Public Shared Sub Register()
    End Sub
End Class

''' <summary>
''' Criteria function MaskSerialNo(year, serial), which joins the first operand's text to the
''' second's, zero-padded to eight characters.
''' </summary>
Public Class MaskSerialNo
    Implements ICustomFunctionOperator

    Private CuurentPeriod As System.Collections.ICollection
    Private criteria As CriteriaOperator
    Private sortProps As DevExpress.Xpo.SortingCollection
    Private sortPropsusers As DevExpress.Xpo.SortingCollection
    Private patcher As DevExpress.Xpo.Generators.CollectionCriteriaPatcher
    Private PeriodColl As System.Collections.ICollection
    Private objectSpace As DevExpress.ExpressApp.Xpo.XPObjectSpace
    Private uow As DevExpress.Xpo.UnitOfWork

    Public ReadOnly Property Name As String Implements ICustomFunctionOperator.Name
        Get
            Return "MaskSerialNo"
        End Get
    End Property

    Public Function Evaluate(ByVal ParamArray operands() As Object) As Object Implements ICustomFunctionOperator.Evaluate
        operands.First().ToString()
        Dim MaxSerialNO As String
        Dim MaxSerialNOStr As String = operands(1).ToString
        Dim FiscalYear As String = operands(0).ToString

        ' Example: operands ("A", 42) give "A" + "00000042" = "A00000042". A serial of eight or
        ' more characters is kept whole, not cut.
        MaxSerialNO = FiscalYear + MaxSerialNOStr.PadLeft(8, "0"c)

        Return MaxSerialNO
    End Function

    Public Function ResultType(ByVal ParamArray operands() As System.Type) As System.Type Implements ICustomFunctionOperator.ResultType
        Return GetType(Object)
    End Function

    Shared Sub New()
        Dim MaskSerialNoFunctionOperator As MaskSerialNo = New MaskSerialNo()
        If CriteriaOperator.GetCustomFunction(MaskSerialNoFunctionOperator.Name) Is Nothing Then
            CriteriaOperator.RegisterCustomFunction(MaskSerialNoFunctionOperator)
        End If
    End Sub

    Public Shared Sub Register()
    End Sub
End Class

Public Class AcceptAgreementStatus
    Implements ICustomFunctionOperator

    Public ReadOnly Property Name As String Implements ICustomFunctionOperator.Name
        Get
            Return "AcceptAgreementStatus"
        End Get
    End Property

    ''' <summary>
    ''' Returns True at the first role of the current user with AcceptAgreementStatusPermission set,
    ''' and False otherwise, including for a user with no roles. Each role is converted to
    ''' ExtendedSecurityRole, so a role of another type raises InvalidCastException.
    ''' </summary>
    Public Function Evaluate(ByVal ParamArray operands() As Object) As Object Implements ICustomFunctionOperator.Evaluate

        ' *** IF Current User Has Permission Then Return True ***'
        For Each CurrentRole As ExtendedSecurityRole In DevExpress.ExpressApp.SecuritySystem.CurrentUser.Roles
            If CurrentRole.AcceptAgreementStatusPermission Then
                Return True
            End If
        Next

        Return False

    End Function

    Public Function ResultType(ByVal ParamArray operands() As System.Type) As System.Type Implements ICustomFunctionOperator.ResultType
        Return GetType(Object)
    End Function

    Shared Sub New()
        Dim AcceptAgreementStatusFunctionOperator As AcceptAgreementStatus = New AcceptAgreementStatus()
        If CriteriaOperator.GetCustomFunction(AcceptAgreementStatusFunctionOperator.Name) Is Nothing Then
            CriteriaOperator.RegisterCustomFunction(AcceptAgreementStatusFunctionOperator)
        End If
    End Sub

    Public Shared Sub Register()
    End Sub
End Class

Public Class CanCancelRMISReceiptVoucher
    Implements ICustomFunctionOperator

    ''' <summary>
    ''' Same scan as AcceptAgreementStatus but on the cancelRMISReceiptVoucher flag, where one role
    ''' with it set is enough for True.
    ''' </summary>
    Public Function Evaluate(ByVal ParamArray operands() As Object) As Object Implements ICustomFunctionOperator.Evaluate
        ' *** IF Current User Has Permission Then Return True ***'
        For Each CurrentRole As ExtendedSecurityRole In DevExpress.ExpressApp.SecuritySystem.CurrentUser.Roles
            If CurrentRole.cancelRMISReceiptVoucher Then
                Return True
            End If
        Next

        Return False
    End Function

    Public ReadOnly Property Name As String Implements ICustomFunctionOperator.Name
        Get
            Return "CanCancelRMISReceiptVoucher"
        End Get
    End Property

    Public Function ResultType(ByVal ParamArray operands() As System.Type) As System.Type Implements ICustomFunctionOperator.ResultType
        Return GetType(Object)
    End Function

    Shared Sub New()
        Dim CanCancelRMISReceiptVoucher As CanCancelRMISReceiptVoucher = New CanCancelRMISReceiptVoucher()
        If CriteriaOperator.GetCustomFunction(CanCancelRMISReceiptVoucher.Name) Is Nothing Then
            CriteriaOperator.RegisterCustomFunction(CanCancelRMISReceiptVoucher)
        End If
    End Sub

    Public Shared Sub Register()
    End Sub
End Class

Public Class UniqueVoucherManualNo
    Implements ICustomFunctionOperator

    Private CuurentPeriod As System.Collections.ICollection
    Private criteria As CriteriaOperator
    Private sortProps As DevExpress.Xpo.SortingCollection
    Private sortPropsusers As DevExpress.Xpo.SortingCollection
    Private patcher As DevExpress.Xpo.Generators.CollectionCriteriaPatcher
    Private PeriodColl As System.Collections.ICollection
    Private objectSpace As DevExpress.ExpressApp.Xpo.XPObjectSpace
    Private uow As DevExpress.Xpo.UnitOfWork

    Public ReadOnly Property Name As String Implements ICustomFunctionOperator.Name
        Get
            Return "UniqueVoucherManualNo"
        End Get
    End Property

    ''' <summary>
    ''' Counts detail rows that clash with a manual voucher number: same number, landfill and
    ''' period, under a different header, not deleted (GCRecord null), and with a status that is not
    ''' cancelled (a null Cancel counts as not cancelled). A result of 0 means no clash. It opens
    ''' its own data layer and unit of work with AutoCreateOption.None, so the schema is never
    ''' created or altered.
    ''' </summary>
    Public Function Evaluate(ByVal ParamArray operands() As Object) As Object Implements ICustomFunctionOperator.Evaluate
        Dim DL As DevExpress.Xpo.IDataLayer = DevExpress.Xpo.XpoDefault.GetDataLayer(UpdaterConnectionString.ConnectionStr, DevExpress.ExpressApp.Xpo.XpoTypesInfoHelper.GetXpoTypeInfoSource().XPDictionary, DevExpress.Xpo.DB.AutoCreateOption.None)
        Dim uow As DevExpress.Xpo.UnitOfWork = New DevExpress.Xpo.UnitOfWork(DL)
        Dim result As Object = Nothing
        Try
        ' Operands map in order to @p0..@p3: the manual number as text, a tblSector whose Oid is
        ' the landfill, the header Oid to exclude, and the period as Long. A non-tblSector second
        ' operand throws InvalidCastException.
        Dim parameters As New DevExpress.Xpo.DB.QueryParameterCollection(New OperandValue(operands(0).ToString), _
                                                                          New OperandValue(CType(operands(1), tblSector).Oid), _
                                                                          New OperandValue(operands(2).ToString), _
                                                                          New OperandValue(CLng(operands(3))))
        result = uow.ExecuteScalar(" SELECT        COUNT(TransportVoucherD.Oid) " & _
                                                 "FROM            TransportVoucherConfStatus INNER JOIN " & _
                                                 "TransportVoucherH ON TransportVoucherConfStatus.Oid = TransportVoucherH.TransportVoucherConfStatus RIGHT OUTER JOIN " & _
                                                 "TransportVoucherD ON TransportVoucherH.Oid = TransportVoucherD.TransportVoucherH LEFT OUTER JOIN " & _
                                                 "tblSector ON TransportVoucherD.LandFill = tblSector.Oid " & _
                                                 " where " & vbTab & _
                                                 "(TransportVoucherConfStatus.Cancel = 0 or TransportVoucherConfStatus.Cancel  is Null )" & vbTab & "And TransportVoucherD.Gcrecord  is null And TransportVoucherD.ManualVoucherNO = " & _
                                                 "@p0 And  TransportVoucherD.LandFill  = @p1 " & _
                                                 "And TransportVoucherH.Oid <> @p2" & _
                                                 " And TransportVoucherH.Period = @p3" & _
                                                 "         ", parameters)
        Finally
        ' Runs even when the query throws. ClearAllPools empties every SqlClient pool in the
        ' process, not only this connection's.
        uow.Disconnect()
        uow.Dispose()
        uow = Nothing
        Data.SqlClient.SqlConnection.ClearAllPools()
        End Try
        Return result
    End Function

    Public Function ResultType(ByVal ParamArray operands() As System.Type) As System.Type Implements ICustomFunctionOperator.ResultType
        Return GetType(Object)
    End Function

    Shared Sub New()
        Dim UniqueVoucherManualNoFunctionOperator As UniqueVoucherManualNo = New UniqueVoucherManualNo()
        If CriteriaOperator.GetCustomFunction(UniqueVoucherManualNoFunctionOperator.Name) Is Nothing Then
            CriteriaOperator.RegisterCustomFunction(UniqueVoucherManualNoFunctionOperator)
        End If
    End Sub

    Public Shared Sub Register()
    End Sub
End Class
