' Stores one meter reading for a customer agreement and service, with display rules that tint rows
' and the reading cell in XAF views. AfterConstruction numbers each new record, sets the default
' factor and stamps its creator, and OnSaving stamps the last updater before each commit. The
' CURRENT_READING setter derives the consumption amount, reading date and change flag from values
' already on the object. PREVIOUS_READING and MuliplicationFactor must therefore be set before
' CURRENT_READING, because later changes to either do not recompute the amount. Every property
' uses ImmediatePostData, so an edited value is posted to the object at once and the derived
' values appear without leaving the editor.
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.ConditionalAppearance

''' <summary>
''' In list views, every item of a row whose ReadingStatus equals 1 gets an IndianRed background; no
''' other status value has a colour rule in this class.
''' </summary>
<DefaultClassOptions> _
<Appearance("ReadingColorApperance", AppearanceItemType:="ViewItem", TargetItems:="*", Context:="ListView", Criteria:="ReadingStatus = 1", BackColor:="IndianRed", Priority:=0)> _
Public Class BIS_READINGS
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Runs for a newly created object, not for one loaded from the database, so the number,
    ''' default factor and creation stamps are never reapplied to stored readings.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

        ' Takes the highest SerialNo stored for this class and adds one: if the largest saved
        ' value is 41, the new reading gets 42. The empty CriteriaOperator.And() adds no filter,
        ' so every reading is considered.
        Me.SerialNo = 1 + Session.Evaluate(GetType(BIS_READINGS), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())


        ' Defaulting to 1 means that a reading entered without a factor yields the plain
        ' difference between the current and previous readings.
        MuliplicationFactor = 1
        ' The current security user is resolved through this object's own session, so the stored
        ' reference belongs to the same session as the reading.
        CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        CRDate = DateTime.Now

    End Sub
    ''' <summary>
    ''' Runs before every commit, including the first, so LUUser and LUDate are filled even though
    ''' AfterConstruction leaves them empty in this class.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        LUDate = DateTime.Now
    End Sub
    ''' <summary>
    ''' Backing field for the BIS_EDIT_READING_NOTE property, which is declared further down.
    ''' </summary>
    Private _bIS_EDIT_READING_NOTE As BIS_EDIT_READING_NOTE

    Dim _serialNo As Long
    <ImmediatePostData()> _
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property
    Dim fAreaName As String
    <ImmediatePostData()> _
    Public Property AreaName() As String
        Get
            Return fAreaName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("AreaName", fAreaName, value)
        End Set
    End Property
    Dim fAGREEMENT_NO As BIS_AGREEMENTS
    <ImmediatePostData()> _
    Public Property AGREEMENT_NO() As BIS_AGREEMENTS
        Get
            Return fAGREEMENT_NO
        End Get
        Set(ByVal value As BIS_AGREEMENTS)
            SetPropertyValue(Of BIS_AGREEMENTS)("AGREEMENT_NO", fAGREEMENT_NO, value)
        End Set
    End Property

    Dim fSERVICE_TYPE As BIS_SERVICES_TYPES
    <ImmediatePostData()> _
    Public Property SERVICE_TYPE() As BIS_SERVICES_TYPES
        Get
            Return fSERVICE_TYPE
        End Get
        Set(ByVal value As BIS_SERVICES_TYPES)
            SetPropertyValue(Of BIS_SERVICES_TYPES)("SERVICE_TYPE", fSERVICE_TYPE, value)
        End Set
    End Property
    Dim fSORTING As Int32
    <ImmediatePostData()> _
    Public Property SORTING() As Int32
        Get
            Return fSORTING
        End Get
        Set(ByVal value As Int32)
            SetPropertyValue("SORTING", fSORTING, value)
        End Set
    End Property
    Dim fCYCLE_NOP As String
    <ImmediatePostData()> _
    Public Property CYCLE_NOP() As String
        Get
            Return fCYCLE_NOP
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("CYCLE_NOP", fCYCLE_NOP, value)
        End Set
    End Property
    Dim fCYCLE_DATE As DateTime
    <ImmediatePostData()> _
    Public Property CYCLE_DATE() As DateTime
        Get
            Return fCYCLE_DATE
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CYCLE_DATE", fCYCLE_DATE, value)
        End Set
    End Property
    Dim fPREVIOUS_READING As Int32
    <ImmediatePostData()> _
    Public Property PREVIOUS_READING() As Int32
        Get
            Return fPREVIOUS_READING
        End Get
        Set(ByVal value As Int32)
            SetPropertyValue("PREVIOUS_READING", fPREVIOUS_READING, value)
        End Set
    End Property
    Dim fPREVIOUS_READING_DATE As DateTime
    <ImmediatePostData()> _
    Public Property PREVIOUS_READING_DATE() As DateTime
        Get
            Return fPREVIOUS_READING_DATE
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("PREVIOUS_READING_DATE", fPREVIOUS_READING_DATE, value)
        End Set
    End Property
    Dim fCURRENT_READING As Int32
    ''' <summary>
    ''' Context Any puts the LemonChiffon background on the CURRENT_READING editor in list and
    ''' detail views alike.
    ''' </summary>
    <ImmediatePostData(), Appearance("CycleColorApperance", AppearanceItemType:="ViewItem", TargetItems:="CURRENT_READING", Context:="Any", BackColor:="LemonChiffon", Priority:=0)> _
    Public Property CURRENT_READING() As Int32
        Get
            Return fCURRENT_READING
        End Get
        Set(ByVal value As Int32)
            ' The value is stored first so that the arithmetic below reads the new CURRENT_READING
            ' through its getter.
            SetPropertyValue("CURRENT_READING", fCURRENT_READING, value)
            ' Skipped while XPO loads or saves the object, so values read from the database do not
            ' overwrite the stored date, amount and flag; only an assignment from code or the UI
            ' triggers the recalculation.
            If Not IsLoading And Not IsSaving Then
                ' Keeps only the date part of the moment of entry, not the time.
                CURRENT_READING_DATE = DateTime.Now.Date
                ' Uses the factor in effect now: previous 1200, current 1250 and factor 10 give
                ' (1250 - 1200) * 10 = 500. A current value below the previous one yields a
                ' negative amount, because nothing here clamps it.
                CONSUMPTION_AMOUNT = (CURRENT_READING - PREVIOUS_READING) * MuliplicationFactor
                ' Marks the reading as edited; nothing in this class resets the flag to 0.
                ReadingChanged = 1
            End If
        End Set
    End Property
    Dim fCURRENT_READING_DATE As DateTime
    <ImmediatePostData()> _
    Public Property CURRENT_READING_DATE() As DateTime
        Get
            Return fCURRENT_READING_DATE
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CURRENT_READING_DATE", fCURRENT_READING_DATE, value)
        End Set
    End Property
    ''' <summary>
    ''' Normally written by the CURRENT_READING setter; a direct assignment is not checked against
    ''' the two readings.
    ''' </summary>
    Dim fCONSUMPTION_AMOUNT As Int32
    <ImmediatePostData()> _
    Public Property CONSUMPTION_AMOUNT() As Int32
        Get
            Return fCONSUMPTION_AMOUNT
        End Get
        Set(ByVal value As Int32)
            SetPropertyValue("CONSUMPTION_AMOUNT", fCONSUMPTION_AMOUNT, value)
        End Set
    End Property
    Dim fREADER As BIS_READERS
    <ImmediatePostData()> _
    Public Property READER() As BIS_READERS
        Get
            Return fREADER
        End Get
        Set(ByVal value As BIS_READERS)
            SetPropertyValue(Of BIS_READERS)("READER", fREADER, value)
        End Set
    End Property
    Dim fCONSUMPTION_TYPE As BIS_CONSUMPTION_TYPES
    <ImmediatePostData()> _
    Public Property CONSUMPTION_TYPE() As BIS_CONSUMPTION_TYPES
        Get
            Return fCONSUMPTION_TYPE
        End Get
        Set(ByVal value As BIS_CONSUMPTION_TYPES)
            SetPropertyValue(Of BIS_CONSUMPTION_TYPES)("CONSUMPTION_TYPE", fCONSUMPTION_TYPE, value)
        End Set
    End Property
    Dim _CUSTOMERS As BIS_CUSTOMER
    <ImmediatePostData()> _
    Public Property CUSTOMERS() As BIS_CUSTOMER
        Get
            Return _CUSTOMERS
        End Get
        Set(ByVal value As BIS_CUSTOMER)
            SetPropertyValue(Of BIS_CUSTOMER)("CUSTOMERS", _CUSTOMERS, value)
        End Set
    End Property
    Dim fRANK As Int32
    <ImmediatePostData()> _
    Public Property RANK() As Int32
        Get
            Return fRANK
        End Get
        Set(ByVal value As Int32)
            SetPropertyValue("RANK", fRANK, value)
        End Set
    End Property

    Dim fCREATE_READING As BIS_CREATE_READINGS
    ''' <summary>
    ''' Reference end of the association named BIS_READINGSS-CREATE_READING; XPO pairs it with the
    ''' collection on BIS_CREATE_READINGS that must carry the same association name.
    ''' </summary>
    <ImmediatePostData(), Association("BIS_READINGSS-CREATE_READING")> _
    Public Property CREATE_READING() As BIS_CREATE_READINGS
        Get
            Return fCREATE_READING
        End Get
        Set(ByVal value As BIS_CREATE_READINGS)
            SetPropertyValue(Of BIS_CREATE_READINGS)("CREATE_READING", fCREATE_READING, value)
        End Set
    End Property

    ''' <summary>
    ''' Reference end of a second association, paired by name with a collection on
    ''' BIS_EDIT_READING_NOTE.
    ''' </summary>
    <Association("BIS_READINGSs-BIS_EDIT_READING_NOTE"), ImmediatePostData()> _
    Public Property BIS_EDIT_READING_NOTE() As BIS_EDIT_READING_NOTE
        Get
            Return _bIS_EDIT_READING_NOTE
        End Get
        Set(ByVal value As BIS_EDIT_READING_NOTE)
            SetPropertyValue(Of BIS_EDIT_READING_NOTE)("BIS_EDIT_READING_NOTE", _bIS_EDIT_READING_NOTE, value)
        End Set
    End Property
    ''' <summary>
    ''' Set only in AfterConstruction; nothing in this class changes it afterwards.
    ''' </summary>
    Dim _cRDate As DateTime
    <ImmediatePostData()> _
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    Dim _cRUser As SecuritySystemUser
    <ImmediatePostData()> _
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property
    Dim _lUDate As DateTime
    <ImmediatePostData()> _
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Dim _lUUser As SecuritySystemUser
    <ImmediatePostData()> _
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
        End Set
    End Property

    ''' <summary>
    ''' Read only when CURRENT_READING is assigned, so a change here leaves CONSUMPTION_AMOUNT as it
    ''' is until the reading is set again.
    ''' </summary>
    Dim _MuliplicationFactor As Integer
    <ImmediatePostData()> _
    Public Property MuliplicationFactor() As Integer
        Get
            Return _MuliplicationFactor
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("MuliplicationFactor", _MuliplicationFactor, value)
        End Set
    End Property

    Dim _Unit As BIS_UNITS
    <ImmediatePostData()> _
    Public Property Unit() As BIS_UNITS
        Get
            Return _Unit
        End Get
        Set(ByVal value As BIS_UNITS)
            SetPropertyValue(Of BIS_UNITS)("Unit", _Unit, value)
        End Set
    End Property
    '3- غير مقروء       1=محدث  0= غير محدث   2= اعتراد  4= غير معتمد
    Dim _ReadingStatus As Integer
    ''' <summary>
    ''' Only the value 1 drives the IndianRed row tint declared on the class; other codes have no
    ''' effect within this class.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property ReadingStatus() As Integer
        Get
            Return _ReadingStatus
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("ReadingStatus", _ReadingStatus, value)
        End Set
    End Property

    Dim _BillStatus As Boolean
    ''' <summary>
    ''' Not assigned anywhere in this class, so a new reading starts as False.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property BillStatus() As Boolean
        Get
            Return _BillStatus
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("BillStatus", _BillStatus, value)
        End Set
    End Property
    Dim fReadingChanged As Int32
    <ImmediatePostData()> _
    Public Property ReadingChanged() As Int32
        Get
            Return fReadingChanged
        End Get
        Set(ByVal value As Int32)
            SetPropertyValue("ReadingChanged", fReadingChanged, value)
        End Set
    End Property

End Class
