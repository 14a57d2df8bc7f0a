' Defines the employee business object. It extends tblEmployee with personal, payroll, tax,
' saving-fund and organisational data and many child collections. OnChanged clears a dependent
' reference when its parent changes, then refilters that reference's lazily created candidate
' list, which the lookup editors bind through DataSourceProperty. AfterConstruction seeds defaults
' for new records, OnCardNoChange keeps card numbers unique and derives UserName and
' EmployeeArchiveCode, and OnSaving fills UserName and shrinks Picture. The class-level appearance
' rules test the integer values of the enums at the bottom. HasAllowance is set by a blocked Cadre
' change and disables saving until the object is reloaded.
Imports System.ComponentModel
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports Microsoft.VisualBasic
Imports System
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.Persistent.Validation
Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB
Imports DevExpress.Xpo.Metadata
Imports DevExpress.XtraEditors
Imports FundAccountingSys.Module
Imports DevExpress.ExpressApp.Security.Strategy
Imports System.Drawing

''' <summary>
''' Each Criteria compares a stored enum integer. JobStatus = 1 is AtWork, so DateOfEnd and
''' ReasonOfLeaveWork stay hidden while the employee works. StopPromotion = 0 is NotStopped and
''' hides StopPromotionDate. WorkingBasedOnHour (4) hides day salary, amount and rate. FixedSalary,
''' SpecialContract and Trainee (0, 5, 6) and PartTime (3) hide the day and hour salaries.
''' BasedOnCadre (1) also hides SalaryAmount. PerDay_MonthSalary (2) hides rate, hour and day, and
''' PerDay_DaySalary (7) hides rate, hour and amount. SavingFundsTypes Value (0) hides the percents
''' and Rate (1) hides the fixed values.
''' </summary>
<AppearanceAttribute("HideDateOfEnd", Context:="Any", AppearanceItemType:="ViewItem",
    TargetItems:="DateOfEnd", Criteria:="JobStatus = 1", Visibility:=ViewItemVisibility.Hide, Priority:=1),
            AppearanceAttribute("HideReasonOfLeaveWork", Context:="Any", AppearanceItemType:="ViewItem",
                TargetItems:="ReasonOfLeaveWork", Criteria:="JobStatus = 1", Visibility:=ViewItemVisibility.Hide, Priority:=1),
AppearanceAttribute("HideStopDate", Context:="Any", AppearanceItemType:="ViewItem",
    TargetItems:="StopPromotionDate", Criteria:="StopPromotion = 0", Visibility:=ViewItemVisibility.Hide, Priority:=1),
AppearanceAttribute("SalaryType_PerHour", Context:="Any", AppearanceItemType:="ViewItem",
TargetItems:="SalaryOfDay,SalaryAmount, SalaryRate ", Criteria:="SalaryType = 4", Visibility:=ViewItemVisibility.Hide, Priority:=0),
AppearanceAttribute("SalaryType_Fixed", Context:="Any", AppearanceItemType:="ViewItem",
TargetItems:="SalaryOfDay, SalaryOfHour", Criteria:="SalaryType = 0 or SalaryType = 5 or SalaryType = 6", Visibility:=ViewItemVisibility.Hide, Priority:=0),
AppearanceAttribute("SalaryType_BasedOnCadre", Context:="Any", AppearanceItemType:="ViewItem",
TargetItems:="SalaryOfDay, SalaryOfHour, SalaryAmount", Criteria:="SalaryType = 1", Visibility:=ViewItemVisibility.Hide, Priority:=0),
AppearanceAttribute("SalaryType_Daily_Monthly", Context:="Any", AppearanceItemType:="ViewItem",
TargetItems:="SalaryRate, SalaryOfHour, SalaryOfDay", Criteria:="SalaryType = 2 or SalaryType = 8", Visibility:=ViewItemVisibility.Hide, Priority:=0),
AppearanceAttribute("SalaryType_Daily", Context:="Any", AppearanceItemType:="ViewItem",
TargetItems:="SalaryRate, SalaryOfHour, SalaryAmount", Criteria:="SalaryType = 7", Visibility:=ViewItemVisibility.Hide, Priority:=0),
AppearanceAttribute("SalaryType_PartTime", Context:="Any", AppearanceItemType:="ViewItem",
TargetItems:="SalaryOfDay, SalaryOfHour", Criteria:="SalaryType = 3", Visibility:=ViewItemVisibility.Hide, Priority:=0),
AppearanceAttribute("SavingFundsPercentInvisableFieldWithType", Context:="Any", AppearanceItemType:="ViewItem",
TargetItems:="SavingEmployeeSharePercent , SavingCompanySharePercent", Criteria:="SavingFundsTypes = 0", Visibility:=ViewItemVisibility.Hide, Priority:=0),
AppearanceAttribute("SavingFundsValueInvisableFieldWithType", Context:="Any", AppearanceItemType:="ViewItem",
TargetItems:="SavingEmployeeShareValue , SavingCompanyShareValue", Criteria:="SavingFundsTypes = 1", Visibility:=ViewItemVisibility.Hide, Priority:=0),
AppearanceAttribute("DisAppledSave", Context:="Any", AppearanceItemType:="Action", TargetItems:="Save,SaveAndClose,SaveAndNew",
Enabled:=False, Criteria:="HasAllowance = 1", Visibility:=ViewItemVisibility.ShowEmptySpace, Priority:=0)>
<DefaultClassOptions(), ImageName("BO_Employee")>
<DefaultProperty("NativeName")>
Public Class HrEmployee
    Inherits tblEmployee
    ''' <summary>
    ''' Created on the first read of AvailableSubDepartments; until then,
    ''' RefreshAvailableSubDepartments has no list to filter.
    ''' </summary>
    Private fAvailableSubDepartments As XPCollection(Of SubDepartment)
    ''' <summary>
    ''' XPO constructor: the session passed here is the one that every FindObject, ExecuteScalar and
    ''' filtered XPCollection in this class runs against.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' The base save logic runs first; the defaults and picture resizing below then change values
    ''' just before they are written.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' In Visual Basic, comparing Nothing with "" yields True, so this also fills a UserName
        ' that was never set. OnCardNoChange usually sets it earlier; this covers a save where it
        ' is still empty.
        If UserName = "" Then
            UserName = CardNo
        End If
        ' An employee without a picture makes Picture.Size throw, and the empty Catch lets the
        ' save go ahead with nothing resized. Each scaled side is kept at least one pixel.
        Try
            If Picture.Size.Height > 480 Then
                ' Each step scales both sides by the same proportion. For example, 800×600
                ' first becomes 640×480, and the width step then turns it into 480×360.
                Dim NewBm = New Bitmap(Math.Max(1, Picture.Size.Width * 480 \ Picture.Size.Height), 480)
                ' The Graphics object is disposed right after drawing, because it holds a handle
                ' on NewBm.
                Dim I As Graphics = Graphics.FromImage(NewBm)
                ' The destination rectangle is one pixel larger than NewBm on each axis; the extra
                ' column and row fall outside the bitmap and are clipped.
                I.DrawImage(Picture, 0, 0, NewBm.Width + 1, NewBm.Height + 1)
                I.Dispose()
                ' The old image is disposed only after Picture points at the new bitmap, so the
                ' property is never left holding a disposed image.
                Dim OldPicture = Picture
                Picture = NewBm
                OldPicture.Dispose()
            End If
            ' Runs on the result of the height step. Integer division truncates: a 1000×3000
            ' picture becomes 160×480 in the height step, and this step then leaves it unchanged.
            If Picture.Size.Width > 480 Then
                Dim NewBm = New Bitmap(480, Math.Max(1, Picture.Size.Height * 480 \ Picture.Size.Width))
                Dim I As Graphics = Graphics.FromImage(NewBm)
                I.DrawImage(Picture, 0, 0, NewBm.Width + 1, NewBm.Height + 1)
                I.Dispose()
                Dim OldPicture = Picture
                Picture = NewBm
                OldPicture.Dispose()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' XPO calls this only for newly created objects, not for ones loaded from the database. On
    ''' Error Resume Next skips any statement that fails and carries on, so one failing lookup does
    ''' not stop the remaining defaults. For example, a missing GeneralSetting row makes reading
    ''' SavingFundType fail.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        On Error Resume Next
        HireDate = Date.Now
        ' The saving-fund type is copied from the GeneralSetting row whose SerialNo is 1. A later
        ' change to that setting does not reach employees that already exist.
        SavingFundsTypes = Session.FindObject(Of GeneralSetting)(CriteriaOperator.Parse("SerialNo = 1")).SavingFundType
        SalaryRate = 100
        ' Roles is not declared in this class. The role is looked up by its exact Name, "Employee
        ' Role", in the same session.
        Roles.Add(Session.FindObject(Of SecuritySystemRole)(New BinaryOperator("Name", "Employee Role")))
        ' AtWork is 1, which keeps DateOfEnd and ReasonOfLeaveWork hidden through the appearance
        ' rules from the start.
        JobStatus = JobStatusList.AtWork
        ' The default currency is whichever tblCurrency has HrDefaultCurrency set; FindObject
        ' returns a single match.
        Currency = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("HrDefaultCurrency = true"))
        Gender = GenderList.Male
    End Sub
    ''' <summary>
    ''' Dispatches on the changed property name so that dependent lookups stay consistent. A handler
    ''' that raises an error is absorbed by On Error Resume Next, and the property keeps its new
    ''' value. Clearing a reference here raises OnChanged again for that property, which can chain
    ''' further. For example, clearing ScaleH refreshes the ScaleD list.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        On Error Resume Next
        Select Case propertyName
            Case "StopPromotion"
                ' Any change to StopPromotion, including a change back to NotStopped, re-evaluates
                ' StopPromotionDate.
                OnStopPromotion()
            Case "CardNo"
                ' Checks uniqueness first; UserName and EmployeeArchiveCode are derived only when
                ' the new number is not taken.
                OnCardNoChange()
            ' ScaleH and ScaleD are cleared and the scale list refreshed first, even when the
            ' allowance check then fails. CancelEdit is called only when OnCadreChanged
            ' returns False.
            Case "Cadre"
                ScaleH = Nothing
                ScaleD = Nothing
                RefreshAvailableScaleHs()
                If OnCadreChanged(oldValue) Then
                Else
                    CancelEdit()
                End If
            Case "CityH"
                ' A CityD belongs to one CityH, so the old selection is dropped before the list is
                ' refiltered to the new CityH.
                CityD = Nothing
                RefreshAvailableCityDs()
            Case "Bank"
                ' Branches belong to a bank. The branch is cleared and the branch list refiltered
                ' to the newly chosen Bank.
                BankBranch = Nothing
                RefreshAvailableBankBranchs()
            Case "Department"
                ' SubDepartment is cleared because the candidate list is about to be restricted to
                ' the new Department's sub-departments.
                SubDepartment = Nothing
                RefreshAvailableSubDepartments()
            Case "ScaleH"
                ' ScaleD depends on ScaleH, so a ScaleH change empties ScaleD and refilters its
                ' list.
                ScaleD = Nothing
                RefreshAvailableScaleDs()
            Case "JobStatus"
                ' A change in either direction, to AtWork or to NotWork, stamps DateOfEnd with the
                ' current time. The appearance rules hide that date again while the status is
                ' AtWork.
                DateOfEnd = Date.Now
        End Select
    End Sub
    ''' <summary>
    ''' Keeps CardNo unique among employees and derives the login and archive code from it. Errors
    ''' raised here are not handled locally. They return to OnChanged, whose On Error Resume Next
    ''' carries on after the call, skipping whatever steps remain here.
    ''' </summary>
    Private Sub OnCardNoChange()
        ' Raw SQL against the HrEmployee table. "Oid <> @p1" excludes this record, so re-entering
        ' the employee's own number does not count as a duplicate. The count runs before the
        ' Nothing check below.
        Dim NumCount As Integer = CInt(Session.ExecuteScalar("SELECT COUNT(*) FROM HrEmployee WHERE CardNo = @p0 AND Oid <> @p1", New QueryParameterCollection(New OperandValue(CardNo), New OperandValue(Oid))))
        If Not IsNothing(CardNo) Then
            If NumCount > 0 Then
                ' Emptying the number raises OnChanged for CardNo again. The RuleRequiredField on
                ' CardNo then blocks saving until a unique number is entered.
                CardNo = ""
                ' The message text comes from the application's localization under
                ' Messages/DublicateInEmployeeCard.
                XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "DublicateInEmployeeCard"))
            Else
                ' An existing login name is never overwritten; UserName is derived only while it
                ' is still empty.
                If UserName = "" Then
                    ' Counts existing security users whose login already equals the card number.
                    Dim CountByUserName As Integer = CInt(Session.ExecuteScalar("SELECT COUNT(*) FROM SecuritySystemUser WHERE UserName = @p0", New QueryParameterCollection(New OperandValue(CardNo.ToString))))
                    If CountByUserName > 0 Then
                        ' When the card number is already a login, the card number and NativeName
                        ' are joined and wrapped in spaces. For example, card 1002 and NativeName
                        ' "AB" give " 1002AB ".
                        UserName = " " & CardNo.ToString & NativeName.ToString & " "
                    Else
                        UserName = CardNo.ToString
                    End If
                End If
                ' The archive code follows the card number only the first time. Once set, later
                ' card changes leave it alone.
                If EmployeeArchiveCode = "" Then
                    EmployeeArchiveCode = CardNo
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' HasAllowance is non-persistent. Resetting it on every load means a block set by
    ''' OnCadreChanged does not survive a reload, and the save actions are enabled again.
    ''' </summary>
    Protected Overrides Sub OnLoading()
        MyBase.OnLoading()
        HasAllowance = False
    End Sub
    ''' <summary>
    ''' Returns False when the previous Cadre still has a running allowance, which makes OnChanged
    ''' call CancelEdit. It scans EmployeeContinuousAllowances for a record that is not IsStopped
    ''' and whose AllowanceH belongs to oldValue. On the first match it shows a message and sets
    ''' HasAllowance. The DisAppledSave rule then disables Save, SaveAndClose and SaveAndNew.
    ''' Because the test requires HasAllowance to be False, the message appears once until the
    ''' object is reloaded.
    ''' </summary>
    Private Function OnCadreChanged(oldValue As Cadre) As Boolean
        For Each Rec In EmployeeContinuousAllowances
            ' Visual Basic's And does not short-circuit, so all three parts, including
            ' Rec.AllowanceH.Cadre.Oid, are evaluated for every record.
            If Rec.AllowanceH.Cadre.Oid = oldValue.Oid And Not Rec.IsStopped And Not HasAllowance Then
                ' The old cadre's NativeName is passed as the format argument of the localized
                ' message.
                XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "HasAllowanceForSameCadre", oldValue.NativeName))
                HasAllowance = True
                Return False
            End If
        Next
        ' Returns True when there are no allowances or none match; the Cadre change then stands.
        Return True
    End Function
    ''' <summary>
    ''' Both StopPromoteDegrees and StopPromoteYears stamp the current time. NotStopped assigns
    ''' Nothing, which for a Date means Date.MinValue.
    ''' </summary>
    Private Sub OnStopPromotion()
        If StopPromotion <> 0 Then
            StopPromotionDate = Date.Now
        Else
            StopPromotionDate = Nothing
        End If
    End Sub
    Public Property EmployeeArchiveCode As String
        Get
            Return _employeeArchiveCode
        End Get
        Set(ByVal value As String)
            SetPropertyValue("EmployeeArchiveCode", _employeeArchiveCode, value)
        End Set
    End Property
    ''' <summary>
    ''' Hidden from every view and has no storage of its own; it returns the same object as
    ''' Qualification.
    ''' </summary>
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
    Public ReadOnly Property QualificationName As Qualification
        Get
            Return Qualification
        End Get
    End Property


    Public Property IdNo As String
        Get
            Return _idNo
        End Get
        Set(ByVal value As String)
            SetPropertyValue("IdNo", _idNo, value)
        End Set
    End Property
    ''' <summary>
    ''' This backing field is declared next to its property and starts False.
    ''' </summary>
    Dim _isEmployee As Boolean = False
    Public Property IsEmployee As Boolean
        Get
            Return _isEmployee
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("IsEmployee", _isEmployee, value)
        End Set
    End Property
    Public Property BirthDate As Date
        Get
            Return _birthDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("BirthDate", _birthDate, value)
        End Set
    End Property
    Public Property Gender As GenderList
        Get
            Return _gender
        End Get
        Set(ByVal value As GenderList)
            SetPropertyValue("Gender", _gender, value)
        End Set
    End Property
    ''' <summary>
    ''' Each read refilters the list to the current CityH.
    ''' </summary>
    <Browsable(False)>
    Public ReadOnly Property AvailableCityDs As XPCollection(Of CityD)
        Get
            If fAvailableCityDs Is Nothing Then
                ' A new collection has no criteria and would list every CityD, so the refresh
                ' right below runs on every read. That keeps the list in step with whatever CityH
                ' is now.
                fAvailableCityDs = New XPCollection(Of CityD)(Session)
            End If
            RefreshAvailableCityDs()
            Return fAvailableCityDs
        End Get
    End Property

    Private fAvailableCityDs As XPCollection(Of CityD)
    ''' <summary>
    ''' OnChanged clears CityD before calling this when CityH changes, so a city detail picked
    ''' under the previous CityH cannot stay selected. Until AvailableCityDs has been read,
    ''' there is no list to filter.
    ''' </summary>
    Private Sub RefreshAvailableCityDs()
        If fAvailableCityDs Is Nothing Then
            Exit Sub
        End If
        If CityH IsNot Nothing Then
            ' Matching on the CityH Oid limits the list to details of that one header. With no
            ' CityH the criteria are removed and every CityD is offered.
            fAvailableCityDs.Criteria = CriteriaOperator.Parse("[CityH.Oid] = ?", CityH.Oid)
        Else
            fAvailableCityDs.Criteria = Nothing
        End If
    End Sub
    Public Property Street As String
        Get
            Return _street
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Street", _street, value)
        End Set
    End Property
    Public Property BuildNo As String
        Get
            Return _buildNo
        End Get
        Set(ByVal value As String)
            SetPropertyValue("BuildNo", _buildNo, value)
        End Set
    End Property
    Public Property AddressDescription As String
        Get
            Return _addressDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue("AddressDescription", _addressDescription, value)
        End Set
    End Property
    Public Property Telephone As String
        Get
            Return _telephone
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Telephone", _telephone, value)
        End Set
    End Property
    Public Property MobileNo As String
        Get
            Return _mobileNo
        End Get
        Set(ByVal value As String)
            SetPropertyValue("MobileNo", _mobileNo, value)
        End Set
    End Property
    Public Property EMail As String
        Get
            Return _eMail
        End Get
        Set(ByVal value As String)
            SetPropertyValue("EMail", _eMail, value)
        End Set
    End Property
    Public Property TenureDate As Date
        Get
            Return _tenureDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("TenureDate", _tenureDate, value)
        End Set
    End Property
    Public Property HireDate As Date
        Get
            Return _hireDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("HireDate", _hireDate, value)
        End Set
    End Property
    Public Property QualificationSource As String
        Get
            Return _qualificationSource
        End Get
        Set(ByVal value As String)
            SetPropertyValue("QualificationSource", _qualificationSource, value)
        End Set
    End Property
    Public Property QualificationNotes As String
        Get
            Return _qualificationNotes
        End Get
        Set(ByVal value As String)
            SetPropertyValue("QualificationNotes", _qualificationNotes, value)
        End Set
    End Property
    <Browsable(False), ExplicitLoading()>
    Public ReadOnly Property AvailableSubDepartments As XPCollection(Of SubDepartment)
        Get
            ' Same lazy creation as AvailableCityDs; RefreshAvailableSubDepartments does nothing
            ' until this first read.
            If fAvailableSubDepartments Is Nothing Then
                fAvailableSubDepartments = New XPCollection(Of SubDepartment)(Session)
            End If
            RefreshAvailableSubDepartments()
            Return fAvailableSubDepartments
        End Get
    End Property

    ''' <summary>
    ''' Same pattern as the city list: the list is filtered to the current Department, or
    ''' shows everything when there is none.
    ''' </summary>
    Private Sub RefreshAvailableSubDepartments()
        If fAvailableSubDepartments Is Nothing Then
            Exit Sub
        End If
        If Department IsNot Nothing Then
            fAvailableSubDepartments.Criteria = CriteriaOperator.Parse("[Department.Oid] = ?", Department.Oid)
        Else
            fAvailableSubDepartments.Criteria = Nothing
        End If
    End Sub
    ''' <summary>
    ''' The stored integer (AtWork = 1, NotWork = 0) is what the HideDateOfEnd and
    ''' HideReasonOfLeaveWork rules test.
    ''' </summary>
    <ExplicitLoading()>
    Public Property JobStatus As JobStatusList
        Get
            Return _jobStatus
        End Get
        Set(ByVal value As JobStatusList)
            SetPropertyValue("JobStatus", _jobStatus, value)
        End Set
    End Property
    <ExplicitLoading()>
    Public Property TenureStatus As TenureStatus
        Get
            Return _tenureStatus
        End Get
        Set(ByVal value As TenureStatus)
            SetPropertyValue("TenureStatus", _tenureStatus, value)
        End Set
    End Property
    Public Property MaritalStatus As MaritalStatusList
        Get
            Return _maritalStatus
        End Get
        Set(ByVal value As MaritalStatusList)
            SetPropertyValue("MaritalStatus", _maritalStatus, value)
        End Set
    End Property
    ''' <summary>
    ''' The appearance rules above show and hide SalaryRate, SalaryAmount, SalaryOfDay and
    ''' SalaryOfHour according to the integer value stored here.
    ''' </summary>
    <RuleRequiredField("EmployeeSalaryTypeRequired", DefaultContexts.Save, "Employee Salary Type is Required")>
    Public Property SalaryType As SalaryTypeList
        Get
            Return _salaryType
        End Get
        Set(ByVal value As SalaryTypeList)
            SetPropertyValue("SalaryType", _salaryType, value)
        End Set
    End Property

    ''' <summary>
    ''' Stays Nothing until AvailableScaleDs is first read, so RefreshAvailableScaleDs is a no-op
    ''' before the editor asks for the list.
    ''' </summary>
    Private fAvailableScaleDs As XPCollection(Of ScaleD)
    <ExplicitLoading()>
    <Browsable(False)>
    Public ReadOnly Property AvailableScaleDs As XPCollection(Of ScaleD)
        Get
            If fAvailableScaleDs Is Nothing Then
                fAvailableScaleDs = New XPCollection(Of ScaleD)(Session)
            End If
            RefreshAvailableScaleDs()
            Return fAvailableScaleDs
        End Get
    End Property

    ''' <summary>
    ''' The list is filtered to the current ScaleH; with no ScaleH, every ScaleD is offered.
    ''' </summary>
    Private Sub RefreshAvailableScaleDs()
        If fAvailableScaleDs Is Nothing Then
            Exit Sub
        End If
        If ScaleH IsNot Nothing Then
            ' Only grades of the selected scale header are offered.
            fAvailableScaleDs.Criteria = CriteriaOperator.Parse("[ScaleH.Oid] = ?", ScaleH.Oid)
        Else
            fAvailableScaleDs.Criteria = Nothing
        End If
    End Sub

    Private fAvailableScaleHs As XPCollection(Of ScaleH)
    <ExplicitLoading()>
    <Browsable(False)>
    Public ReadOnly Property AvailableScaleHs As XPCollection(Of ScaleH)
        Get
            If fAvailableScaleHs Is Nothing Then
                fAvailableScaleHs = New XPCollection(Of ScaleH)(Session)
            End If
            RefreshAvailableScaleHs()
            Return fAvailableScaleHs
        End Get
    End Property

    ''' <summary>
    ''' OnChanged clears both ScaleH and ScaleD before calling this, because ScaleD depends on
    ''' ScaleH. Clearing ScaleH also raises OnChanged for ScaleH, which refreshes the ScaleD list.
    ''' </summary>
    Private Sub RefreshAvailableScaleHs()
        If fAvailableScaleHs Is Nothing Then
            Exit Sub
        End If
        ' ScaleH candidates are limited to the current Cadre. Without a Cadre, every ScaleH is
        ' listed.
        If Cadre IsNot Nothing Then
            fAvailableScaleHs.Criteria = CriteriaOperator.Parse("[Cadre.Oid] = ?", Cadre.Oid)
        Else
            fAvailableScaleHs.Criteria = Nothing
        End If
    End Sub

    ''' <summary>
    ''' For every collection of this kind, the Association name must match the one on the child's
    ''' reference property. The string passed to GetCollection must equal the property name, because
    ''' XPO resolves the collection through that name.
    ''' </summary>
    <Association("EmployeePromotions-HrEmployee")>
    <ExplicitLoading()>
    Public ReadOnly Property EmployeePromotions As XPCollection(Of EmployeePromotion)
        Get
            Return GetCollection(Of EmployeePromotion)("EmployeePromotions")
        End Get
    End Property

    Public Property SalaryAmount As Double
        Get
            Return _salaryAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("SalaryAmount", _salaryAmount, value)
        End Set
    End Property
    <Association("EmployeeChildrens-HrEmployee")>
    <ExplicitLoading()>
    Public ReadOnly Property EmployeeChildrens As XPCollection(Of EmployeeChildren)
        Get
            Return GetCollection(Of EmployeeChildren)("EmployeeChildrens")
        End Get
    End Property

    <Association("EmployeeLoanHs-HrEmployee")>
    <ExplicitLoading()>
    Public ReadOnly Property EmployeeLoanHs As XPCollection(Of EmployeeLoanH)
        Get
            Return GetCollection(Of EmployeeLoanH)("EmployeeLoanHs")
        End Get
    End Property

    <Association("EmployeeLoanDs-HrEmployee")>
    <ExplicitLoading()>
    Public ReadOnly Property EmployeeLoanDs As XPCollection(Of EmployeeLoanD)
        Get
            Return GetCollection(Of EmployeeLoanD)("EmployeeLoanDs")
        End Get
    End Property

    Public Property PassportId As String
        Get
            Return _passportId
        End Get
        Set(ByVal value As String)
            SetPropertyValue("PassportId", _passportId, value)
        End Set
    End Property
    Public Property PassportSource As String
        Get
            Return _passportSource
        End Get
        Set(ByVal value As String)
            SetPropertyValue("PassportSource", _passportSource, value)
        End Set
    End Property
    Public Property Notes As String
        Get
            Return _notes
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Notes", _notes, value)
        End Set
    End Property
    ''' <summary>
    ''' Years before the decimal point, remaining months as hundredths. DateDiff by month counts
    ''' calendar month boundaries and ignores days. Example: 27 months gives Floor(27 / 12) = 2 plus
    ''' (27 Mod 12) / 100 = 0.03, so 2.03; 11 months gives 0.11. While loading or saving it returns
    ''' _seniority instead. Nothing in this class assigns that field, so it holds its default 0.
    ''' </summary>
    Public ReadOnly Property Seniority As Double
        Get
            If Not IsLoading And Not IsSaving Then
                Return Convert.ToDouble(Math.Floor(DateDiff(DateInterval.Month, HireDate, Date.Now) / 12) + (DateDiff(DateInterval.Month, HireDate, Date.Now) Mod 12) / 100)
            Else
                Return _seniority
            End If
        End Get
    End Property
    ''' <summary>
    ''' A change runs OnCardNoChange, which may empty the value again on a duplicate; this rule then
    ''' stops the save.
    ''' </summary>
    <RuleRequiredField("EmployeeCardNoRequired", DefaultContexts.Save, "Employee Card Number is Required")>
    Public Property CardNo As String
        Get
            Return _cardNo
        End Get
        Set(ByVal value As String)
            SetPropertyValue("CardNo", _cardNo, value)
        End Set
    End Property
    Public Property HoursRequirement As Long
        Get
            Return _hoursRequirement
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("HoursRequirement", _hoursRequirement, value)
        End Set
    End Property
    Public Property JobDescription As String
        Get
            Return _jobDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue("JobDescription", _jobDescription, value)
        End Set
    End Property
    ''' <summary>
    ''' OnCadreChanged scans this collection for running allowances tied to the previous Cadre.
    ''' </summary>
    <Association("EmployeeContinuousAllowances-HrEmployee")>
    <ExplicitLoading()>
    Public ReadOnly Property EmployeeContinuousAllowances As XPCollection(Of EmployeeContinuousAllowance)
        Get
            Return GetCollection(Of EmployeeContinuousAllowance)("EmployeeContinuousAllowances")
        End Get
    End Property

    <Association("EmployeeBonusesAndDeductionses-HrEmployee")>
    <ExplicitLoading()>
    Public ReadOnly Property EmployeeBonusesAndDeductionses As XPCollection(Of EmployeeBonusesAndDeductions)
        Get
            Return GetCollection(Of EmployeeBonusesAndDeductions)("EmployeeBonusesAndDeductionses")
        End Get
    End Property

    <Association("HrEmployees-JobTitle")>
    <ExplicitLoading()>
    Public Property JobTitle As JobTitle
        Get
            Return _jobTitle
        End Get
        Set(ByVal value As JobTitle)
            SetPropertyValue("JobTitle", _jobTitle, value)
        End Set
    End Property
    Public Property TaxChildren As Long
        Get
            Return _taxChildren
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("TaxChildren", _taxChildren, value)
        End Set
    End Property
    Public Property TaxParents As Long
        Get
            Return _taxParents
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("TaxParents", _taxParents, value)
        End Set
    End Property
    Public Property TaxStudents As Long
        Get
            Return _taxStudents
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("TaxStudents", _taxStudents, value)
        End Set
    End Property
    Public Property TaxRent As Long
        Get
            Return _taxRent
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("TaxRent", _taxRent, value)
        End Set
    End Property
    Public Property TaxStatus As TaxStatusList
        Get
            Return _taxStatus
        End Get
        Set(ByVal value As TaxStatusList)
            SetPropertyValue("TaxStatus", _taxStatus, value)
        End Set
    End Property
    Public Property AccountNo As String
        Get
            Return _accountNo
        End Get
        Set(ByVal value As String)
            SetPropertyValue("AccountNo", _accountNo, value)
        End Set
    End Property
    Public Property MinimumSalary As Double
        Get
            Return _minimumSalary
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("MinimumSalary", _minimumSalary, value)
        End Set
    End Property
    ''' <summary>
    ''' Reference side of a one-to-many link; the Association name must match the collection on
    ''' EmployeeSalaryItem.
    ''' </summary>
    <Association("HrEmployees-EmployeeSalaryItem")>
    <ExplicitLoading()>
    Public Property EmployeeSalaryItem As EmployeeSalaryItem
        Get
            Return _employeeSalaryItem
        End Get
        Set(ByVal value As EmployeeSalaryItem)
            SetPropertyValue("EmployeeSalaryItem", _employeeSalaryItem, value)
        End Set
    End Property
    <ExplicitLoading()>
    Public Property Major As Major
        Get
            Return _major
        End Get
        Set(ByVal value As Major)
            SetPropertyValue("Major", _major, value)
        End Set
    End Property
    Public Property BankAccount As String
        Get
            Return _bankAccount
        End Get
        Set(ByVal value As String)
            SetPropertyValue("BankAccount", _bankAccount, value)
        End Set
    End Property
    <Association("SavingFunds-HrEmployee")>
    <ExplicitLoading()>
    Public ReadOnly Property SavingFunds As XPCollection(Of SavingFund)
        Get
            Return GetCollection(Of SavingFund)("SavingFunds")
        End Get
    End Property
    ''' <summary>
    ''' AfterConstruction copies the initial value from GeneralSetting. Value (0) hides the percent
    ''' fields and Rate (1) hides the fixed share values.
    ''' </summary>
    Public Property SavingFundsTypes As SavingFundsTypesList
        Get
            Return _savingFundsTypes
        End Get
        Set(ByVal value As SavingFundsTypesList)
            SetPropertyValue("SavingFundsTypes", _savingFundsTypes, value)
        End Set
    End Property

    Public Property Selected As Boolean
        Get
            Return _selected
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Selected", _selected, value)
        End Set
    End Property
    Public Property BonusCurrency As tblCurrency
        Get
            Return _bonusCurrency
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue("BonusCurrency", _bonusCurrency, value)
        End Set
    End Property
    ''' <summary>
    ''' An unsigned type, so negative values cannot be stored.
    ''' </summary>
    Public Property BonusExecuteMonth As ULong
        Get
            Return _bonusExecuteMonth
        End Get
        Set(ByVal value As ULong)
            SetPropertyValue("BonusExecuteMonth", _bonusExecuteMonth, value)
        End Set
    End Property
    <Association("TimesEmployeeTables-HrEmployee")>
    <ExplicitLoading()>
    Public ReadOnly Property TimesEmployeeTables As XPCollection(Of TimesEmployeeTable)
        Get
            Return GetCollection(Of TimesEmployeeTable)("TimesEmployeeTables")
        End Get
    End Property
    Public Property TransportationCosts As Long
        Get
            Return _transportationCosts
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("TransportationCosts", _transportationCosts, value)
        End Set
    End Property
    Public Property BuildingCosts As Long
        Get
            Return _buildingCosts
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("BuildingCosts", _buildingCosts, value)
        End Set
    End Property
    <Association("EmployeeSalaryDs-HrEmployee")>
    <ExplicitLoading()>
    Public ReadOnly Property EmployeeSalaryDs As XPCollection(Of EmployeeSalaryD)
        Get
            Return GetCollection(Of EmployeeSalaryD)("EmployeeSalaryDs")
        End Get
    End Property
    <Association("Vacations-HrEmployee")>
    <ExplicitLoading()>
    Public ReadOnly Property Vacations As XPCollection(Of Vacation)
        Get
            Return GetCollection(Of Vacation)("Vacations")
        End Get
    End Property

    <Association("EmployeeVacationBalances-HrEmployee")>
    <ExplicitLoading()>
    Public ReadOnly Property EmployeeVacationBalances As XPCollection(Of EmployeeVacationBalance)
        Get
            Return GetCollection(Of EmployeeVacationBalance)("EmployeeVacationBalances")
        End Get
    End Property
    Public Property BirthPlace As String
        Get
            Return _birthPlace
        End Get
        Set(ByVal value As String)
            SetPropertyValue("BirthPlace", _birthPlace, value)
        End Set
    End Property
    Public Property Student As Boolean
        Get
            Return _student
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Student", _student, value)
        End Set
    End Property
    Public Property BloodGroup As BloodGruopList
        Get
            Return _bloodGroup
        End Get
        Set(ByVal value As BloodGruopList)
            SetPropertyValue("BloodGroup", _bloodGroup, value)
        End Set
    End Property
    Public Property AccountType As AccountList
        Get
            Return _accountType
        End Get
        Set(ByVal value As AccountList)
            SetPropertyValue("AccountType", _accountType, value)
        End Set
    End Property
    <Association("EmployeeExperience-HrEmployee")>
    <ExplicitLoading()>
    Public ReadOnly Property EmployeeExperience As XPCollection(Of EmployeeExperience)
        Get
            Return GetCollection(Of EmployeeExperience)("EmployeeExperience")
        End Get
    End Property
    <Association("TrainingCourses-HrEmployee")>
    <ExplicitLoading()>
    Public ReadOnly Property TrainingCourses As XPCollection(Of TrainingCourse)
        Get
            Return GetCollection(Of TrainingCourse)("TrainingCourses")
        End Get
    End Property

    <Association("EmployeeLanguageses-HrEmployee")>
    <ExplicitLoading()>
    Public ReadOnly Property EmployeeLanguages As XPCollection(Of EmployeeLanguages)
        Get
            Return GetCollection(Of EmployeeLanguages)("EmployeeLanguages")
        End Get
    End Property
    <Association("EmployeeQualificationses-HrEmployee")>
    <ExplicitLoading()>
    Public ReadOnly Property EmployeeQualifications As XPCollection(Of EmployeeQualifications)
        Get
            Return getCollection(Of EmployeeQualifications)("EmployeeQualifications")
        End Get
    End Property
    <Association("Procedures-HrEmployee")>
    <ExplicitLoading()>
    Public ReadOnly Property Procedures As xpCollection(Of EmployeeProcedure)
        Get
            Return GetCollection(Of EmployeeProcedure)("Procedures")
        End Get
    End Property
    Public Property DalyBaseDate As Date
        Get
            Return _dalyBaseDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("DalyBaseDate", _dalyBaseDate, value)
        End Set
    End Property
    Public Property DateOfEnd As Date
        Get
            Return _dateOfEnd
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("DateOfEnd", _dateOfEnd, value)
        End Set
    End Property
    Public Property RetirementDate As Date
        Get
            Return _retirementDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("RetirementDate", _retirementDate, value)
        End Set
    End Property
    Public Property DeputyName As String
        Get
            Return _deputyName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("DeputyName", _deputyName, value)
        End Set
    End Property
    Public Property DeputyID As String
        Get
            Return _deputyID
        End Get
        Set(ByVal value As String)
            SetPropertyValue("DeputyID", _deputyID, value)
        End Set
    End Property

    Public Property RetirementBaseEmployDate As Date
        Get
            Return _retirementBaseEmployDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("RetirementBaseEmployDate", _retirementBaseEmployDate, value)
        End Set
    End Property

    Public Property NonRetirementBaseEmployDate As Date
        Get
            Return _nonRetirementBaseEmployDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("NonRetirementBaseEmployDate", _nonRetirementBaseEmployDate, value)
        End Set
    End Property

    <Association("EmployeesServices-HrEmployee")>
    <ExplicitLoading()>
    Public ReadOnly Property EmployeesServices As XPCollection(Of EmployeesServices)
        Get
            Return GetCollection(Of EmployeesServices)("EmployeesServices")
        End Get
    End Property

    Public Property HealthInsurance As Boolean
        Get
            Return _healthInsurance
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("HealthInsurance", _healthInsurance, value)
        End Set
    End Property
    Public Property StopPromotionDate As Date
        Get
            Return _stopPromotionDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("StopPromotionDate", _stopPromotionDate, value)
        End Set
    End Property
    Public Property StopPromotion As StopPromotionList
        Get
            Return _stopPromotion
        End Get
        Set(ByVal value As StopPromotionList)
            SetPropertyValue("StopPromotion", _stopPromotion, value)
        End Set
    End Property
    <Association("Leaves-HrEmployee"), ExplicitLoading()>
    Public ReadOnly Property Leaves As XPCollection(Of Leave)
        Get
            Return GetCollection(Of Leave)("Leaves")
        End Get
    End Property
    Public Property Holiday As HolidayList
        Get
            Return _holiday
        End Get
        Set(ByVal value As HolidayList)
            SetPropertyValue("Holiday", _holiday, value)
        End Set
    End Property
    <Association("EmployeeArchives-HrEmployee")>
    <ExplicitLoading()>
    Public ReadOnly Property EmployeeArchives As XPCollection(Of EmployeeArchive)
        Get
            Return GetCollection(Of EmployeeArchive)("EmployeeArchives")
        End Get
    End Property
    <Browsable(False)>
    Public ReadOnly Property AvailableBankBranchs As XPCollection(Of tblBankBranch)
        Get
            If fAvailableBankBranchs Is Nothing Then
                fAvailableBankBranchs = New XPCollection(Of tblBankBranch)(Session)
            End If
            RefreshAvailableBankBranchs()
            Return fAvailableBankBranchs
        End Get
    End Property
    Private fAvailableBankBranchs As XPCollection(Of tblBankBranch)
    ''' <summary>
    ''' The list is filtered through the branch's tblBank member, not a member named Bank.
    ''' </summary>
    Private Sub RefreshAvailableBankBranchs()
        If fAvailableBankBranchs Is Nothing Then
            Exit Sub
        End If
        If Bank IsNot Nothing Then
            fAvailableBankBranchs.Criteria = CriteriaOperator.Parse("[tblBank.Oid] = ?", Bank.Oid)
        Else
            fAvailableBankBranchs.Criteria = Nothing
        End If
    End Sub

    <Association("EmployeePlan-HrEmployee")>
    <ExplicitLoading()>
    Public ReadOnly Property EmployeePlan As XPCollection(Of EmployeePlan)
        Get
            Return GetCollection(Of EmployeePlan)("EmployeePlan")
        End Get
    End Property
    <Association("BankCommitments-HrEmployee")>
    <ExplicitLoading()>
    Public ReadOnly Property BankCommitments As xpCollection(Of BankCommitment)
        Get
            Return GetCollection(Of BankCommitment)("BankCommitments")
        End Get
    End Property
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
    <Association("RetirementFunds-HrEmployee")>
    <ExplicitLoading()>
    Public ReadOnly Property RetirementFunds As XPCollection(Of RetirementFund)
        Get
            Return GetCollection(Of RetirementFund)("RetirementFunds")
        End Get
    End Property
    <Association("EmployeeSickLeaveBalances-HrEmployee")>
    <ExplicitLoading()>
    Public ReadOnly Property EmployeeSickLeaveBalances As xpCollection(Of EmployeeSickLeaveBalance)
        Get
            Return GetCollection(Of EmployeeSickLeaveBalance)("EmployeeSickLeaveBalances")
        End Get
    End Property
    Public Property CalculatingRetirement As Boolean
        Get
            Return _calculatingRetirement
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CalculatingRetirement", _calculatingRetirement, value)
        End Set
    End Property

    <VisibleInListView(False), VisibleInLookupListView(False)>
    Public Property NotUseClock As Boolean
        Get
            Return _notUseClock
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("NotUseClock", _notUseClock, value)
        End Set
    End Property
    <VisibleInListView(False), VisibleInLookupListView(False)>
    Public Property WhyNotUseClock As String
        Get
            Return _whyNotUseClock
        End Get
        Set(ByVal value As String)
            SetPropertyValue("WhyNotUseClock", _whyNotUseClock, value)
        End Set
    End Property

    ''' <summary>
    ''' Estimated annual-leave balance, rounded to two decimals and capped at
    ''' VacationGroup.MaximumDaysNo. It adds this employee's recorded DaysNo, plus the group's
    ''' yearly days prorated over the months left in the year. It then subtracts approved vacations
    ''' (HrOpinion = 1) not yet tied to a salary month whose type has a positive
    ''' DiscountRateOfAnnualLeave. Any exception, such as a missing VacationGroup, returns 0.
    ''' </summary>
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)>
    Public ReadOnly Property VacationBalance As Double
        Get
            Try
                ' Both values come from the highest Month over the whole EmployeeVacationBalance
                ' table, not only this employee's rows. Month holds a year times 100 plus a month
                ' number, so %100 yields the month and /100 the year.
                Dim monts As Integer = CInt(Session.ExecuteScalar("select MAX(isnull(Month,0)) %100 from EmployeeVacationBalance"))
                Dim yers As Integer = CInt(Session.ExecuteScalar("select MAX(isnull(Month,0)) /100 from EmployeeVacationBalance"))
                Dim bal As Double
                ' When the latest recorded month falls in the current year, accrual covers the
                ' months after it; otherwise it counts from the current month.
                If yers = Date.Now.Year Then
                    ' The remaining months are 12 minus the last recorded month. Dividing by 12.0
                    ' keeps SQL from doing integer division. Example: a group of 24 days and a
                    ' last recorded month of 9 add (12 - 9) * 2 = 6 days to the summed DaysNo.
                    bal = Math.Round(Session.ExecuteScalar("select SUM(DaysNo)    + ((12 - (select MAX(isnull(Month,0)) from EmployeeVacationBalance)%100) * ((" & VacationGroup.DaysNo & ") / 12.0)) from EmployeeVacationBalance where hremployee = '" & Oid.ToString & "'") - Session.ExecuteScalar("(select ISNULL( sum(ISNULL(DaysNumber,0)  ) ,0) from Vacation where isnull(SalaryMonth,0) = 0 and VacationType in (select oid from VacationType where isnull(DiscountRateOfAnnualLeave,0)>0)  and HrOpinion = 1 and hremployee = '" & Oid.ToString & "')"), 2)
                Else
                    ' Here the current month itself still accrues. With a group of 24 days in
                    ' month 4, (12 - 3) * 2 = 18 days are added.
                    bal = Math.Round(Session.ExecuteScalar("select SUM(DaysNo)    + ((12 - (" & Date.Now.Month & "-1)) * ((" & VacationGroup.DaysNo & ") / 12.0)) from EmployeeVacationBalance where hremployee = '" & Oid.ToString & "'") - Session.ExecuteScalar("(select ISNULL( sum(ISNULL(DaysNumber,0)  ) ,0) from Vacation where isnull(SalaryMonth,0) = 0 and VacationType in (select oid from VacationType where isnull(DiscountRateOfAnnualLeave,0)>0)  and HrOpinion = 1 and hremployee = '" & Oid.ToString & "')"), 2)
                End If
                ' The result is capped at the group maximum; a lower value is returned as
                ' computed.
                If bal > VacationGroup.MaximumDaysNo Then
                    Return VacationGroup.MaximumDaysNo
                Else
                    Return bal
                End If
            Catch ex As Exception
                Return 0
            End Try
        End Get

    End Property

    ''' <summary>
    ''' The same recorded-minus-approved-vacations difference as VacationBalance, without the
    ''' prorated accrual and without the cap, rounded to one decimal. Any exception returns 0.
    ''' </summary>
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)>
    Public ReadOnly Property CurrentVacationBalance As Double
        Get
            Try
                Return Math.Round(Session.ExecuteScalar("select SUM(DaysNo) from EmployeeVacationBalance where hremployee = '" & Oid.ToString & "'") - Session.ExecuteScalar("(select ISNULL( sum(ISNULL(DaysNumber,0)) ,0) from Vacation where isnull(SalaryMonth,0) = 0 and VacationType in (select oid from VacationType where isnull(DiscountRateOfAnnualLeave,0)>0)  and HrOpinion = 1 and hremployee = '" & Oid.ToString & "')"), 1)
            Catch ex As Exception
                Return 0
            End Try
        End Get

    End Property

    <VisibleInListView(False), VisibleInLookupListView(False)>
    Public Property CalculateCommission As Boolean
        Get
            Return _calculateCommission
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CalculateCommission", _calculateCommission, value)
        End Set
    End Property
    <VisibleInListView(False), VisibleInLookupListView(False)>
    Public Property CommissionSalary As Double
        Get
            Return _commissionSalary
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("CommissionSalary", _commissionSalary, value)
        End Set
    End Property
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)>
    Public Property ReasonOfLeaveWork As String
        Get
            Return _reasonOfLeaveWork
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ReasonOfLeaveWork", _reasonOfLeaveWork, value)
        End Set
    End Property
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)>
    Public Property PrintSalarySlip As Boolean
        Get
            Return _printSalarySlip
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("PrintSalarySlip", _printSalarySlip, value)
        End Set
    End Property
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)>
    Public Property Role As RoleType
        Get
            Return _role
        End Get
        Set(ByVal value As RoleType)
            SetPropertyValue("Role", _role, value)
        End Set
    End Property
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)>
    Public Property EmployeeType As EmployeeTypeList
        Get
            Return _employeeType
        End Get
        Set(ByVal value As EmployeeTypeList)
            SetPropertyValue("EmployeeType", _employeeType, value)
        End Set
    End Property
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)>
    Public Property Category As Category
        Get
            Return _category
        End Get
        Set(ByVal value As Category)
            SetPropertyValue("Category", _category, value)
        End Set
    End Property
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)>
    Public Property StartDateOfJobPractice As Date
        Get
            Return _startDateOfJobPractice
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("StartDateOfJobPractice", _startDateOfJobPractice, value)
        End Set
    End Property
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)>
    Public Property EndDateOfJobPractice As Date
        Get
            Return _endDateOfJobPractice
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("EndDateOfJobPractice", _endDateOfJobPractice, value)
        End Set
    End Property

    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)>
    Public Property Division As Division
        Get
            Return _Division
        End Get
        Set(ByVal value As Division)
            SetPropertyValue("Division", _Division, value)
        End Set
    End Property
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)>
    Public Property IsEndDate As Boolean
        Get
            Return _isEndDate
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("IsEndDate", _isEndDate, value)
        End Set
    End Property
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)>
    Public Property EndDateOfEmployment As Date
        Get
            Return _endDateOfEmployment
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("EndDateOfEmployment", _endDateOfEmployment, value)
        End Set
    End Property
    ''' <summary>
    ''' Not stored. It reads the ScaleD again from the session by its Oid and returns that grade's
    ''' Salary, or 0 when no ScaleD is selected.
    ''' </summary>
    <NonPersistent()>
    Public ReadOnly Property SalaryAmountForCadre As Double
        Get
            If Not IsNothing(ScaleD) Then
                Return Session.FindObject(Of ScaleD)(CriteriaOperator.Parse("oid = ?", ScaleD.Oid.ToString)).Salary
            End If
            Return 0
        End Get
    End Property
    Public Property IsUseEmployeeCureency As Boolean
        Get
            Return _isUseEmployeeCureency
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("IsUseEmployeeCureency", _isUseEmployeeCureency, value)
        End Set
    End Property
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)>
    Public Property LastTotalSalary As Double
        Get
            Return _lastTotalSalary
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("LastTotalSalary", _lastTotalSalary, value)
        End Set
    End Property
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)>
    Public Property LastTotalSalaryBeforeUpdate As Double
        Get
            Return _lastTotalSalaryBeforeUpdate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("LastTotalSalaryBeforeUpdate", _lastTotalSalaryBeforeUpdate, value)
        End Set
    End Property
    <Association("EmployeeFundses-HrEmployee")>
    <ExplicitLoading()>
    Public ReadOnly Property EmployeeFunds As xpCollection(Of EmployeeFunds)
        Get
            Return GetCollection(Of EmployeeFunds)("EmployeeFunds")
        End Get
    End Property

    ''' <summary>
    ''' Backing fields for the SetPropertyValue properties above. Delayed properties keep their
    ''' values in XPO's delayed storage and have no field here.
    ''' </summary>
    Private _calculatingRetirement As Boolean
    Private _holiday As HolidayList
    Private _stopPromotion As StopPromotionList
    Private _stopPromotionDate As Date
    Private _healthInsurance As Boolean
    Private _nonRetirementBaseEmployDate As Date
    Private _retirementBaseEmployDate As Date
    Private _deputyID As String
    Private _deputyName As String
    Private _retirementDate As Date
    Private _dalyBaseDate As Date
    Private _dateOfEnd As Date
    Private _accountType As AccountList
    Private _bloodGroup As BloodGruopList
    Private _student As Boolean
    Private _birthPlace As String
    Private _buildingCosts As Long
    Private _transportationCosts As Long
    Private _bonusExecuteMonth As ULong
    Private _bonusCurrency As tblCurrency
    Private _selected As Boolean
    Private _savingFundsTypes As SavingFundsTypesList
    Private _bankAccount As String
    Private _salaryType As SalaryTypeList
    Private _jobStatus As JobStatusList
    Private _tenureStatus As TenureStatus
    Private _major As Major
    Private _employeeSalaryItem As EmployeeSalaryItem
    Private _minimumSalary As Double
    Private _accountNo As String
    Private _taxStatus As TaxStatusList
    Private _taxRent As Long
    Private _taxStudents As Long
    Private _taxParents As Long
    Private _taxChildren As Long
    Private _idNo As String
    Private _jobTitle As JobTitle
    Private _jobDescription As String
    Private _hoursRequirement As Long
    Private _cardNo As String
    Private _seniority As Double
    Private _notes As String
    Private _passportSource As String
    Private _passportId As String
    Private _salaryAmount As Double
    Private _maritalStatus As MaritalStatusList
    Private _qualificationNotes As String
    Private _qualificationSource As String
    Private _qualification As Qualification
    Private _hireDate As Date
    Private _tenureDate As Date
    Private _eMail As String
    Private _mobileNo As String
    Private _telephone As String
    Private _gender As GenderList
    Private _addressDescription As String
    Private _street As String
    Private _buildNo As String
    Private _address As String
    Private _birthDate As Date
    Private _employeeArchiveCode As String
    Private _notUseClock As Boolean
    Private _whyNotUseClock As String
    Private _calculateCommission As Boolean
    Private _commissionSalary As Double
    Private _reasonOfLeaveWork As String
    Private _printSalarySlip As Boolean
    Private _role As RoleType
    Private _employeeType As EmployeeTypeList
    Private _category As Category
    Private _startDateOfJobPractice As Date
    Private _endDateOfJobPractice As Date
    Private _Division As Division
    Private _isEndDate As Boolean
    Private _endDateOfEmployment As Date
    Private _salaryAmountForCadre As Double
    Private _isUseEmployeeCureency As Boolean
    Private _lastTotalSalary As Double
    Private _lastTotalSalaryBeforeUpdate As Double


    ''' <summary>
    ''' The member names are used as they stand. Declaration order gives them the implicit values 0
    ''' to 3.
    ''' </summary>
    Public Enum AccountList
        جاري
        توفير
        ودائع
        موظفين
    End Enum
    ''' <summary>
    ''' The Description attributes carry the display text; the single-letter groups are padded with
    ''' a trailing space to three characters.
    ''' </summary>
    Public Enum BloodGruopList
        <Description("O− ")> ONegative
        <Description("O+ ")> OPositive
        <Description("A− ")> ANegative
        <Description("A+ ")> APositive
        <Description("B− ")> BNegative
        <Description("B+ ")> BPositive
        <Description("AB−")> ABNegative
        <Description("AB+")> ABPositive
    End Enum
    Public Enum EmployeeTypeList
        Employee
        Trainee
    End Enum
    ''' <summary>
    ''' Explicit values: Male = 1 is the default set in AfterConstruction, and Female = 0.
    ''' </summary>
    Public Enum GenderList
        Male = 1
        Female = 0
    End Enum
    ''' <summary>
    ''' Saturday is 0 here, whereas .NET DayOfWeek starts with Sunday = 0, so a value cannot be cast
    ''' directly to DayOfWeek.
    ''' </summary>
    Public Enum HolidayList
        Saturday
        Sunday
        Monday
        Tuesday
        Wednesday
        Thursday
        Friday
    End Enum
    ''' <summary>
    ''' AtWork = 1 and NotWork = 0 are the numbers the appearance criteria compare against.
    ''' </summary>
    Public Enum JobStatusList
        AtWork = 1
        NotWork = 0
    End Enum
    Public Enum MaritalStatusList
        [Single]
        Married
        Widowed
        Separated
        Divorced
    End Enum

    Public Enum RoleType
        Executive
        Supervisory
    End Enum
    ''' <summary>
    ''' Values are explicit and not in declaration order; PerDay_DaySalary is 7 although it is
    ''' listed fourth. The appearance rules test these numbers, so renumbering changes which salary
    ''' fields are shown.
    ''' </summary>
    Public Enum SalaryTypeList
        FixedSalary = 0
        BasedOnCadre = 1
        PerDay_MonthSalary = 2
        PerDay_DaySalary = 7
        PartTime = 3
        WorkingBasedOnHour = 4
        SpecialContract = 5
        Trainee = 6
    End Enum
    ''' <summary>
    ''' Value = 0 and Rate = 1 are the numbers the two saving-fund appearance rules test.
    ''' </summary>
    Public Enum SavingFundsTypesList
        Value
        Rate
    End Enum
    ''' <summary>
    ''' NotStopped is 0; OnStopPromotion clears StopPromotionDate for it and stamps the date for
    ''' either other member.
    ''' </summary>
    Public Enum StopPromotionList
        NotStopped
        StopPromoteDegrees
        StopPromoteYears
    End Enum
    Public Enum TaxStatusList
        Dependent
        Exempt
    End Enum
    Public Enum TenureStatusList
        Tenure
        NotTenure
        Mandatory
    End Enum

    ''' <summary>
    ''' Delayed, so the image is fetched from the database only when first read. ImageValueConverter
    ''' converts between Image and the stored data.
    ''' </summary>
    <ExplicitLoading()> <DelayedAttribute()> <ValueConverter(GetType(ImageValueConverter))>
    Public Property Picture As System.Drawing.Image
        Get
            Return GetDelayedPropertyValue(Of System.Drawing.Image)("Picture")
        End Get
        Set(ByVal Value As System.Drawing.Image)
            SetDelayedPropertyValue(Of System.Drawing.Image)("Picture", Value)
        End Set
    End Property

    ''' <summary>
    ''' Returns 0 when there is no picture; reading Size on Nothing throws and the Catch turns that
    ''' into 0.
    ''' </summary>
    Public ReadOnly Property MyImageHeight As Double
        Get
            Try
                Return Picture.Size.Height
            Catch ex As Exception
                Return 0
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Same as MyImageHeight, for the width; 0 without a picture.
    ''' </summary>
    Public ReadOnly Property MyImageWidth As Double
        Get
            Try
                Return Picture.Size.Width
            Catch ex As Exception
                Return 0
            End Try
        End Get
    End Property


    ''' <summary>
    ''' A delayed reference. Setting it raises OnChanged, which clears SubDepartment and refilters
    ''' AvailableSubDepartments.
    ''' </summary>
    <ExplicitLoading(), DelayedAttribute(), Association("HrEmployees-Department")>
    Public Property Department As Department
        Get
            Return GetDelayedPropertyValue(Of Department)("Department")
        End Get
        Set(ByVal Value As Department)
            SetDelayedPropertyValue(Of Department)("Department", Value)
        End Set
    End Property
    ''' <summary>
    ''' The employee's company; the other end is Company.HrEmployees. GetCurrentUserCompany reads
    ''' it for the signed-in employee.
    ''' </summary>
    <ExplicitLoading(), DelayedAttribute(), Association("HrEmployees-Company")>
    Public Property Company As Company
        Get
            Return GetDelayedPropertyValue(Of Company)("Company")
        End Get
        Set(ByVal Value As Company)
            SetDelayedPropertyValue(Of Company)("Company", Value)
        End Set
    End Property
    ''' <summary>
    ''' The employee's branch; the other end is Branch.HrEmployees. GetCurrentUserBranch reads it
    ''' for the signed-in employee.
    ''' </summary>
    <ExplicitLoading(), DelayedAttribute(), Association("HrEmployees-Branch")>
    Public Property Branch As Branch
        Get
            Return GetDelayedPropertyValue(Of Branch)("Branch")
        End Get
        Set(ByVal Value As Branch)
            SetDelayedPropertyValue(Of Branch)("Branch", Value)
        End Set
    End Property
    ''' <summary>
    ''' DataSourceProperty makes the lookup editor offer AvailableCityDs, which is filtered to the
    ''' current CityH.
    ''' </summary>
    <ExplicitLoading(), DelayedAttribute(), DataSourceProperty("AvailableCityDs"), Association("HrEmployees-CityD")>
    Public Property CityD As CityD
        Get
            Return GetDelayedPropertyValue(Of CityD)("CityD")
        End Get

        Set(ByVal Value As CityD)
            SetDelayedPropertyValue(Of CityD)("CityD", Value)
        End Set
    End Property

    ''' <summary>
    ''' Changing it clears CityD through OnChanged.
    ''' </summary>
    <ExplicitLoading(), DelayedAttribute(), Association("HrEmployees-CityH")>
    Public Property CityH As CityH
        Get
            Return GetDelayedPropertyValue(Of CityH)("CityH")
        End Get
        Set(ByVal Value As CityH)
            SetDelayedPropertyValue(Of CityH)("CityH", Value)
        End Set
    End Property
    <ExplicitLoading(), DelayedAttribute()>
    Public Property LeaveGroup As LeaveGroup
        Get
            Return GetDelayedPropertyValue(Of LeaveGroup)("LeaveGroup")
        End Get
        Set(ByVal value As LeaveGroup)
            SetDelayedPropertyValue(Of LeaveGroup)("LeaveGroup", value)
        End Set
    End Property

    <ExplicitLoading(), DelayedAttribute(), Association("HrEmployees-VacationSickLeaveGroup")>
    Public Property VacationSickLeaveGroup As VacationSickLeaveGroup
        Get
            Return GetDelayedPropertyValue(Of VacationSickLeaveGroup)("VacationSickLeaveGroup")
        End Get
        Set(ByVal value As VacationSickLeaveGroup)
            SetDelayedPropertyValue(Of VacationSickLeaveGroup)("VacationSickLeaveGroup", value)
        End Set
    End Property

    <ExplicitLoading(), DelayedAttribute(), Association("HrEmployees-SickLeaveGroup")>
    Public Property SickLeaveGroup As SickLeaveGroup
        Get
            Return GetDelayedPropertyValue(Of SickLeaveGroup)("SickLeaveGroup")
        End Get
        Set(ByVal value As SickLeaveGroup)
            SetDelayedPropertyValue(Of SickLeaveGroup)("SickLeaveGroup", value)
        End Set
    End Property


    ''' <summary>
    ''' Non-persistent flag. OnCadreChanged sets it, OnLoading resets it, and the DisAppledSave rule
    ''' disables the three save actions while it is True.
    ''' </summary>
    <ExplicitLoading(), DelayedAttribute(), VisibleInDetailView(False), NonPersistent(), VisibleInListView(False), VisibleInLookupListView(False)>
    Public Property HasAllowance As Boolean
        Get
            Return GetDelayedPropertyValue(Of Boolean)("HasAllowance")
        End Get
        Set(ByVal value As Boolean)
            SetDelayedPropertyValue(Of Boolean)("HasAllowance", value)
        End Set
    End Property

    <ExplicitLoading(), DelayedAttribute()>
    Public Property BankAccountType As BankAcountType
        Get
            Return GetDelayedPropertyValue(Of BankAcountType)("BankAccountType")
        End Get
        Set(ByVal value As BankAcountType)
            SetDelayedPropertyValue(Of BankAcountType)("BankAccountType", value)
        End Set
    End Property

    ''' <summary>
    ''' Candidates come from AvailableBankBranchs, filtered to the selected Bank; OnChanged clears
    ''' this when Bank changes.
    ''' </summary>
    <ExplicitLoading(), DelayedAttribute(), DataSourceProperty("AvailableBankBranchs"), ImmediatePostData()>
    Public Property BankBranch As tblBankBranch
        Get
            Return GetDelayedPropertyValue(Of tblBankBranch)("BankBranch")
        End Get
        Set(ByVal value As tblBankBranch)
            SetDelayedPropertyValue(Of tblBankBranch)("BankBranch", value)
        End Set
    End Property
    ''' <summary>
    ''' ImmediatePostData posts each editor change at once. OnChanged therefore clears BankBranch
    ''' and refilters the branch list while the view is still open.
    ''' </summary>
    <ExplicitLoading(), DelayedAttribute(), ImmediatePostData()>
    Public Property Bank As tblBank
        Get
            Return GetDelayedPropertyValue(Of tblBank)("Bank")
        End Get
        Set(ByVal value As tblBank)
            SetDelayedPropertyValue(Of tblBank)("Bank", value)
        End Set
    End Property
    <ExplicitLoading(), DelayedAttribute()>
    Public Property Currency As tblCurrency
        Get
            Return GetDelayedPropertyValue(Of tblCurrency)("Currency")
        End Get
        Set(ByVal value As tblCurrency)
            SetDelayedPropertyValue(Of tblCurrency)("Currency", value)
        End Set
    End Property
    ''' <summary>
    ''' Delayed; among the salary fields it is shown only for WorkingBasedOnHour.
    ''' </summary>
    <DelayedAttribute()>
    Public Property SalaryOfHour As Double
        Get
            Return GetDelayedPropertyValue(Of Double)("SalaryOfHour")
        End Get
        Set(ByVal value As Double)
            SetDelayedPropertyValue(Of Double)("SalaryOfHour", value)
        End Set
    End Property

    ''' <summary>
    ''' Shown only for PerDay_DaySalary; every other salary type hides it.
    ''' </summary>
    <DelayedAttribute()>
    Public Property SalaryOfDay As Double
        Get
            Return GetDelayedPropertyValue(Of Double)("SalaryOfDay")
        End Get
        Set(ByVal value As Double)
            SetDelayedPropertyValue(Of Double)("SalaryOfDay", value)
        End Set
    End Property

    <DelayedAttribute()>
    Public Property SavingEmployeeShareValue As Double
        Get
            Return GetDelayedPropertyValue(Of Double)("SavingEmployeeShareValue")
        End Get
        Set(ByVal value As Double)
            SetDelayedPropertyValue(Of Double)("SavingEmployeeShareValue", value)
        End Set
    End Property

    <DelayedAttribute()>
    Public Property PurchasedYears As Double
        Get
            Return GetDelayedPropertyValue(Of Double)("PurchasedYears")
        End Get
        Set(ByVal value As Double)
            SetDelayedPropertyValue(Of Double)("PurchasedYears", value)
        End Set
    End Property

    ''' <summary>
    ''' AfterConstruction starts it at 100. It is hidden for WorkingBasedOnHour, PerDay_MonthSalary
    ''' and PerDay_DaySalary.
    ''' </summary>
    <DelayedAttribute()>
    Public Property SalaryRate As Double
        Get
            Return GetDelayedPropertyValue(Of Double)("SalaryRate")
        End Get
        Set(ByVal value As Double)
            SetDelayedPropertyValue(Of Double)("SalaryRate", value)
        End Set
    End Property

    <DelayedAttribute()>
    Public Property BonusValue As Double
        Get
            Return GetDelayedPropertyValue(Of Double)("BonusValue")
        End Get
        Set(ByVal value As Double)
            SetDelayedPropertyValue(Of Double)("BonusValue", value)
        End Set
    End Property

    ''' <summary>
    ''' Visible only when SavingFundsTypes is Rate.
    ''' </summary>
    <DelayedAttribute()>
    Public Property SavingCompanySharePercent As Double
        Get
            Return GetDelayedPropertyValue(Of Double)("SavingCompanySharePercent")
        End Get
        Set(ByVal value As Double)
            SetDelayedPropertyValue(Of Double)("SavingCompanySharePercent", value)
        End Set
    End Property

    <DelayedAttribute()>
    Public Property SavingEmployeeSharePercent As Double
        Get
            Return GetDelayedPropertyValue(Of Double)("SavingEmployeeSharePercent")
        End Get
        Set(ByVal value As Double)
            SetDelayedPropertyValue(Of Double)("SavingEmployeeSharePercent", value)
        End Set
    End Property

    ''' <summary>
    ''' Visible only when SavingFundsTypes is Value.
    ''' </summary>
    <DelayedAttribute()>
    Public Property SavingCompanyShareValue As Double
        Get
            Return GetDelayedPropertyValue(Of Double)("SavingCompanyShareValue")
        End Get
        Set(ByVal value As Double)
            SetDelayedPropertyValue(Of Double)("SavingCompanyShareValue", value)
        End Set
    End Property

    ''' <summary>
    ''' Candidates come from AvailableSubDepartments, filtered to the current Department.
    ''' </summary>
    <ExplicitLoading(), DelayedAttribute(), DataSourceProperty("AvailableSubDepartments"), Association("HrEmployees-SubDepartment")>
    Public Property SubDepartment As SubDepartment
        Get
            Return GetDelayedPropertyValue(Of SubDepartment)("SubDepartment")
        End Get
        Set(value As SubDepartment)
            SetDelayedPropertyValue(Of SubDepartment)("SubDepartment", value)
        End Set
    End Property
    <ExplicitLoading(), DelayedAttribute(), Association("HrEmployees-Qualification")>
    Public Property Qualification As Qualification
        Get
            Return GetDelayedPropertyValue(Of Qualification)("Qualification")
        End Get
        Set(ByVal value As Qualification)
            SetDelayedPropertyValue(Of Qualification)("Qualification", value)
        End Set
    End Property

    <ExplicitLoading(), DelayedAttribute(), Association("Employees-RetirementEquation")>
    Public Property RetirementEquation As RetirementEquation
        Get
            Return GetDelayedPropertyValue(Of RetirementEquation)("RetirementEquation")
        End Get
        Set(ByVal value As RetirementEquation)
            SetDelayedPropertyValue(Of RetirementEquation)("RetirementEquation", value)
        End Set
    End Property

    ''' <summary>
    ''' VacationBalance reads DaysNo and MaximumDaysNo from this group; without it, the balance
    ''' returns 0.
    ''' </summary>
    <ExplicitLoading(), DelayedAttribute(), Association("HrEmployees-VacationGroup")>
    Public Property VacationGroup As VacationGroup
        Get
            Return GetDelayedPropertyValue(Of VacationGroup)("VacationGroup")
        End Get
        Set(ByVal value As VacationGroup)
            SetDelayedPropertyValue(Of VacationGroup)("VacationGroup", value)
        End Set
    End Property


    <ExplicitLoading(), DelayedAttribute(), Association("HrEmployees-WorkPeriod")>
    Public Property WorkPeriod As WorkPeriod
        Get
            Return GetDelayedPropertyValue(Of WorkPeriod)("WorkPeriod")
        End Get
        Set(ByVal value As WorkPeriod)
            SetDelayedPropertyValue(Of WorkPeriod)("WorkPeriod", value)
        End Set
    End Property


    ''' <summary>
    ''' A change clears ScaleH and ScaleD, refilters the ScaleH list and may be cancelled by
    ''' OnCadreChanged.
    ''' </summary>
    <ExplicitLoading(), DelayedAttribute(), Association("HrEmployees-Cadre")>
    Public Property Cadre As Cadre
        Get
            Return GetDelayedPropertyValue(Of Cadre)("Cadre")
        End Get
        Set(ByVal Value As Cadre)
            SetDelayedPropertyValue(Of Cadre)("Cadre", Value)
        End Set
    End Property

    ''' <summary>
    ''' Lookup limited to AvailableScaleDs; SalaryAmountForCadre reads this grade's Salary.
    ''' </summary>
    <ExplicitLoading(), DelayedAttribute(), DataSourceProperty("AvailableScaleDs"), Association("HrEmployees-ScaleD")>
    Public Property ScaleD As ScaleD
        Get
            Return GetDelayedPropertyValue(Of ScaleD)("ScaleD")
        End Get
        Set(ByVal value As ScaleD)
            SetDelayedPropertyValue(Of ScaleD)("ScaleD", value)
        End Set
    End Property
    ''' <summary>
    ''' Lookup limited to AvailableScaleHs, filtered by Cadre; changing it clears ScaleD.
    ''' </summary>
    <ExplicitLoading(), DelayedAttribute(), DataSourceProperty("AvailableScaleHs"), Association("HrEmployees-ScaleH")>
    Public Property ScaleH As ScaleH
        Get
            Return GetDelayedPropertyValue(Of ScaleH)("ScaleH")
        End Get
        Set(ByVal value As ScaleH)
            SetDelayedPropertyValue(Of ScaleH)("ScaleH", value)
        End Set
    End Property

    ''' <summary>
    ''' Hidden from every view; the child collection is reached only through code.
    ''' </summary>
    <ExplicitLoading(), DelayedAttribute(), VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False), Association("Employees-EmployeesProductivity")>
    Public ReadOnly Property EmployeeProductivity As XPCollection(Of EmployeesProductivity)
        Get
            Return GetCollection(Of EmployeesProductivity)("EmployeeProductivity")
        End Get
    End Property
End Class
